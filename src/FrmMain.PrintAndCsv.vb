' Prints the grid in DataGridView1 as a ruled landscape table with a month and ward title and an
' approval box, over up to three pages, and exports the same grid to CSV in two layouts. The page
' handler flattens the grid into comma-joined lines in one string, splits it back into lines, and
' draws each line at fixed millimetre column positions. The shared counter curPageNumber chooses
' which range of lines a call draws, so it must be 1 when a job starts; Button17_Click sets it
' before Print. Button17_Click reads gstrPrintMode and gstrPrinterName after the FrmPrinter dialog
' closes. Both CSV handlers ask for a path, build the whole text in memory, and write it in one
' call using the system default encoding, replacing any existing file.
Imports System.Drawing.Printing

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "[ PrintDocument1_PrintPage ] イベント"
    ''' <summary>
    ''' PrintDocument1_PrintPage イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Runs once per printed page. Each call rebuilds the text buffer from the whole grid,
        ' draws only the range of lines for curPageNumber, and sets HasMorePages so the print
        ' engine calls it again for the next page.
        Dim pen1 As Pen
        Dim brush1 As Brush
        Dim font1, font2 As Font
        Dim g As Graphics

        Dim intRow, intCol As Integer
        Dim intGouSu As Integer

        Dim intX, intY As Integer
        Dim strField(10) As String
        Dim strParts() As String


        intRow = DataGridView1.RowCount
        intCol = DataGridView1.ColumnCount
        ' With at most one row or one column the handler returns before drawing anything, so
        ' HasMorePages stays False and curPageNumber is not advanced.
        If intRow <= 1 Or intCol <= 1 Then
            Exit Sub
        End If

        ' strField(10) gathers one printed line per table row; each field ends in a comma and each
        ' line ends in CRLF.
        strField(10) = ""
        For intRow = 0 To DataGridView1.RowCount - 1
            ' Grid row 0 becomes two printed header lines. Row 1 is never printed, and later rows
            ' are printed only when column 0 is not empty.
            If intRow <= 0 Then
                strField(3) = ""

                ' Columns 0, 1 and 3 are skipped, so a printed line starts with column 2, then
                ' column 4, then column 5 onward.
                For intCol = 0 To DataGridView1.ColumnCount - 1
                    Select Case intCol
                        Case 0 To 1

                        Case 3
                        Case Else
                            If intCol <= 4 Or intCol >= 36 Then
                                strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                                strField(3) = strField(3) & strField(2) & ","
                            End If
                            ' A header cell in columns 5 to 35 may hold two lines split by CR;
                            ' this first header line takes only the text before the first CR.
                            If intCol >= 5 And intCol <= 35 Then
                                strField(2) = DataGridView1.Item(intCol, intRow).Value & Chr(13) & Chr(10)
                                strParts = strField(2).Split(Chr(13))
                                strField(3) = strField(3) & strParts(0) & ","
                            End If
                    End Select
                Next
                strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)

                strField(3) = ""
                For intCol = 0 To DataGridView1.ColumnCount - 1
                    Select Case intCol
                        Case 0 To 1

                        Case 3
                        Case Else
                            ' Columns outside 5 to 35 get empty fields on the second header line,
                            ' so its fields stay aligned with the first.
                            If intCol <= 4 Or intCol >= 36 Then
                                strField(2) = ""
                                strField(3) = strField(3) & strField(2) & ","
                            End If
                            If intCol >= 5 And intCol <= 35 Then
                                ' Three CRLFs are appended so the split on CR always has an
                                ' element at index 1, even when the cell is empty or has no line
                                ' break. That element keeps a leading LF, which is removed at
                                ' drawing time.
                                strField(2) = DataGridView1.Item(intCol, intRow).Value & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                                strParts = strField(2).Split(Chr(13))
                                strField(3) = strField(3) & strParts(1) & ","
                            End If
                    End Select
                Next
                strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
            Else
                If intRow >= 2 Then
                    strField(1) = DataGridView1.Item(0, intRow).Value & ""
                    If Len(strField(1)) >= 1 Then
                        strField(3) = ""
                        For intCol = 0 To DataGridView1.ColumnCount - 1
                            Select Case intCol
                                Case 0 To 1
                                Case 3
                                Case Else
                                    ' Data lines stop at column 44. With 45 or more columns a line
                                    ' holds 42 fields (columns 2 and 4 through 44), which matches
                                    ' the 42 cells each drawing loop reads.
                                    If intCol <= 44 Then
                                        strField(2) = DataGridView1.Item(intCol, intRow).Value & ""

                                        ' Only the first line of a multi-line cell is printed.
                                        strParts = strField(2).Split(Chr(13))
                                        strField(3) = strField(3) & strParts(0) & ","
                                    End If
                            End Select
                        Next
                        strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
                    End If
                End If
            End If
        Next

        g = e.Graphics

        ' Pen width and font sizes are in millimetres because of the world transform set below.
        ' For example, 8 * 25.4 / 72 ≈ 2.82 is scaled back by 72 / 25.4 to 8 points on paper.
        pen1 = New Pen(Color.Black, 0.2)

        font1 = New Font("ＭＳ ゴシック", 8 * 25.4! / 72)    ' 8 pt（ワールド座標は mm）
        font2 = New Font("ＭＳ ゴシック", 12 * 25.4! / 72)    ' 12 pt（ワールド座標は mm）
        brush1 = Brushes.Black

        Dim intStRow(3) As Integer
        Dim intEdRow(3) As Integer


        ' From here on, all coordinates are in millimetres on the A4 landscape page.
        ' Millimetres are made by a world transform over points, because Mono's DrawString
        ' ignores a millimetre PageUnit and would place the text in points. The transform is
        ' set, not multiplied, as Mono hands the same Graphics to every page.
        g.PageUnit = GraphicsUnit.Point
        g.Transform = New Drawing2D.Matrix(72 / 25.4!, 0, 0, 72 / 25.4!, 0, 0)
        ' Licence code "00" adds an evaluation notice in the top-left corner of every page.
        If gstrLicence = "00" Then
            g.DrawString("【評価版です。】", font2, Brushes.Black, 10, 10)
        End If

        ' The title is the year and month from DateTimePicker1 followed by the ward chosen in
        ' ComboBox1, drawn 100 mm from the left edge.
        strField(1) = Format$(DateTimePicker1.Value, "yyyy年MM月") & ("  病棟 ") & ComboBox1.Text

        g.DrawString(strField(1), font2, Brushes.Black, 100, 10)
        ' The approval box spans 235 to 283 mm across and 6 to 20 mm down. It is split into three
        ' 16 mm cells, each with a 4 mm caption strip.
        g.DrawLine(pen1, 235, 6, 283, 6)
        g.DrawLine(pen1, 235, 10, 283, 10)
        g.DrawLine(pen1, 235, 6, 235, 20)
        g.DrawLine(pen1, 251, 6, 251, 20)
        g.DrawLine(pen1, 267, 6, 267, 20)
        g.DrawLine(pen1, 283, 6, 283, 20)
        g.DrawString("院長", font1, Brushes.Black, 240, 6.5)
        g.DrawString("看護部長", font1, Brushes.Black, 253, 6.5)
        g.DrawString("師長", font1, Brushes.Black, 272, 6.5)


        '1行ずつに分解します。
        Dim stArray() As String
        ' The buffer ends in CRLF, so the split leaves an empty last element and GetUpperBound(0)
        ' equals the count of real lines. For example, 40 lines give indices 0 to 40 and intGouSu
        ' = 40.
        stArray = Split(strField(10), Chr(13) & Chr(10))


        intGouSu = stArray.GetUpperBound(0)

        Select Case intGouSu
            Case Is <= 35
                intStRow(1) = 0
                intEdRow(1) = intGouSu - 1
                intStRow(2) = 0
                intEdRow(2) = 0
                intStRow(3) = 0
                intEdRow(3) = 0
            Case 36 To 67
                intStRow(1) = 0
                intEdRow(1) = 34
                intStRow(2) = 35
                intEdRow(2) = intGouSu - 1
                intStRow(3) = 0
                intEdRow(3) = 0
            Case Else
                intStRow(1) = 0
                intEdRow(1) = 34
                intStRow(2) = 35
                intEdRow(2) = 66
                intStRow(3) = 67
                intEdRow(3) = intGouSu - 1

                If intEdRow(3) >= 100 Then
                    intEdRow(3) = 98
                End If
        End Select

        ' curPageNumber selects the line range drawn by this call and is advanced at the end of
        ' every drawn page.
        If curPageNumber = 1 Then

            For intRow = intStRow(1) To intEdRow(1)
                intY = 21 + 5 * (intRow)
                g.DrawLine(pen1, 6, intY - 1, 283, intY - 1)
                strParts = Split(stArray(intRow), ",")

                ' Cell positions: column 0 at 6 mm, column 1 at 28 mm, columns 2 to 33 at 6 mm
                ' steps (column 33 at 220 mm), and columns 34 to 41 at 7 mm steps (column 41 at
                ' 276 mm). The closing border at intX + 7 is therefore 283 mm, where the
                ' horizontal rules end.
                For intCol = 0 To 41

                    Select Case intCol
                        Case 0
                            intX = 6
                        Case 1
                            intX = intX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            intX = intX + 7
                        Case Else
                            intX = intX + 6
                    End Select
                    ' CR and LF left over from the cell splits are removed so each cell draws on a
                    ' single line.
                    strField(2) = Replace(strParts(intCol), Chr(13), "")
                    strField(2) = Replace(strField(2), Chr(10), "")
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    g.DrawString(strField(2), font1, Brushes.Black, intX, intY)

                    g.DrawLine(pen1, intX, intY - 1, intX, intY + 4)
                Next
                ' Right-hand border after the row's last cell.
                g.DrawLine(pen1, intX + 7, intY - 1, intX + 7, intY + 4)
            Next

            ' Bottom rule under the last drawn row.
            g.DrawLine(pen1, 6, intY + 4, 283, intY + 4)
            ' A second page is requested only when the range split above gave page 2 some lines.
            If intEdRow(2) = 0 Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If


        ElseIf curPageNumber = 2 Then

            For intRow = 0 To 1
                intY = 21 + 5 * (intRow)
                g.DrawLine(pen1, 6, intY - 1, 283, intY - 1)
                strParts = Split(stArray(intRow), ",")

                For intCol = 0 To 41

                    Select Case intCol
                        Case 0
                            intX = 6
                        Case 1
                            intX = intX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            intX = intX + 7
                        Case Else
                            intX = intX + 6
                    End Select
                    strField(2) = Replace(strParts(intCol), Chr(13), "")
                    strField(2) = Replace(strField(2), Chr(10), "")
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    g.DrawString(strField(2), font1, Brushes.Black, intX, intY)

                    g.DrawLine(pen1, intX, intY - 1, intX, intY + 4)
                Next
                g.DrawLine(pen1, intX + 7, intY - 1, intX + 7, intY + 4)
            Next


            For intRow = intStRow(2) To intEdRow(2)

                intY = 21 + 5 * (intRow - intStRow(2) + 2)
                g.DrawLine(pen1, 6, intY - 1, 283, intY - 1)
                strParts = Split(stArray(intRow), ",")

                For intCol = 0 To 41

                    Select Case intCol
                        Case 0
                            intX = 6
                        Case 1
                            intX = intX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            intX = intX + 7
                        Case Else
                            intX = intX + 6
                    End Select
                    strField(2) = Replace(strParts(intCol), Chr(13), "")
                    strField(2) = Replace(strField(2), Chr(10), "")
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    g.DrawString(strField(2), font1, Brushes.Black, intX, intY)

                    g.DrawLine(pen1, intX, intY - 1, intX, intY + 4)
                Next
                g.DrawLine(pen1, intX + 7, intY - 1, intX + 7, intY + 4)
            Next

            g.DrawLine(pen1, 6, intY + 4, 283, intY + 4)
            ' A third page is requested only when lines remain past 66.
            If intEdRow(3) = 0 Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If
        ElseIf curPageNumber = 3 Then

            For intRow = 0 To 1
                intY = 21 + 5 * (intRow)
                g.DrawLine(pen1, 6, intY - 1, 283, intY - 1)
                strParts = Split(stArray(intRow), ",")

                For intCol = 0 To 41

                    Select Case intCol
                        Case 0
                            intX = 6
                        Case 1
                            intX = intX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            intX = intX + 7
                        Case Else
                            intX = intX + 6
                    End Select
                    strField(2) = Replace(strParts(intCol), Chr(13), "")
                    strField(2) = Replace(strField(2), Chr(10), "")
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    g.DrawString(strField(2), font1, Brushes.Black, intX, intY)

                    g.DrawLine(pen1, intX, intY - 1, intX, intY + 4)
                Next
                g.DrawLine(pen1, intX + 7, intY - 1, intX + 7, intY + 4)
            Next

            For intRow = intStRow(3) To intEdRow(3)

                intY = 21 + 5 * (intRow - intStRow(3) + 2)
                g.DrawLine(pen1, 6, intY - 1, 283, intY - 1)
                strParts = Split(stArray(intRow), ",")

                For intCol = 0 To 41

                    Select Case intCol
                        Case 0
                            intX = 6
                        Case 1
                            intX = intX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            intX = intX + 7
                        Case Else
                            intX = intX + 6
                    End Select
                    strField(2) = Replace(strParts(intCol), Chr(13), "")
                    strField(2) = Replace(strField(2), Chr(10), "")
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    g.DrawString(strField(2), font1, Brushes.Black, intX, intY)

                    g.DrawLine(pen1, intX, intY - 1, intX, intY + 4)
                Next
                g.DrawLine(pen1, intX + 7, intY - 1, intX + 7, intY + 4)
            Next

            g.DrawLine(pen1, 6, intY + 4, 283, intY + 4)
            ' Page 3 is the last page this handler produces.
            e.HasMorePages = False
        End If

        curPageNumber = curPageNumber + 1
        ' The pen and fonts are created on every call and released here. Brushes.Black is a shared
        ' stock brush and is not disposed.
        pen1.Dispose()
        font1.Dispose()
        font2.Dispose()
    End Sub

