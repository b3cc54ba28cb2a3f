Imports System.IO
Imports System.Text
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Page counter for the print handlers. It is set to 1 just before Print, then
    ''' PrintDocument1_PrintPage reads it to pick the page's rows and adds one after each page.
    ''' </summary>
    Private curPageNumber As Integer
    '
    ' 合計行のセット
    '
    Public Sub SetcolGoukei()
        ' Scratch strings. Slot 1 holds the upper cell and slot 2 the lower cell of a pair. Slots
        ' 3 and 4 hold their first lines, and slot 5 holds the chosen code and later the text
        ' written back.
        Dim colStr(10) As String
        ' Counters are indexed by code slot. Slots 1 to 57 and 59 are filled by the Select below,
        ' and slot 0 is not used. colExcept is never touched.
        Dim colTotal(70), colExcept(70) As Single
        Dim sngTotal As Single
        Dim sa() As String
        Dim i, intRows, intCols, i1, i2 As Integer
        '
        '行件数・列件数取得
        intRows = DataGridView1.RowCount
        intCols = DataGridView1.ColumnCount
        ' A grid with fewer than two rows or two columns has no pairs to total. Rows 0 and 1 are
        ' headers, and the summary step reads its codes from row 1.
        If intRows <= 1 Or intCols <= 1 Then
            Exit Sub
        End If
        '
        For i = 2 To intRows - 2 Step 2
            ' Totals are cleared for each row pair (i, i + 1). The loop stops at RowCount - 2, so
            ' i + 1 always exists.
            For i1 = 1 To 70
                colTotal(i1) = 0
            Next i1
            ' Only day columns 5 to 35 are counted. Later columns are skipped here because they
            ' receive the results.
            For i1 = 5 To intCols - 1
                If i1 >= 5 And i1 <= 35 Then
                    '前の行のデータ
                    colStr(1) = DataGridView1.Item(i1, i).Value & vbCrLf
                    '次の行のデータ
                    colStr(2) = DataGridView1.Item(i1, i + 1).Value & vbCrLf
                    '前の行のデータ
                    sa = Split(colStr(1), vbCrLf)
                    ' The appended vbCrLf makes sure Split returns at least one element, even for
                    ' an empty or Nothing cell. Element 0 is the cell's first line.
                    colStr(3) = sa(0)
                    '次の行のデータ
                    sa = Split(colStr(2), vbCrLf)
                    colStr(4) = sa(0)
                    ' The lower row wins when it has text. For example, upper "●" with lower ""
                    ' counts "●", and upper "●" with lower "X" counts "X".
                    colStr(5) = colStr(3)
                    ' An empty lower cell leaves the upper row's code in place. If both are empty,
                    ' the day is not counted.
                    If Len(colStr(4)) >= 1 Then
                        colStr(5) = colStr(4)
                    End If
                    If Len(colStr(5)) >= 1 Then
                        ' The code must match exactly, and any code not listed is ignored. A whole
                        ' code adds 1 to one slot. An "a/b" code adds 0.5 to each of two slots, so
                        ' each half can be summed into a different category below. "-/" and "/-"
                        ' add only 0.5 in total.
                        Select Case colStr(5)
                            Case "▲"
                                colTotal(1) += 1
                                Exit Select
                            Case "●"
                                colTotal(2) += 1
                                Exit Select
                            Case "-"
                                colTotal(3) += 1
                                Exit Select
                            Case "ハ"
                                colTotal(4) += 1
                                Exit Select
                            Case "オ"
                                colTotal(5) += 1
                                Exit Select
                            Case "X"
                                colTotal(6) += 1
                                Exit Select
                            ' As an example, "-/X" gives 0.5 to slot 7, which category "04" sums,
                            ' and 0.5 to slot 8, which "05" sums. The day is split between those
                            ' two totals.
                            Case "-/X"
                                colTotal(7) += 0.5
                                colTotal(8) += 0.5
                                Exit Select
                            Case "X/-"
                                colTotal(9) += 0.5
                                colTotal(10) += 0.5
                                Exit Select
                            Case "-/"
                                colTotal(11) += 0.5
                                Exit Select
                            Case "/-"
                                colTotal(12) += 0.5
                                Exit Select
                            Case "A"
                                colTotal(13) += 1
                                Exit Select
                            Case "B"
                                ' "B" is one day split in two. Slot 14 is summed by "08" and slot
                                ' 59 by "04", so each of those totals gets 0.5.
                                colTotal(14) += 0.5
                                colTotal(59) += 0.5
                                Exit Select
                            Case "C"
                                colTotal(15) += 1
                                Exit Select
                            Case "D"
                                colTotal(16) += 1
                                Exit Select
                            Case "E"
                                colTotal(17) += 1
                                Exit Select
                            Case "F"
                                colTotal(18) += 1
                                Exit Select
                            Case "G"
                                colTotal(19) += 1
                                Exit Select
                            Case "S"
                                colTotal(20) += 1
                                Exit Select
                            Case "M"
                                colTotal(21) += 1
                                Exit Select
                            Case "N"
                                colTotal(22) += 1
                                Exit Select
                            Case "-/A"
                                colTotal(23) += 0.5
                                colTotal(24) += 0.5
                                Exit Select
                            Case "A/-"
                                colTotal(25) += 0.5
                                colTotal(26) += 0.5
                                Exit Select
                            Case "X/A"
                                colTotal(27) += 0.5
                                colTotal(28) += 0.5
                                Exit Select
                            Case "A/X"
                                colTotal(29) += 0.5
                                colTotal(30) += 0.5
                                Exit Select
                            Case "-/S"
                                colTotal(31) += 0.5
                                colTotal(32) += 0.5
                                Exit Select
                            Case "S/-"
                                colTotal(33) += 0.5
                                colTotal(34) += 0.5
                                Exit Select
                            Case "S/X"
                                colTotal(35) += 0.5
                                colTotal(36) += 0.5
                                Exit Select
                            Case "X/S"
                                colTotal(37) += 0.5
                                colTotal(38) += 0.5
                                Exit Select
                            Case "S/A"
                                colTotal(39) += 0.5
                                colTotal(40) += 0.5
                                Exit Select
                            Case "A/S"
                                colTotal(41) += 0.5
                                colTotal(42) += 0.5
                                Exit Select
                            Case "-/D"
                                colTotal(43) += 0.5
                                colTotal(44) += 0.5
                                Exit Select
                            Case "D/-"
                                colTotal(45) += 0.5
                                colTotal(46) += 0.5
                                Exit Select
                            Case "D/X"
                                colTotal(47) += 0.5
                                colTotal(48) += 0.5
                                Exit Select
                            Case "X/D"
                                colTotal(49) += 0.5
                                colTotal(50) += 0.5
                                Exit Select
                            Case "D/A"
                                colTotal(51) += 0.5
                                colTotal(52) += 0.5
                                Exit Select
                            Case "A/D"
                                colTotal(53) += 0.5
                                colTotal(54) += 0.5
                                Exit Select
                            Case "-/会"
                                colTotal(55) += 0.5
                                colTotal(56) += 0.5
                                Exit Select
                            Case "J"
                                colTotal(57) += 1
                                Exit Select
                        End Select
                    End If
                End If
            Next i1
            ' Summary columns 36 to 44 each take their category code ("01" to "09") from header
            ' row 1. A column whose code is not listed is left untouched.
            For i1 = 36 To 44
                colStr(1) = DataGridView1.Item(i1, 1).Value & ""
                Select Case colStr(1)
                    Case "01"
                        ' The Single becomes a String through implicit conversion, so a zero total
                        ' reads "0" and is blanked below. A half total shows as, for example,
                        ' "1.5".
                        colStr(5) = colTotal(2)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        ' The same total is written to both rows of the pair, so the upper and
                        ' lower cells of a summary column always match.
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "02"
                        colStr(5) = colTotal(1)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "03"
                        colStr(5) = colTotal(1) + colTotal(2)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "04"
                        ' Category "04" sums "-", "ハ", "オ", half of "B", and the "-" halves of the
                        ' split codes. For example, one "-" day plus one "-/X" day gives 1 + 0.5 =
                        ' 1.5.
                        colStr(5) = colTotal(3) + colTotal(4) + colTotal(5) + colTotal(59) + colTotal(7) + colTotal(10) + colTotal(11) + colTotal(12) + colTotal(23) + colTotal(26) + colTotal(31) + colTotal(34) + colTotal(43) + colTotal(46) + colTotal(55)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "05"
                        ' Category "05" sums "X" and the "X" halves of the "-", "A", "S" and "D"
                        ' split codes.
                        colStr(5) = colTotal(6) + colTotal(8) + colTotal(9) + colTotal(27) + colTotal(30) + colTotal(36) + colTotal(37) + colTotal(48) + colTotal(49)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "06"
                        ' Category "06" sums "A" and the "A" halves of the split codes.
                        colStr(5) = colTotal(13) + colTotal(24) + colTotal(25) + colTotal(28) + colTotal(29) + colTotal(40) + colTotal(41) + colTotal(52) + colTotal(53)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "07"
                        colStr(5) = colTotal(19)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "08"
                        ' Category "08" sums "E", "M", "N", the slot-14 half of "B", and the "会"
                        ' half of "-/会". Together with "04", this accounts for all of a "B" day.
                        colStr(5) = colTotal(14) + colTotal(17) + colTotal(21) + colTotal(22) + colTotal(56)
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                    Case "09"
                        ' Category "09" is the grand total of slots 1 to 57 plus 59. Slot 58 is
                        ' never incremented. For example, 20 "●" days plus one "-/" day give 20.5,
                        ' because "-/" and "/-" add only 0.5 each.
                        sngTotal = 0
                        For i2 = 1 To 57
                            sngTotal += colTotal(i2)
                        Next i2
                        sngTotal += colTotal(59)
                        colStr(5) = sngTotal
                        If colStr(5) = "0" Then
                            colStr(5) = ""
                        End If
                        DataGridView1.Item(i1, i).Value = colStr(5)
                        DataGridView1.Item(i1, i + 1).Value = colStr(5)
                        Exit Select
                End Select
            Next i1
        Next i
    End Sub
    '
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Opens the default instance of Form2 without blocking. Calling it again reuses the same
        ' window.
        Form2.Show()
    End Sub
    '
    ' 病棟コード取得
    '
    Public Sub AddByoutyou()
        '
        Dim tableName As String
        Dim i As Integer
        Dim sa(10) As String
        '
        ComboBox1.Items.Clear()
        ' Fills ComboBox1 with ward codes from M_WARD. The connection string is the one PathSet
        ' builds into gstrKintaiMASTER, so PathSet has to run first.
        Using connection As New OleDb.OleDbConnection
            Using command As New OleDb.OleDbCommand()
                Using adapter As New OleDb.OleDbDataAdapter
                    'データセットに名前を付ける
                    Dim dataSet As New DataSet()
                    Dim row As DataRow
                    Dim dTable As DataTable
                    ' The same name is used in the query and as the DataSet table name, and the
                    ' table is read back under that name below.
                    tableName = "M_WARD"
                    Select Case gstrDBCtg
                        Case "00"
                            connection.ConnectionString = gstrKintaiMASTER
                        Case "02"
                            connection.ConnectionString = gstrKintaiMASTER
                    End Select
                    command.Connection = connection
                    ' Fill opens and closes the connection itself, so it is never opened
                    ' explicitly. The Using blocks dispose of it afterwards.
                    command.CommandText = "SELECT * from " & tableName & " ORDER BY Ward_Code"
                    '
                    adapter.SelectCommand = command
                    '
                    'データセットを設定する
                    adapter.Fill(dataSet, tableName)
                    '
                    '内容を取り出す
                    dTable = dataSet.Tables("M_WARD")
                    ' Only Ward_Code goes into the combo, in ascending code order. Its text is
                    ' later printed in the page title. An empty table leaves the combo empty.
                    For i = 0 To dTable.Rows.Count - 1
                        row = dTable.Rows(i)
                        sa(1) = row.Item("Ward_Code").ToString
                        sa(2) = row.Item("Ward_NameK").ToString
                        ComboBox1.Items.Add(sa(1))
                    Next i
                    '
                End Using
            End Using
        End Using
    End Sub
    '
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Shows the default instance of Form3 without blocking.
        Form3.Show()
    End Sub
    '
    ' PathSet
    '
    Public Sub PathSet()
        Dim fileName As String
        Dim bufZ As String
        Dim strPath1 As String
        Dim sr As System.IO.StreamReader
        Dim sa(10) As String
        Dim strFolders As String
        Dim intPoint As Integer
        Dim sa2() As String
        Dim i As Integer
        '
        gstrDBCtg = "00"
        gstrLicence = "00"
        'ディレクトリ
        bufZ = My.Application.Info.DirectoryPath
        fileName = "ParamRoot.dat"
        ' The parameter file is read from the executable's folder. If it is missing, the
        ' StreamReader constructor throws.
        strPath1 = bufZ & "\" & fileName
        'データベースのフォルダ（１行目）
        strFolders = ""
        sa(1) = ""
        i = 1
        ' The file is read in the system's default ANSI code page.
        sr = New System.IO.StreamReader(strPath1, System.Text.Encoding.Default)
        '
        Do While (sr.Peek() <> -1)
            If i = 1 Then
                strFolders = sr.ReadLine()
            Else
                sa(1) = sa(1) & sr.ReadLine() & vbCrLf
            End If
            i = i + 1
        Loop
        sr.Close()
        sa2 = Split(strFolders, ",")
        gstrKintaiMASTER = sa2(0)
        gstrKintaiTRANS = sa2(1)
        Select Case gstrDBCtg
            Case "00"
                ' The folder is joined straight to the file name, so it must end with a backslash.
                ' For example, "C:\Data\" gives "C:\Data\KintaiMASTER.mdb".
                gstrKintaiMASTER = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & sa2(0) & "KintaiMASTER.mdb;"
                gstrKintaiTRANS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & sa2(1) & "KintaiTRANS.mdb;"
            Case "02"
                gstrKintaiMASTER = "Provider=SQLOLEDB.1;Integrated Security=SSPI;Persist Security Info=False;User ID=sa;Initial Catalog=KintaiMASTER;Data Source=" & sa2(0)
                gstrKintaiTRANS = "Provider=SQLOLEDB.1;Integrated Security=SSPI;Persist Security Info=False;User ID=sa;Initial Catalog=KintaiTRANS;Data Source=" & sa2(1)
        End Select
        '
        'ライセンス
        intPoint = InStr(sa(1), "daltaro")
        '読込み
        If intPoint >= 1 Then
            gstrLicence = "01"
            Text = "看護師勤怠管理"
            '登録ボタン非表示
            Button19.Visible = False
            '登録欄非表示
            TextBox4.Visible = False
            '
            Label4.Text = "ライセンス登録済です。"
        Else
            ' "00" also makes PrintDocument1_PrintPage stamp an evaluation banner on printed
            ' pages.
            gstrLicence = "00"
            Text = "看護師勤怠管理 (評価版です。ライセンスを購入して下さい。)"
        End If
    End Sub
    '
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub
    '
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Shows the default instance of Form5 without blocking.
        Form5.Show()
    End Sub
    '
    ' 印刷
    '
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Prints the grid through PrintDocument1. The page layout is drawn by
        ' PrintDocument1_PrintPage.
        Dim intRows, intCols As Integer
        '
        '行件数取得
        intRows = DataGridView1.RowCount
        '列件数取得
        intCols = DataGridView1.ColumnCount
        ' This is the same grid-size guard that the page handler applies.
        If intRows <= 1 Or intCols <= 1 Then
            Exit Sub
        End If
        'プリンターオプション
        Dim FrmPrinter1 As New FrmPrinter
        ' The modal dialog sets gstrPrintMode and gstrPrinterName, which are read after it closes.
        ' Disposing it right away is fine because only those values are used.
        FrmPrinter1.ShowDialog(Me)
        FrmPrinter1.Dispose()
        ' "NG" means the user backed out, so nothing is printed.
        If gstrPrintMode = "NG" Then
            Exit Sub
        End If
        ' A printer name of two characters or fewer is treated as no printer chosen.
        If Len(gstrPrinterName) <= 2 Then
            MsgBox("プリンターを選択して下さい。")
            Exit Sub
        End If
        '
        PrintDocument1.PrinterSettings.PrinterName = gstrPrinterName
        Dim paperKind1 As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
        ' Landscape on the default settings applies to every page. The handler's millimetre layout
        ' assumes an A4 landscape sheet.
        PrintDocument1.DefaultPageSettings.Landscape = True
        ' The counter must be reset before each job because the handler increments it and it keeps
        ' its value between jobs. Without the reset, a second print would start on the wrong page
        ' branch.
        curPageNumber = 1
        ' Print raises PrintPage once per page until a handler call leaves HasMorePages False.
        PrintDocument1.Print()

    End Sub
End Class
