Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "印刷"
    ''' <summary>
    ''' Each call rebuilds the whole table from DataGridView1 as comma-separated lines in
    ''' strArr(10), splits them, and draws only the slice that curPageNumber selects, so nothing but
    ''' curPageNumber carries over between pages. The handler only increments curPageNumber, so it
    ''' must be 1 when the first page is requested; at most three pages are ever produced.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim strArr(0 To 10) As String

        Dim Row As Integer                  '行数
        Dim Col As Integer                  '列数
        Dim i As Integer                    '連動２
        Dim j As Integer                    'SPREADの行
        Dim sX As Integer
        Dim sy As Integer
        Dim LastRow As Integer              '最終行

        Dim objG As Graphics

        Dim Y As Integer
        Dim strArr2() As String
        Dim stArr() As String
        Dim stCell() As String
        Dim a As Integer

        Row = DataGridView1.RowCount            '最終行数
        Col = DataGridView1.ColumnCount         '最終列数
        ' With one row or column or fewer the handler returns before drawing: e.HasMorePages keeps
        ' its default of False, so the job ends on a blank page and curPageNumber is not advanced.
        If Row <= 1 Or Col <= 1 Then
            Exit Sub
        End If
        '出力処理（①）



        strArr(10) = ""

        ' Only j = 0 matches Case Is <= 0, so this loop turns grid row 0 alone into two header
        ' lines. Columns 0, 1 and 3 are left out here and in every later line, and each field is
        ' followed by a comma, so every line ends with an empty field.
        For j = 0 To Row - 1
            Select Case j
                Case Is <= 0
                    strArr(3) = ""
                    For i = 0 To Col - 1
                        Select Case i
                            Case 0, 1, 3
                                'なにもしない
                            Case Is <= 4, Is >= 36
                                ' Select Case takes the first match, so once 0, 1 and 3 are
                                ' caught, Is <= 4 only takes columns 2 and 4.
                                strArr(2) = DataGridView1.Item(i, j).Value & ""
                                strArr(3) = strArr(3) & strArr(2) & ","
                            Case 5 To 35
                                ' The appended break makes sure stCell(0) exists even for an empty
                                ' cell; the first header line gets only the text before the first
                                ' break.
                                strArr(2) = DataGridView1.Item(i, j).Value & vbCrLf

                                stCell = strArr(2).Split(vbCrLf)

                                strArr(3) = strArr(3) & stCell(0) & ","
                        End Select

                    Next
                    strArr(10) = strArr(10) & strArr(3) & vbCrLf

                    strArr(3) = ""

                    For i = 0 To Col - 1
                        Select Case i
                            Case 0, 1, 3
                                'なにもしない
                            Case Is <= 4, Is >= 36
                                strArr(2) = ""
                                strArr(3) = strArr(3) & strArr(2) & ","
                            Case 5 To 35
                                ' Three appended breaks make sure stCell(1) exists even for an
                                ' empty or one-line cell; the second header line gets the piece
                                ' after the first break, and stays blank under columns 2, 4 and 36
                                ' on.
                                strArr(2) = DataGridView1.Item(i, j).Value & vbCrLf & vbCrLf & vbCrLf
                                stCell = strArr(2).Split(vbCrLf)

                                strArr(3) = strArr(3) & stCell(1) & ","
                        End Select
                    Next
                    strArr(10) = strArr(10) & strArr(3) & vbCrLf
            End Select
        Next

        ' Rows whose code starts with "NS" come as pairs of rows j and j + 1; stepping by 2 from 2
        ' and stopping at Row - 2 keeps j + 1 inside the grid, e.g. Row = 8 gives j = 2, 4, 6 and
        ' reads up to row 7. The "AAAA" padding gives GetLeftString at least two characters to
        ' compare.
        For j = 2 To Row - 2 Step 2
            strArr(1) = DataGridView1.Item(0, j).Value & ""
            '2行単位で出力（本部行・その他行）
            If GetLeftString(strArr(1) & "AAAA", 2) = "NS" Then
                strArr(3) = ""
                For i = 0 To Col - 1
                    Select Case i
                        Case 0, 1, 3
                            'なにもしない
                        Case Is <= 4, 36 To 44
                            strArr(2) = DataGridView1.Item(i, j).Value & ""
                            ' A cell holding just "予" is printed blank in these columns.
                            If strArr(2) = "予" Then
                                strArr(2) = ""
                            End If
                            stCell = strArr(2).Split(vbCrLf)
                            strArr(3) = strArr(3) & stCell(0) & ","
                        Case 5 To 35
                            strArr(2) = DataGridView1.Item(i, j).Value & ""
                            strArr(4) = DataGridView1.Item(i, j + 1).Value & ""

                            ' The partner row's cell replaces row j's whenever it holds any text;
                            ' only its first line is printed.
                            If Len(strArr(4)) >= 1 Then
                                strArr(2) = strArr(4)
                            End If
                            stCell = strArr(2).Split(vbCrLf)
                            strArr(3) = strArr(3) & stCell(0) & ","

                    End Select

                Next
                strArr(10) = strArr(10) & strArr(3) & vbCrLf
            End If
        Next

        '通常処理
        For j = 2 To Row - 1
            strArr(1) = DataGridView1.Item(0, j).Value & ""
            ' Only rows whose column 0 is exactly "01" to "20" are printed here, after all NS
            ' lines whatever their place in the grid; every column except 0, 1 and 3 goes out,
            ' giving Col - 3 fields plus the trailing empty one.
            Select Case strArr(1)
                Case "01", "02", "03", "04", "05", "06", "07", "08", "09", _
                     "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"
                    strArr(3) = ""
                    For i = 0 To Col - 1
                        Select Case i
                            Case 0, 1, 3
                                'なにもしない
                            Case Else
                                strArr(2) = DataGridView1.Item(i, j).Value & ""

                                '同じ人でも最後のは表示しない

                                stCell = strArr(2).Split(vbCrLf)
                                strArr(3) = strArr(3) & stCell(0) & ","

                        End Select
                    Next

                    strArr(10) = strArr(10) & strArr(3) & vbCrLf
            End Select
        Next

        '描画オブジェクトの作成
        'e.Graphicsから取得
        objG = e.Graphics

        Dim objPEN As New Pen(Drawing.Color.Black, 0.2F)       '罫線の太さ 0.2mm
        Dim objHFont As New Font("ＭＳ ゴシック", 8 * 25.4! / 72)    ' 8 pt（ワールド座標は mm）
        Dim objHFontTitle As New Font("ＭＳ ゴシック", 12 * 25.4! / 72)    ' 12 pt（ワールド座標は mm）

        Dim objHBrush As Brush = Brushes.Black
        Dim intStRow(3), intEdRow(3) As Integer                        '各ページの開始行、終了行

        ' Millimetres are made by a world transform over points, because Mono's DrawString
        ' ignores a millimetre PageUnit and would place the text in points. The transform is
        ' set, not multiplied, as Mono hands the same Graphics to every page.
        objG.PageUnit = GraphicsUnit.Point
        objG.Transform = New Drawing2D.Matrix(72 / 25.4!, 0, 0, 72 / 25.4!, 0, 0)

        'ヘッダー部分
        If gstrLicence = "00" Then
            ' The evaluation label is drawn only when gstrLicence is "00".
            objG.DrawString("【評価版です。】", objHFontTitle, Brushes.Black, 10, 10)
        End If
        strArr(1) = Format(DateTimePicker1.Value, "yyyy年MM月") & "  病棟 " & ComboBox1.Text
        objG.DrawString(strArr(1), objHFontTitle, Brushes.Black, 100, 10)

        ' Approval box: rules at y = 6 and 10 and verticals at x = 235, 251, 267 and 283 down to y
        ' = 20 make three boxes 16 mm wide with a 4 mm title band holding the three labels.
        objG.DrawLine(objPEN, 235, 6, 283, 6)
        objG.DrawLine(objPEN, 235, 10, 283, 10)
        objG.DrawLine(objPEN, 235, 6, 235, 20)
        objG.DrawLine(objPEN, 251, 6, 251, 20)
        objG.DrawLine(objPEN, 267, 6, 267, 20)
        objG.DrawLine(objPEN, 283, 6, 283, 20)
        objG.DrawString("院長", objHFont, Brushes.Black, 240, 6.5F)
        objG.DrawString("看護部長", objHFont, Brushes.Black, 253, 6.5F)
        objG.DrawString("師長", objHFont, Brushes.Black, 272, 6.5F)

        '各ページの開始行・終了行を計算上求めて行く（計算を楽にするため）

        stArr = Split(strArr(10), vbCrLf)
        ' Every line ends with vbCrLf, so Split leaves one empty element at the end and the upper
        ' bound equals the line count: 3 lines give 4 elements, LastRow = 3 and rows 0 to 2, hence
        ' each last row is LastRow - 1.
        LastRow = stArr.GetUpperBound(0)

        '改行で行数を判断し、各ページの開始行・終了行を求める
        'カレント行がページの開始行と終了行の間だったら、表示
        If LastRow <= 35 Then
            'ページ1
            intStRow(1) = 0
            intEdRow(1) = LastRow - 1
            intStRow(2) = 0
            ' An end row of 0 marks a page as absent; the HasMorePages checks below test just
            ' that.
            intEdRow(2) = 0
            intStRow(3) = 0
            intEdRow(3) = 0
        ElseIf LastRow >= 36 And LastRow <= 67 Then
            'ページ2
            '2枚だけの場合は仮に改行があっても３ページはなし
            intStRow(1) = 0
            ' Page 1 holds rows 0 to 34 at Y = 21 to 191; page 2 carries on from row 35, below its
            ' two repeated header lines, through row 66 at most.
            intEdRow(1) = 34
            intStRow(2) = 35
            intEdRow(2) = LastRow - 1
            intStRow(3) = 0
            intEdRow(3) = 0
        Else
            'ページ3
            intStRow(1) = 0
            intEdRow(1) = 34
            intStRow(2) = 35
            intEdRow(2) = 66
            intStRow(3) = 67
            intEdRow(3) = LastRow - 1
            ' Row 98 lands in slot 98 - 67 + 2 = 33, Y = 186, the lowest slot page 2 can reach, so
            ' rows after 98 are not printed.
            If intEdRow(3) >= 100 Then
                intEdRow(3) = 98
            End If
        End If

        '呼出1回目処理（上半分）
        If curPageNumber = 1 Then
            For j = intStRow(1) To intEdRow(1)
                ' Y is in millimetres: each row is 5 mm tall with its rule 1 mm above the text, so
                ' row 34 is drawn at Y = 191 and the closing rule falls at 195.
                Y = 21 + 5 * j

                '罫線ヨコ
                objG.DrawLine(objPEN, 6, Y - 1, 283, Y - 1)

                '転記する行を”、”で分割
                strArr2 = Split(stArr(j), ",")

                '項目ごと出力

                For i = 0 To 41
                    ' x advances 22 mm before field 1, 6 mm before fields 2 to 33 and 7 mm before
                    ' fields 34 to 41, so field 41 starts at 276 and the closing rule at sX + 7
                    ' meets the right edge at 283. The loop reads exactly 42 fields, so a line
                    ' with fewer makes strArr2(i) throw IndexOutOfRangeException, and a comma
                    ' inside a cell shifts every later field.
                    Select Case i
                        Case 0
                            'X座標
                            sX = 6
                        Case 1
                            sX = sX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            sX = sX + 7
                        Case Else
                            sX = sX + 6
                    End Select
                    ' The split can leave a CR or LF in a field; removing them keeps each field on
                    ' one text line inside its 5 mm cell.
                    strArr(2) = Replace(strArr2(i), vbCr, "")
                    strArr(2) = Replace(strArr(2), vbLf, "")
                    strArr(2) = Replace(strArr(2), vbCrLf, "")
                    objG.DrawString(strArr(2), objHFont, Brushes.Black, sX, Y)


                    objG.DrawLine(objPEN, sX, Y - 1, sX, Y + 4)

                Next
                objG.DrawLine(objPEN, sX + 7, Y - 1, sX + 7, Y + 4)
            Next

            objG.DrawLine(objPEN, 6, Y + 4, 283, Y + 4)
            If intEdRow(2) = 0 Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If

            '２回目
        ElseIf curPageNumber = 2 Then
            ' Pages 2 and 3 first repeat the two header lines, stArr(0) and stArr(1), in slots 0
            ' and 1.
            For j = 0 To 1
                Y = 21 + 5 * j

                '罫線ヨコ
                objG.DrawLine(objPEN, 6, Y - 1, 283, Y - 1)

                '転記する行を”、”で分割
                strArr2 = Split(stArr(j), ",")

                '項目ごと出力

                For i = 0 To 41
                    Select Case i
                        Case 0
                            'X座標
                            sX = 6
                        Case 1
                            sX = sX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            sX = sX + 7
                        Case Else
                            sX = sX + 6
                    End Select
                    strArr(2) = Replace(strArr2(i), vbCr, "")
                    strArr(2) = Replace(strArr(2), vbLf, "")
                    strArr(2) = Replace(strArr(2), vbCrLf, "")
                    objG.DrawString(strArr(2), objHFont, Brushes.Black, sX, Y)


                    objG.DrawLine(objPEN, sX, Y - 1, sX, Y + 4)

                Next
                objG.DrawLine(objPEN, sX + 7, Y - 1, sX + 7, Y + 4)
            Next

            For j = intStRow(2) To intEdRow(2)
                ' Data rows start in slot 2: row 35 is drawn at Y = 21 + 5 × 2 = 31.
                Y = 21 + 5 * (j - intStRow(2) + 2)  '２行目に2行分相当表記

                '罫線ヨコ
                objG.DrawLine(objPEN, 6, Y - 1, 283, Y - 1)

                '転記する行を”、”で分割
                strArr2 = Split(stArr(j), ",")

                '項目ごと出力

                For i = 0 To 41
                    Select Case i
                        Case 0
                            'X座標
                            sX = 6
                        Case 1
                            sX = sX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            sX = sX + 7
                        Case Else
                            sX = sX + 6
                    End Select
                    strArr(2) = Replace(strArr2(i), vbCr, "")
                    strArr(2) = Replace(strArr(2), vbLf, "")
                    strArr(2) = Replace(strArr(2), vbCrLf, "")
                    objG.DrawString(strArr(2), objHFont, Brushes.Black, sX, Y)


                    objG.DrawLine(objPEN, sX, Y - 1, sX, Y + 4)

                Next
                objG.DrawLine(objPEN, sX + 7, Y - 1, sX + 7, Y + 4)
            Next

            objG.DrawLine(objPEN, 6, Y + 4, 283, Y + 4)
            ' A third page is requested only when LastRow reached 68 or more and so set
            ' intEdRow(3).
            If intEdRow(3) = 0 Then
                e.HasMorePages = False
            Else
                e.HasMorePages = True
            End If
        ElseIf curPageNumber = 3 Then
            For j = 0 To 1
                Y = 21 + 5 * j

                '罫線ヨコ
                objG.DrawLine(objPEN, 6, Y - 1, 283, Y - 1)

                '転記する行を”、”で分割
                strArr2 = Split(stArr(j), ",")

                '項目ごと出力

                For i = 0 To 41
                    Select Case i
                        Case 0
                            'X座標
                            sX = 6
                        Case 1
                            sX = sX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            sX = sX + 7
                        Case Else
                            sX = sX + 6
                    End Select
                    strArr(2) = Replace(strArr2(i), vbCr, "")
                    strArr(2) = Replace(strArr(2), vbLf, "")
                    strArr(2) = Replace(strArr(2), vbCrLf, "")
                    objG.DrawString(strArr(2), objHFont, Brushes.Black, sX, Y)


                    objG.DrawLine(objPEN, sX, Y - 1, sX, Y + 4)

                Next
                objG.DrawLine(objPEN, sX + 7, Y - 1, sX + 7, Y + 4)
            Next

            ' Same layout as page 2, for rows 67 to the capped end row.
            For j = intStRow(3) To intEdRow(3)
                Y = 21 + 5 * (j - intStRow(3) + 2)  '２行目に2行分相当表記

                '罫線ヨコ
                objG.DrawLine(objPEN, 6, Y - 1, 283, Y - 1)

                '転記する行を”、”で分割
                strArr2 = Split(stArr(j), ",")

                '項目ごと出力

                For i = 0 To 41
                    Select Case i
                        Case 0
                            'X座標
                            sX = 6
                        Case 1
                            sX = sX + 22
                        Case 34, 35, 36, 37, 38, 39, 40, 41
                            sX = sX + 7
                        Case Else
                            sX = sX + 6
                    End Select
                    strArr(2) = Replace(strArr2(i), vbCr, "")
                    strArr(2) = Replace(strArr(2), vbLf, "")
                    strArr(2) = Replace(strArr(2), vbCrLf, "")
                    objG.DrawString(strArr(2), objHFont, Brushes.Black, sX, Y)


                    objG.DrawLine(objPEN, sX, Y - 1, sX, Y + 4)

                Next
                objG.DrawLine(objPEN, sX + 7, Y - 1, sX + 7, Y + 4)
            Next

            objG.DrawLine(objPEN, 6, Y + 4, 283, Y + 4)
            ' Page 3 is always the last.
            e.HasMorePages = False
        End If

        ' Advanced after every call that gets this far, so the next PrintPage event draws the next
        ' slice.
        curPageNumber = curPageNumber + 1
        objPEN.Dispose()
        objHFont.Dispose()
        objHFontTitle.Dispose()
    End Sub
#End Region
    ''' <summary>
    ''' Reads ParamRoot.dat from the application folder and, when TextBox4 holds the fixed code
    ''' compared below, rewrites the file with a blank line and a fixed marker line inserted after
    ''' its first line. Any other input only shows a message and leaves the file unchanged; a
    ''' missing file makes the StreamReader constructor throw FileNotFoundException.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim CurrentRecord As Integer

        Dim File1 As String
        Dim FolderName As String
        Dim strPath As String
        Dim st As String
        Dim stArr(0 To 10) As String
        Dim sw As StreamWriter
        Dim sr As StreamReader
        Dim txtBuf As String

        FolderName = My.Application.Info.DirectoryPath

        'ルート設定ファイル・・・RestorfileがあるFolder名 
        File1 = "ParamRoot.dat"

        strPath = FolderName & "\" & File1
        st = ""

        stArr(1) = ""
        CurrentRecord = 1

        'レイアウトファイルオープン
        sr = New System.IO.StreamReader(strPath, System.Text.Encoding.Default)

        '次々チェックを行う繰り返し
        While sr.Peek() <> -1

            ' The first line is kept in st; each later line is appended to stArr(1) with vbCrLf,
            ' so the rewrite ends every line with CRLF whatever the file used.
            If CurrentRecord = 1 Then
                'パスコードは残ったライセンスで判断する
                st = sr.ReadLine
            Else
                stArr(1) = stArr(1) & sr.ReadLine & vbCrLf
            End If
            'カレントレコード・・書き込み行
            CurrentRecord = CurrentRecord + 1
        End While

        'ファイルクローズ
        sr.Close()
        stArr(2) = TextBox4.Text & ""


        '新しい行にテキストを書き込む
        If stArr(2) = "springhascome" Then
            MsgBox("ライセンス購入ありがとうございます。")

            ' For a file holding lines A and B the result is A, an empty line, the marker line,
            ' then B, each ending with CRLF; another successful entry inserts a second marker.
            stArr(1) = st & vbCrLf & vbCrLf & "===daltaro.com=====" & vbCrLf & stArr(1)
            ' False overwrites the file, and Encoding.Default matches the encoding it was read
            ' with.
            sw = New System.IO.StreamWriter(strPath, False, System.Text.Encoding.Default)
            sw.Write(stArr(1))
            sw.Close()
        Else
            MsgBox("ライセンスコードを入力して下さい")
        End If


    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'クリックされた時に呼ばれるメソッド
        'クリックされたリンクのURLを開く
        Try
            ' Only the first link's LinkData is opened; only Win32Exception leads to the xdg-open
            ' fallback, and an exception from that second call is not caught.
            System.Diagnostics.Process.Start(LinkLabel1.Links(0).LinkData.ToString())
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono does not hand a URL to the desktop's opener itself, so it is asked directly.
            System.Diagnostics.Process.Start("xdg-open", LinkLabel1.Links(0).LinkData.ToString())
        End Try
    End Sub

End Class