#End Region

#Region "[ １ ヶ月 ] ボタンのイベント"
    'CSVファイル作成
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Writes a CSV made of a title line, a blank line, grid rows 0 and 1, and then every later
        ' row whose column 0 is not empty. Columns past 44 are dropped, and every field ends with
        ' a comma.
        Dim intCol, intRow, intRows, intCols As Integer
        Dim strField(10) As String
        Dim strParts() As String

        '内容を作成します
        intRows = DataGridView1.RowCount
        intCols = DataGridView1.ColumnCount
        ' An empty grid ends the handler before the save dialog is shown.
        If intRows <= 1 Or intCols <= 1 Then
            Exit Sub
        End If


        'ファイル出力先
        Dim SaveFileDialog1 As New SaveFileDialog

        ' Proposed file name in the save dialog; the dialog asks before overwriting an existing
        ' file.
        SaveFileDialog1.FileName = "看護師勤務表.csv"
        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        SaveFileDialog1.InitialDirectory = "C:\"
        '[ファイルの種類]に表示される選択肢を指定する
        SaveFileDialog1.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]ではじめに選択されるものを指定する
        SaveFileDialog1.FilterIndex = 1
        'タイトルを設定する
        SaveFileDialog1.Title = "保存先のファイルを選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True
        'すでに存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        SaveFileDialog1.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        SaveFileDialog1.CheckPathExists = True

        Dim fName As String = ""
        'ダイアログを表示する
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            fName = SaveFileDialog1.FileName
        End If

        'OKボタンがクリックされなかったとき処理を終了
        If Len(fName) = 0 Then
            Exit Sub
        End If


        ' The title line begins with two empty fields, so the title lands in the third column. A
        ' blank line follows it.
        strField(10) = ",," & Format$(DateTimePicker1.Value, "yyyy年MM月") & ("  病棟 ") & ComboBox1.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        For intRow = 0 To DataGridView1.RowCount - 1
            If intRow <= 1 Then
                strField(3) = ""
                For intCol = 0 To DataGridView1.ColumnCount - 1
                    If intCol <= 44 Then
                        strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                        ' In the two header rows, CRLF is removed so a two-line header becomes one
                        ' field. Later rows keep only the text before the first CR.
                        strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                        strField(3) = strField(3) & strField(2) & ","
                    End If
                Next
                strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
            Else
                strField(1) = DataGridView1.Item(0, intRow).Value & ""
                If Len(strField(1)) >= 1 Then
                    strField(3) = ""
                    For intCol = 0 To DataGridView1.ColumnCount - 1
                        If intCol <= 44 Then
                            strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                            strParts = strField(2).Split(Chr(13))
                            strField(3) = strField(3) & strParts(0) & ","
                        End If
                    Next
                    strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
                End If
            End If
        Next

        'CSVファイルへの書き出し
        'StreamWriterクラスのインスタンスを作成する
        Dim sw As New System.IO.StreamWriter( _
            fName, False, _
            System.Text.Encoding.Default)
        'StreamWriterに書き込む
        sw.Write(strField(10))

        '閉じる
        sw.Close()

        MsgBox(fName & "　に保存しました。")
    End Sub

    ''' <summary>
    ''' 看護師勤務表 Excel の書式で CSV ファイルを作成します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Writes a CSV in a second layout: title, grid rows 0 and 1, one merged line for each pair
        ' of rows whose name starts with NS, and then the rows numbered 01 to 20 with all their
        ' columns.
        Dim intCol, intRow, intRows, intCols As Integer
        Dim strField(10) As String
        Dim strParts() As String

        '内容を作成します
        intRows = DataGridView1.RowCount
        intCols = DataGridView1.ColumnCount
        If intRows <= 1 Or intCols <= 1 Then
            Exit Sub
        End If


        'ファイル出力先
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.FileName = "看護師勤務表.csv"
        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        SaveFileDialog1.InitialDirectory = "C:\"
        '[ファイルの種類]に表示される選択肢を指定する
        SaveFileDialog1.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]ではじめに選択されるものを指定する
        SaveFileDialog1.FilterIndex = 1
        'タイトルを設定する
        SaveFileDialog1.Title = "保存先のファイルを選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True
        'すでに存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        SaveFileDialog1.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        SaveFileDialog1.CheckPathExists = True

        Dim fName As String = ""
        'ダイアログを表示する
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            fName = SaveFileDialog1.FileName
        End If

        'OKボタンがクリックされなかったとき処理を終了
        If Len(fName) = 0 Then
            Exit Sub
        End If


        strField(10) = ",," & Format$(DateTimePicker1.Value, "yyyy年MM月") & ("  病棟 ") & ComboBox1.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        For intRow = 0 To 1
            strField(3) = ""
            For intCol = 0 To DataGridView1.ColumnCount - 1
                If intCol <= 44 Then
                    strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                    strField(2) = Replace(strField(2), Chr(13) & Chr(10), "")
                    strField(3) = strField(3) & strField(2) & ","
                End If
            Next
            strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
        Next

        ' Rows are read in pairs (2 and 3, 4 and 5, and so on); stopping at RowCount - 2 keeps
        ' intRow + 1 inside the grid. For example, RowCount 7 visits rows 2 and 4, and row 6,
        ' having no partner, is skipped.
        For intRow = 2 To DataGridView1.RowCount - 2 Step 2
            strField(1) = DataGridView1.Item(0, intRow).Value & ""
            ' Only pairs whose column 0 starts with "NS" are written. Appending "AAAA" means the
            ' value passed in is never shorter than four characters.
            If GetLeftString(strField(1) & "AAAA", 2) = "NS" Then
                strField(3) = ""
                For intCol = 0 To DataGridView1.ColumnCount - 1
                    If intCol <= 4 Or (36 <= intCol And intCol <= 44) Then
                        strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                        ' In the fixed columns, a cell holding only "予" is written as empty.
                        If strField(2) = "予" Then
                            strField(2) = ""
                        End If
                        strParts = strField(2).Split(Chr(13))
                        strField(3) = strField(3) & strParts(0) & ","
                    End If
                    ' For day columns 5 to 35, the lower row's cell replaces the upper row's when
                    ' it is not empty. Either way, only the text before the first CR is kept.
                    If 5 <= intCol And intCol <= 35 Then
                        strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                        strField(4) = DataGridView1.Item(intCol, intRow + 1).Value & ""
                        If Len(strField(4)) >= 1 Then
                            strField(2) = strField(4)
                        End If
                        strParts = strField(2).Split(Chr(13))
                        strField(3) = strField(3) & strParts(0) & ","
                    End If
                Next
                strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
            End If
        Next

        ' A final pass adds rows whose column 0 is exactly one of the two-digit codes "01" to
        ' "20"; values such as "1" or "21" are skipped. These rows are written with every column,
        ' including those past 44.
        For intRow = 2 To DataGridView1.RowCount - 1
            strField(1) = DataGridView1.Item(0, intRow).Value & ""
            Select Case strField(1)
                Case "01", "02", "03", "04", "05", "06", "07", "08", "09", "10" _
                , "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"
                Case Else
                    Continue For
            End Select

            strField(3) = ""
            For intCol = 0 To DataGridView1.ColumnCount - 1
                strField(2) = DataGridView1.Item(intCol, intRow).Value & ""
                strParts = strField(2).Split(Chr(13))
                strField(3) = strField(3) & strParts(0) & ","
            Next
            strField(10) = strField(10) & strField(3) & Chr(13) & Chr(10)
        Next

        'CSVファイルへの書き出し
        'StreamWriterクラスのインスタンスを作成する
        Dim sw As New System.IO.StreamWriter( _
            fName, False, _
            System.Text.Encoding.Default)
        'StreamWriterに書き込む
        sw.Write(strField(10))

        '閉じる
        sw.Close()

        MsgBox(fName & "　に保存しました。")
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Prints through PrintDocument2 once the user has picked a printer in FrmPrinter.
        Dim intCol, intRow As Integer

        intRow = DataGridView1.RowCount
        intCol = DataGridView1.ColumnCount
        If intRow <= 1 Or intCol <= 1 Then
            Exit Sub
        End If

        ' FrmPrinter is shown modally and then disposed. Its outcome is read afterwards from
        ' gstrPrintMode and gstrPrinterName.
        Dim frm As New FrmPrinter()

        frm.ShowDialog(Me)

        frm.Dispose()

        ' A print mode of "NG" ends here without printing.
        If gstrPrintMode = "NG" Then
            Exit Sub
        End If

        ' A printer name of two characters or fewer is treated as no printer chosen.
        If Len(gstrPrinterName) <= 2 Then
            MsgBox("プリンターを選択して下さい。")
            Exit Sub
        End If


        PrintDocument2.PrinterSettings.PrinterName = gstrPrinterName

        Dim PaperA4Kind As PaperKind


        PaperA4Kind = System.Drawing.Printing.PaperKind.A4

        ' Pages are printed in landscape orientation.
        PrintDocument2.DefaultPageSettings.Landscape = True

        ' The page counter is reset before every job because the page handlers both read and
        ' advance it. Print then raises the page events for the job.
        curPageNumber = 1
        PrintDocument2.Print()
    End Sub


#End Region

End Class
