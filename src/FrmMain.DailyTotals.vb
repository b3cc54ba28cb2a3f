' Recomputes the per-column summary rows of DataGridView1, a grid that holds two rows per person.
' For each of columns 5 through 35, it zeroes two local counter arrays. It then walks the data
' rows two at a time to find the code in effect for that column: the second row's entry is used
' when it is not blank. Each code is tallied, with a whole code counting 1 and a slash-split code
' counting 0.5 per half. Codes that involve "-" are also tallied by the category held in column 1.
' Finally, totals are written into every row whose column 0 holds "01" through "17", and a zero
' total is shown as a blank cell.
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recalculates every summary cell from the current grid contents, so nothing carries over
    ''' between calls or between columns. Only rows whose column 0 holds a code "01" to "17" are
    ''' written; all other cells are only read. A grid with one row or one column, or less, returns
    ''' at once without changes.
    ''' </summary>
    Public Sub SetrowGoukei()
        Dim Kai As Integer
        Dim Gyo As Integer
        Dim Retu As Integer
        Dim I As Integer
        Dim K As Integer
        Dim R As Integer
        Dim j As Integer
        ' Scratch strings. Slots 1 to 4 hold the raw and first-line text of the two rows in a
        ' pair, slot 5 the code in effect, and slot 6 the category from column 1. Slot 1 is reused
        ' later for the column-0 code of each summary row.
        Dim i1(10) As String
        ' Per-code tallies for the column being processed, using slots 1 to 59 only. Each whole
        ' code has one slot. Each split code "P/Q" has two slots, the first for the left half and
        ' the second for the right half, each gaining 0.5. Slot 58 counts changes between the rows
        ' of a pair, and slot 59 holds the second half of "B".
        Dim GKAISU(70) As Single
        ' Tallies of "-" related codes split by category, using slots 1 to 60 as fifteen groups of
        ' four in the order 看, 準, 助, 他. This ordering is what lets rows "04" to "07" sum every
        ' fourth slot. For example, "-/X" for 看 goes to slot 13, which is 4*4-3.
        Dim GKYUKYU(70) As Single
        ' Running sum for the category rows "04" to "07" and the grand total "17". It is reset
        ' before each use because it is shared by all five cases.
        Dim N1 As Single

        Gyo = DataGridView1.RowCount
        Retu = DataGridView1.ColumnCount
        ' A grid with no second row or column has neither data nor summary cells, so there is
        ' nothing to compute.
        If Gyo <= 1 Or Retu <= 1 Then
            Exit Sub
        End If

        ' Columns below 5 are left alone. Columns from 36 onward are skipped by the inner test, so
        ' only columns 5 to 35 are ever tallied or written.
        For Kai = 5 To Retu - 1
            If Kai >= 5 And Kai <= 35 Then
                ' Both arrays must be cleared per column. Without this, each column's totals would
                ' include every column before it.
                For K = 1 To 70
                    GKAISU(K) = 0
                Next
                For K = 1 To 70
                    GKYUKYU(K) = 0
                Next
                ' Pairs are (2,3), (4,5) and so on, with I+1 never beyond the last row. For
                ' example, with 10 rows the pairs end at (8,9). With an odd count such as 7 rows,
                ' the pairs end at (4,5) and row 6 is not read as a pair start. Summary rows
                ' inside this range hold numeric text like "1" or "0.5", which matches no Case
                ' below, so earlier totals are not tallied again.
                For I = 2 To Gyo - 2 Step 2
                    ' Appending vbCrLf before splitting means Split always yields at least one
                    ' element. An empty (Nothing) cell therefore becomes "" at index 0 instead of
                    ' failing, and a multi-line cell contributes only its first line.
                    i1(1) = DataGridView1(Kai, I).Value & vbCrLf
                    Dim strLines As String()
                    i1(2) = DataGridView1(Kai, I + 1).Value & vbCrLf
                    strLines = Split(i1(1), vbCrLf)
                    i1(3) = strLines(0)
                    strLines = Split(i1(2), vbCrLf)
                    i1(4) = strLines(0)
                    ' The code in effect defaults to the first row of the pair. It is replaced by
                    ' the second row's code only when that code is not blank. For example, a first
                    ' row "-" and second row "X" tallies "X", while "-" and blank tallies "-".
                    i1(5) = i1(3)
                    If Len(i1(4)) >= 1 Then
                        i1(5) = i1(4)
                        ' A change is counted whenever a nurse's 予 and 実 rows differ, including
                        ' when the first row is empty and the second is not. Pairs of summary rows
                        ' are not a nurse's and are never counted.
                        If i1(3) <> i1(4) And DataGridView1(4, I).Value & "" = "予" Then
                            GKAISU(58) = GKAISU(58) + 1
                        End If
                    End If
                    ' The category is always taken from column 1 of the first row of the pair,
                    ' even when the code itself came from the second row.
                    i1(6) = DataGridView1(1, I).Value & ""
                    ' A blank code in both rows tallies nothing for this pair, and neither does a
                    ' code that matches no Case. Matching is by exact string, so any extra spaces
                    ' or different characters fall through untallied.
                    If Len(i1(5)) >= 1 Then
                        Select Case i1(5)
                            Case "▲"
                                GKAISU(1) = GKAISU(1) + 1
                            Case "●"
                                GKAISU(2) = GKAISU(2) + 1
                            ' Whole "-" counts 1 in slot 3. It also adds 1 to its category group
                            ' in the second array (slots 1 to 4), which rows "04" to "07" read.
                            Case "-"
                                GKAISU(3) = GKAISU(3) + 1
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(1) = GKYUKYU(1) + 1
                                    Case "準"
                                        GKYUKYU(2) = GKYUKYU(2) + 1
                                    Case "助"
                                        GKYUKYU(3) = GKYUKYU(3) + 1
                                    Case "他"
                                        GKYUKYU(4) = GKYUKYU(4) + 1
                                End Select
                            Case "ハ"
                                GKAISU(4) = GKAISU(4) + 1
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(5) = GKYUKYU(5) + 1
                                    Case "準"
                                        GKYUKYU(6) = GKYUKYU(6) + 1
                                    Case "助"
                                        GKYUKYU(7) = GKYUKYU(7) + 1
                                    Case "他"
                                        GKYUKYU(8) = GKYUKYU(8) + 1
                                End Select
                            Case "オ"
                                GKAISU(5) = GKAISU(5) + 1
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(9) = GKYUKYU(9) + 1
                                    Case "準"
                                        GKYUKYU(10) = GKYUKYU(10) + 1
                                    Case "助"
                                        GKYUKYU(11) = GKYUKYU(11) + 1
                                    Case "他"
                                        GKYUKYU(12) = GKYUKYU(12) + 1
                                End Select
                            Case "X"
                                GKAISU(6) = GKAISU(6) + 1
                            ' A split code puts half a day in each half's slot. This lets rows
                            ' "03" and "08" each receive 0.5 from one cell, while row "17"
                            ' receives the full 1.0.
                            Case "-/X"
                                GKAISU(7) = GKAISU(7) + 0.5
                                GKAISU(8) = GKAISU(8) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(13) = GKYUKYU(13) + 0.5
                                    Case "準"
                                        GKYUKYU(14) = GKYUKYU(14) + 0.5
                                    Case "助"
                                        GKYUKYU(15) = GKYUKYU(15) + 0.5
                                    Case "他"
                                        GKYUKYU(16) = GKYUKYU(16) + 0.5
                                End Select
                            Case "X/-"
                                GKAISU(9) = GKAISU(9) + 0.5
                                GKAISU(10) = GKAISU(10) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(17) = GKYUKYU(17) + 0.5
                                    Case "準"
                                        GKYUKYU(18) = GKYUKYU(18) + 0.5
                                    Case "助"
                                        GKYUKYU(19) = GKYUKYU(19) + 0.5
                                    Case "他"
                                        GKYUKYU(20) = GKYUKYU(20) + 0.5
                                End Select
                            ' "-/" and "/-" fill only one half, so they add 0.5 to a single slot.
                            ' Row "17" then counts them as 0.5, not 1.
                            Case "-/"
                                GKAISU(11) = GKAISU(11) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(21) = GKYUKYU(21) + 0.5
                                    Case "準"
                                        GKYUKYU(22) = GKYUKYU(22) + 0.5
                                    Case "助"
                                        GKYUKYU(23) = GKYUKYU(23) + 0.5
                                    Case "他"
                                        GKYUKYU(24) = GKYUKYU(24) + 0.5
                                End Select
                            Case "/-"
                                GKAISU(12) = GKAISU(12) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(25) = GKYUKYU(25) + 0.5
                                    Case "準"
                                        GKYUKYU(26) = GKYUKYU(26) + 0.5
                                    Case "助"
                                        GKYUKYU(27) = GKYUKYU(27) + 0.5
                                    Case "他"
                                        GKYUKYU(28) = GKYUKYU(28) + 0.5
                                End Select
                            Case "A"
                                GKAISU(13) = GKAISU(13) + 1
                            ' "B" counts 0.5 in slot 14, which feeds row "15", and 0.5 in slot 59,
                            ' which feeds the "-" row "03". Its category tally uses the last
                            ' group, slots 57 to 60.
                            Case "B"
                                GKAISU(14) = GKAISU(14) + 0.5
                                GKAISU(59) = GKAISU(59) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(57) = GKYUKYU(57) + 0.5
                                    Case "準"
                                        GKYUKYU(58) = GKYUKYU(58) + 0.5
                                    Case "助"
                                        GKYUKYU(59) = GKYUKYU(59) + 0.5
                                    Case "他"
                                        GKYUKYU(60) = GKYUKYU(60) + 0.5
                                End Select
                            Case "C"
                                GKAISU(15) = GKAISU(15) + 1
                            Case "D"
                                GKAISU(16) = GKAISU(16) + 1
                            Case "E"
                                GKAISU(17) = GKAISU(17) + 1
                            Case "F"
                                GKAISU(18) = GKAISU(18) + 1
                            Case "G"
                                GKAISU(19) = GKAISU(19) + 1
                            Case "S"
                                GKAISU(20) = GKAISU(20) + 1
                            Case "M"
                                GKAISU(21) = GKAISU(21) + 1
                            Case "N"
                                GKAISU(22) = GKAISU(22) + 1
                            Case "-/A"
                                GKAISU(23) = GKAISU(23) + 0.5
                                GKAISU(24) = GKAISU(24) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(29) = GKYUKYU(29) + 0.5
                                    Case "準"
                                        GKYUKYU(30) = GKYUKYU(30) + 0.5
                                    Case "助"
                                        GKYUKYU(31) = GKYUKYU(31) + 0.5
                                    Case "他"
                                        GKYUKYU(32) = GKYUKYU(32) + 0.5
                                End Select

                            Case "A/-"
                                GKAISU(25) = GKAISU(25) + 0.5
                                GKAISU(26) = GKAISU(26) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(33) = GKYUKYU(33) + 0.5
                                    Case "準"
                                        GKYUKYU(34) = GKYUKYU(34) + 0.5
                                    Case "助"
                                        GKYUKYU(35) = GKYUKYU(35) + 0.5
                                    Case "他"
                                        GKYUKYU(36) = GKYUKYU(36) + 0.5
                                End Select
                            ' Split codes without a "-" half, such as this one, have no category
                            ' tally and reach only the per-code rows and the grand total.
                            Case "X/A"
                                GKAISU(27) = GKAISU(27) + 0.5
                                GKAISU(28) = GKAISU(28) + 0.5
                            Case "A/X"
                                GKAISU(29) = GKAISU(29) + 0.5
                                GKAISU(30) = GKAISU(30) + 0.5
                            Case "-/S"
                                GKAISU(31) = GKAISU(31) + 0.5
                                GKAISU(32) = GKAISU(32) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(37) = GKYUKYU(37) + 0.5
                                    Case "準"
                                        GKYUKYU(38) = GKYUKYU(38) + 0.5
                                    Case "助"
                                        GKYUKYU(39) = GKYUKYU(39) + 0.5
                                    Case "他"
                                        GKYUKYU(40) = GKYUKYU(40) + 0.5
                                End Select
                            Case "S/-"
                                GKAISU(33) = GKAISU(33) + 0.5
                                GKAISU(34) = GKAISU(34) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(41) = GKYUKYU(41) + 0.5
                                    Case "準"
                                        GKYUKYU(42) = GKYUKYU(42) + 0.5
                                    Case "助"
                                        GKYUKYU(43) = GKYUKYU(43) + 0.5
                                    Case "他"
                                        GKYUKYU(44) = GKYUKYU(44) + 0.5
                                End Select
                            Case "S/X"
                                GKAISU(35) = GKAISU(35) + 0.5
                                GKAISU(36) = GKAISU(36) + 0.5
                            Case "X/S"
                                GKAISU(37) = GKAISU(37) + 0.5
                                GKAISU(38) = GKAISU(38) + 0.5
                            Case "S/A"
                                GKAISU(39) = GKAISU(39) + 0.5
                                GKAISU(40) = GKAISU(40) + 0.5
                            Case "A/S"
                                GKAISU(41) = GKAISU(41) + 0.5
                                GKAISU(42) = GKAISU(42) + 0.5
                            Case "-/D"
                                GKAISU(43) = GKAISU(43) + 0.5
                                GKAISU(44) = GKAISU(44) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(45) = GKYUKYU(45) + 0.5
                                    Case "準"
                                        GKYUKYU(46) = GKYUKYU(46) + 0.5
                                    Case "助"
                                        GKYUKYU(47) = GKYUKYU(47) + 0.5
                                    Case "他"
                                        GKYUKYU(48) = GKYUKYU(48) + 0.5
                                End Select
                            Case "D/-"
                                GKAISU(45) = GKAISU(45) + 0.5
                                GKAISU(46) = GKAISU(46) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(49) = GKYUKYU(49) + 0.5
                                    Case "準"
                                        GKYUKYU(50) = GKYUKYU(50) + 0.5
                                    Case "助"
                                        GKYUKYU(51) = GKYUKYU(51) + 0.5
                                    Case "他"
                                        GKYUKYU(52) = GKYUKYU(52) + 0.5
                                End Select
                            Case "D/X"
                                GKAISU(47) = GKAISU(47) + 0.5
                                GKAISU(48) = GKAISU(48) + 0.5
                            Case "X/D"
                                GKAISU(49) = GKAISU(49) + 0.5
                                GKAISU(50) = GKAISU(50) + 0.5
                            Case "D/A"
                                GKAISU(51) = GKAISU(51) + 0.5
                                GKAISU(52) = GKAISU(52) + 0.5
                            Case "A/D"
                                GKAISU(53) = GKAISU(53) + 0.5
                                GKAISU(54) = GKAISU(54) + 0.5
                            ' Only the left "-" half of "-/会" is tallied by category. The right
                            ' half, slot 56, is summed into row "15".
                            Case "-/会"
                                GKAISU(55) = GKAISU(55) + 0.5
                                GKAISU(56) = GKAISU(56) + 0.5
                                Select Case i1(6)
                                    Case "看"
                                        GKYUKYU(53) = GKYUKYU(53) + 0.5
                                    Case "準"
                                        GKYUKYU(54) = GKYUKYU(54) + 0.5
                                    Case "助"
                                        GKYUKYU(55) = GKYUKYU(55) + 0.5
                                    Case "他"
                                        GKYUKYU(56) = GKYUKYU(56) + 0.5
                                End Select
                            Case "J"
                                GKAISU(57) = GKAISU(57) + 1
                        End Select
                    End If
                Next
                ' The scan runs over all rows from 2 on, unlike the paired tally loop. Summary
                ' rows are located by their column-0 code and not by position, so they may sit
                ' anywhere below row 1.
                For R = 2 To Gyo - 1
                    ' Appending "" turns a Nothing cell into an empty string, which matches no
                    ' Case, so that row is skipped.
                    i1(1) = DataGridView1(0, R).Value & ""
                    Dim N2 As String
                    Select Case i1(1)
                        Case "01"
                            N2 = CStr(GKAISU(2))
                            ' CStr of a Single zero gives "0", which is replaced by blank.
                            ' Non-zero halves show as, for example, "0.5" or "1.5".
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "02"
                            N2 = CStr(GKAISU(1))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "03"
                            ' Every slot that holds a "-" portion: whole "-", "ハ" and "オ", the
                            ' second half of "B", and the "-" half of each split code. For
                            ' example, one "-/X" plus one "A/-" gives 0.5 + 0.5 = 1.
                            N2 = CStr(GKAISU(3) + GKAISU(4) + GKAISU(5) + GKAISU(59) + GKAISU(7) + GKAISU(10) + GKAISU(11) + GKAISU(12) + GKAISU(23) + GKAISU(26) + GKAISU(31) + GKAISU(34) + GKAISU(43) + GKAISU(46) + GKAISU(55))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "04"
                            N1 = 0
                            ' Slots 1, 5, 9 … 57 are the 看 entry of each of the fifteen groups.
                            ' Rows "05" to "07" use offsets 4j-2, 4j-1 and 4j for 準, 助 and 他.
                            For j = 1 To 15
                                N1 = N1 + GKYUKYU((4 * j) - 3)
                            Next
                            N2 = CStr(N1)
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "05"
                            N1 = 0
                            For j = 1 To 15
                                N1 = N1 + GKYUKYU((4 * j) - 2)
                            Next
                            N2 = CStr(N1)
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "06"
                            N1 = 0
                            For j = 1 To 15
                                N1 = N1 + GKYUKYU((4 * j) - 1)
                            Next
                            N2 = CStr(N1)
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "07"
                            N1 = 0
                            For j = 1 To 15
                                N1 = N1 + GKYUKYU((4 * j))
                            Next
                            N2 = CStr(N1)
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "08"
                            ' The whole "X" count plus each "X" half, whether the "X" stands on
                            ' the left or the right of a split code.
                            N2 = CStr(GKAISU(6) + GKAISU(8) + GKAISU(9) + GKAISU(27) + GKAISU(30) + GKAISU(36) + GKAISU(37) + GKAISU(48) + GKAISU(49))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "09"
                            ' The whole "A" count plus each "A" half from the split codes that
                            ' pair "A" with "-", "X", "S" or "D".
                            N2 = CStr(GKAISU(13) + GKAISU(24) + GKAISU(25) + GKAISU(28) + GKAISU(29) + GKAISU(40) + GKAISU(41) + GKAISU(52) + GKAISU(53))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "10"
                            ' The whole "D" count plus each "D" half from its split codes. "D"
                            ' never appears in a split with "会".
                            N2 = CStr(GKAISU(16) + GKAISU(44) + GKAISU(45) + GKAISU(47) + GKAISU(50) + GKAISU(51) + GKAISU(54))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "11"
                            N2 = CStr(GKAISU(15))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "12"
                            N2 = CStr(GKAISU(18))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "13"
                            ' The whole "S" count plus each "S" half from the split codes that
                            ' pair "S" with "-", "X" or "A".
                            N2 = CStr(GKAISU(20) + GKAISU(32) + GKAISU(33) + GKAISU(35) + GKAISU(38) + GKAISU(39) + GKAISU(42))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "14"
                            N2 = CStr(GKAISU(57))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "15"
                            ' Collects codes that have no row of their own: "E", "G", "M" and "N"
                            ' as whole counts, the first half of "B", and the right half of "-/会".
                            N2 = CStr(GKAISU(14) + GKAISU(17) + GKAISU(19) + GKAISU(21) + GKAISU(22) + GKAISU(56))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "16"
                            ' The change count from the paired rows, incremented only when the
                            ' first row of the pair has "予" in column 4. It is not part of the
                            ' grand total.
                            N2 = CStr(GKAISU(58))
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                        Case "17"
                            ' The grand total adds slots 1 to 57 plus slot 59. It leaves out slot
                            ' 58, the change count. For example, one "-/X" gives 0.5 + 0.5 = 1,
                            ' and one "B" also gives 1.
                            N1 = 0
                            For j = 1 To 57
                                N1 = N1 + GKAISU(j)
                            Next
                            N1 = N1 + GKAISU(59)
                            N2 = CStr(N1)
                            If N2 = "0" Then
                                N2 = ""
                            End If
                            DataGridView1(Kai, R).Value = N2
                    End Select
                Next

            End If
        Next
    End Sub

End Class
