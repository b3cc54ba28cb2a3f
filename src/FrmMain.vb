' Builds a monthly duty roster for one ward in DataGridView1 and fills it from the database
' through OleDb. On load, the form reads the staff master into the shared gstrGishi array through
' OnReadGishi. Button6_Click then calls OnIniGrid01, which lays out day columns for the month
' chosen in DateTimePicker1 and two rows for each staff member whose ward matches ComboBox1. It
' then pours that month's T_Kintai records into the matching cells. The grid layout links the two
' steps: hidden row 1 holds the yyyyMMdd key of each day column, column 3 the staff code and
' column 4 the 予/実 marker used for lookup.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Roster grid: row 0 holds the day headings, hidden row 1 the lookup keys, rows from 2 a 予 row
    ''' and a 実 row per staff member, then a legend block; columns 5 to 35 are the days of the
    ''' month.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Its text is the ward value: OnIniGrid01 refuses to build the grid while it is empty, and
    ''' keeps only staff whose fourth gstrGishi field equals it exactly.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its month decides both the day columns laid out by OnIniGrid01 and the YMonth value that
    ''' Button6_Click queries.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label

#Region " *** 機能ボタン処理（移動，追加，挿入，編集，削除）　***"

    '******************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    '******************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub
    '******************************************************
    Private Sub DGVClear(ByVal dgv As DataGridView)                     'Grid 初期化
        '
        With dgv
            ' An empty grid is left untouched, so none of the resets below run when there are no
            ' rows.
            If .Rows.Count <= 0 Then
                Exit Sub
            End If
            .Columns.Clear()
            '追加
            .DataSource = Nothing
            ' Setting the styles to Nothing drops every setting made by an earlier layout; only
            ' the font, heights, header visibility, borders and grid colour below are then set
            ' again.
            .DefaultCellStyle = Nothing
            .RowHeadersDefaultCellStyle = Nothing

            '基本フォント設定
            .RowHeadersVisible = True           'クリア
            .DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11, System.Drawing.FontStyle.Bold)
            .RowTemplate.Height = 21           ' 30
            .ColumnHeadersDefaultCellStyle = Nothing
            .ColumnHeadersVisible = True       ' False
            .ColumnHeadersHeight = 23            ' 40
            .TopLeftHeaderCell = Nothing
            .AlternatingRowsDefaultCellStyle = Nothing
            .AdvancedCellBorderStyle.All = DataGridViewAdvancedCellBorderStyle.Single
            .GridColor = SystemColors.ControlDark
            .Refresh()
        End With
    End Sub
    '******************************************************
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    End Sub
    '******************************************************
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub
    '******************************************************
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    End Sub
    '******************************************************
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PathSet and AddByoutyou run before the staff master is read, and the date defaults to
        ' today so a first search shows the current month.
        PathSet()
        DateTimePicker1.Value = Date.Today
        AddByoutyou()           '病棟登録
        CheckBox1.Checked = True
        ' Loads the staff master once at start-up; the grid built later in Button6_Click draws its
        ' staff rows only from this copy in gstrGishi.
        OnReadGishi()           '技師マスタの読込み
        '
        LinkLabel1.Text = "www.vendor.example"
        ' The link covers the whole label text, from character 0 for its full length.
        LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, "http://www.vendor.example/")
    End Sub


#End Region


#Region " *** 移動，追加，挿入，編集，削除処理   ***"

    '******************************************************
    '   探す
    '******************************************************
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim strMsg() As String
        Dim arF(,) As Single
        Dim aDet(,) As String
        Dim intFR As Integer
        Dim intGYO As Integer
        Dim intG As Integer
        Dim strYMD As String
        Dim strYMD6 As String
        Dim strData As String
        Dim strBuf() As String
        Dim strBuf2 As String
        Dim strHT() As String
        Dim strDate As String

        '
        ReDim strMsg(20)
        ' aDet is used 1-based in both dimensions: index 1 holds the staff code, 2 the packed day
        ' data and 3 the 予/実 marker, for up to 300 records; index 0 is not used.
        ReDim aDet(3, 300)
        ReDim arF(3, 4)
        '広域グリッド初期化
        OnIniGrid01()
        '*************
        Dim intW As Integer
        Dim intR As Integer
        Dim intCol As Integer
        Dim intRW As Integer
        Dim strKey As String
        Dim strCol As String
        strMsg(3) = ""
        ' A slot with an empty code counts as unused and is skipped by the placement loop below.
        For intCol = 1 To 3
            For intW = 1 To 300
                aDet(intCol, intW) = ""
            Next
        Next

        ' strYMD6 keeps the first six characters, yyyyMM, which is the value compared with the
        ' YMonth column.
        strYMD = Format(DateTimePicker1.Value, "yyyyMMdd")      '
        strYMD6 = GetLeftString(strYMD, 6)                      '年月
        intR = 1            'Grid行
        '***** 
        Using dbc As New OleDb.OleDbConnection
            Using cmd As New OleDb.OleDbCommand
                Using da As New OleDb.OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow              'データロウ
                    Dim dtC As DataTable
                    '
                    Dim strTBL As String = "T_Kintai"
                    '
                    Dim strDataCtg As String
                    ' Both known database categories use the same connection string; for any other
                    ' value of gstrDBCtg the string stays empty.
                    strDataCtg = gstrDBCtg
                    Select Case strDataCtg
                        Case "00"
                            dbc.ConnectionString = gstrKintaiTRANS
                        Case "02"
                            dbc.ConnectionString = gstrKintaiTRANS
                    End Select
                    cmd.Connection = dbc
                    ' OleDb binds ? placeholders by position, so the parameter name is not used
                    ' for binding and only the order of the AddWithValue calls matters; the table
                    ' name comes from the fixed literal above.
                    cmd.CommandText = "SELECT * from " & strTBL & " WHERE YMonth = ?"
                    cmd.Parameters.AddWithValue("@YMonth", strYMD6)

                    da.SelectCommand = cmd
                    ' Fill opens the closed connection itself and closes it again, so dbc is never
                    ' opened explicitly.
                    da.Fill(ds, strTBL)
                    dtC = ds.Tables("T_Kintai")

                    Dim intX As Integer
                    For intX = 0 To dtC.Rows.Count - 1
                        dr = dtC.Rows(intX)
                        ' Records past the 300th are dropped, but intR still counts every record,
                        ' so intR = 1 afterwards means the query returned nothing.
                        If intR <= 300 Then
                            aDet(1, intR) = dr("Gishi_Code").ToString
                            aDet(2, intR) = dr("KintaiData").ToString
                            aDet(3, intR) = dr("Yojitu").ToString
                        End If
                        intR += 1
                    Next
                End Using
            End Using
        End Using
        '
        If intR = 1 Then Exit Sub

        With DataGridView1

            Dim strGiType As String
            Dim strYMD01 As String
            Dim intI As Integer
            ' The grid stays hidden while the cells are written and the totals computed, and is
            ' shown again at the end.
            .Visible = False
            For intFR = 1 To 300
                If Len(aDet(1, intFR)) >= 1 Then
                    intGYO = 0
                    ' Rows from 2 are scanned without stopping, so if two rows share the code and
                    ' marker the last one wins; intGYO = 0 means no row matched and the record is
                    ' skipped.
                    For intG = 2 To .Rows.Count - 1
                        '
                        If .Item(3, intG).Value = aDet(1, intFR) _
                      And .Item(4, intG).Value = aDet(3, intFR) Then     '機師コード、予/実一致 
                            intGYO = intG
                        End If
                    Next
                    If intGYO >= 2 Then
                        ' KintaiData holds day entries separated by [_[_[, each written as
                        ' key]]value. The four extra separators only add empty pieces. Example:
                        ' "K1]]●[_[_[K2]]－" splits into "K1]]●", "K2]]－" and four empty strings.
                        strBuf = Split(aDet(2, intFR) & "[_[_[" & "[_[_[" & "[_[_[" & "[_[_[", "[_[_[")
                        For intG = 0 To strBuf.Count - 1
                            ' Pieces of length 0 or 1, including the empty padding pieces, are
                            ' skipped.
                            If Len(strBuf(intG)) >= 2 Then
                                strHT = Split(strBuf(intG), "]]")
                                For intW = 5 To 35
                                    ' Row 1 of a day column holds its yyyyMMdd key, or nothing for
                                    ' columns past the month's end; appending "" turns Nothing
                                    ' into an empty string so the comparison still works.
                                    strMsg(1) = .Item(intW, 1).Value & ""
                                    If strHT(0) = strMsg(1) Then        '時間枠の照合
                                        ' The value lands in the record's own row; a key that
                                        ' matches no day column is silently dropped.
                                        .Item(intW, intGYO).Value = strHT(1)
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            Next
            ' Colouring and the row and column totals run only after every record is placed.
            SetCelColor()                               'MM/03/15
            SetrowGoukei()
            SetcolGoukei()

            .Visible = True
        End With
        ' Button8 is set back to white only when data was found; an empty month returns earlier
        ' and leaves its colour as it was.
        Button8.BackColor = Color.White
        Exit Sub
        '
    End Sub
    '******************************************************
    Public Sub OnIniGrid01()                      '広域Grid初期化
        ' Rebuilds DataGridView1 from scratch for the chosen month and ward, discarding everything
        ' shown before.
        Dim i As Integer
        Dim j As Integer
        Dim strDTM8 As String
        Dim strYYYY As String
        Dim intDD As Integer
        Dim intMM As Integer
        Dim intW As Integer
        '
        Dim strWork As String
        '
        strWork = ComboBox1.Text & ""
        intW = Len(strWork)
        ' With no ward chosen, the user is prompted and the grid is left as it was.
        If intW = 0 Then
            MsgBox("病棟をセットして下さい")
            Exit Sub
        End If

        With DataGridView1
            '
            .DataSource = Nothing
            If .Columns.Count >= 1 Then .Columns.Clear()
            If .Rows.Count >= 1 Then .Rows.Clear()
            '
            .DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11, System.Drawing.FontStyle.Regular)
            .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11, System.Drawing.FontStyle.Regular)
        End With

        '追加
        With DataGridView1

            '列数と行数
            .ColumnCount = 50                  '前のレプロ63
            ' 120 rows fit the layout below: header row 0, hidden key row 1, at most 100 staff
            ' rows (2 to 101), 17 legend rows and one spare row; rows left unused are hidden at
            ' the end.
            .RowCount = 120                    '35　30人 前のレプロ50
            ' Freezing column 4 also freezes columns 0 to 3, so the code, name and 予/実 columns
            ' stay in view while the day columns scroll; freezing row 0 keeps the day headings
            ' visible.
            .Columns(4).Frozen = True           '' 1
            .Rows(0).Frozen = True              '行2　1
            .ColumnHeadersHeight = 20
            ' Column 0 and column 3 (the staff code) are narrowed to their minimum width, the
            ' narrowest a column takes. Column 3 is still read by the lookup in Button6_Click.
            .Columns(0).Width = .Columns(0).MinimumWidth
            .Columns(1).Width = 20      ' 30行
            .Columns(2).Width = 110     ' 名
            .Columns(3).Width = .Columns(3).MinimumWidth       ' 30コード
            .Columns(4).Width = 20      ' 30種
            ' Columns 5 to 44 share one width: 5 to 35 are the day columns and 36 to 44 the
            ' summary columns.
            For i = 5 To 44             ' 5から34 1ヶ月
                .Columns(i).Width = 25  ' 本来は43
            Next
            ' Columns 45 to 49 are spare and narrowed to their minimum width.
            For i = 45 To .Columns.Count - 1                                    ' 予備  0->1
                .Columns(i).Width = .Columns(i).MinimumWidth
            Next
            .RowHeadersWidth = 20   '30   '' 1
            .Rows(0).Height = 36        ' 1
            ' Row 1 is hidden by its zero height but still holds the yyyyMMdd key of each day
            ' column and the code of each summary column.
            .Rows(1).Height = 0
            For i = 2 To .Rows.Count - 1    ' 1
                .Rows(i).Height = 36    ' 1
            Next
            For i = 5 To 35     ' 1
                .Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.True 'Grid1
            Next
            .Rows(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True 'Grid1  
        End With
        '************************
        strDTM8 = Format(DateTimePicker1.Value, "yyyyMMdd")
        ' intMM receives the four-digit year and intDD the two-digit month; DateSerial below takes
        ' them in that order.
        intMM = Val(GetLeftString(strDTM8, 4))                  '年
        intDD = Val(Mid(strDTM8, 5, 2))                         '月
        strYYYY = GetLeftString(strDTM8, 6) & "01"              '20030501
        '****************************************
        DataGridView1.Item(36, 0).Value = "深夜"
        DataGridView1.Item(37, 0).Value = "準夜"
        DataGridView1.Item(38, 0).Value = "夜計"
        DataGridView1.Item(39, 0).Value = "日勤"
        DataGridView1.Item(40, 0).Value = "公休"
        DataGridView1.Item(41, 0).Value = "有給"
        DataGridView1.Item(42, 0).Value = "特"
        DataGridView1.Item(43, 0).Value = "他"
        DataGridView1.Item(44, 0).Value = "総計"
        DataGridView1.Item(36, 1).Value = "01"
        DataGridView1.Item(37, 1).Value = "02"
        DataGridView1.Item(38, 1).Value = "03"
        DataGridView1.Item(39, 1).Value = "04"
        DataGridView1.Item(40, 1).Value = "05"
        DataGridView1.Item(41, 1).Value = "06"
        DataGridView1.Item(42, 1).Value = "07"
        DataGridView1.Item(43, 1).Value = "08"
        DataGridView1.Item(44, 1).Value = "09"
        Dim strYMD10 As String
        Dim intDOW As Integer
        Dim strDD As String

        ' Day i - 4 runs from 1 to 31. DateSerial rolls days past the month's end into the next
        ' month, so comparing the month back against intDD leaves those columns blank. Example: in
        ' a 30-day month, column 35 asks for day 31, gets the 1st of the next month and is
        ' skipped.
        For i = 5 To 35
            '年月日
            strYMD10 = Format(DateSerial(intMM, intDD, i - 4), "yyyy/MM/dd")
            If Val(Mid(strYMD10, 6, 2)) = intDD Then
                ' Weekday with vbSunday returns 1 for Sunday through 7 for Saturday; only Sunday
                ' columns get a coloured background.
                intDOW = Weekday(strYMD10, vbSunday)            '曜日
                strDD = "日"
                Select Case intDOW
                    Case 1
                        strDD = "日"
                        DataGridView1.Columns(i).DefaultCellStyle.BackColor = Color.MistyRose
                    Case 2
                        strDD = "月"
                    Case 3
                        strDD = "火"
                    Case 4
                        strDD = "水"
                    Case 5
                        strDD = "木"
                    Case 6
                        strDD = "金"
                    Case 7
                        strDD = "土"
                End Select
                ' Row 1 receives the date without slashes, the yyyyMMdd key that Button6_Click
                ' matches. Row 0 shows the day number above the weekday on two lines, which the
                ' wrap mode set earlier allows.
                DataGridView1.Item(i, 1).Value = Replace(strYMD10, "/", "") '予備
                strYMD10 = GetRightString(strYMD10, 2)                      '日
                DataGridView1.Item(i, 0).Value = strYMD10 & vbCrLf & strDD  '日行
            End If
        Next
        '本組み
        Dim intRow As Integer
        ' Staff rows start at row 2, directly under the hidden key row.
        intRow = 2
        For i = 1 To 600
            ' Only filled gstrGishi slots whose ward field equals the combo text are placed, in
            ' array order. The intRow <= 100 test admits at most 50 staff (start rows 2, 4, ...,
            ' 100), each taking a 予 row and a 実 row, so the list ends by row 101.
            If intRow <= 100 And Len(gstrGishi(1, i)) >= 1 And gstrGishi(4, i) = strWork Then
                '
                DataGridView1.Item(0, intRow).Value = "NS" & gstrGishi(4, i)    '1
                DataGridView1.Item(1, intRow).Value = gstrGishi(3, i)           '1
                DataGridView1.Item(2, intRow).Value = gstrGishi(2, i)           '1
                DataGridView1.Item(3, intRow).Value = gstrGishi(1, i)           '1
                DataGridView1.Item(4, intRow).Value = "予"                     '1
                intRow = intRow + 1                                            '1
                ' The 実 row repeats ward, category and code so Button6_Click can match it by code
                ' and marker, but leaves the name blank.
                DataGridView1.Item(0, intRow).Value = "NS" & gstrGishi(4, i)
                DataGridView1.Item(1, intRow).Value = gstrGishi(3, i)
                DataGridView1.Item(2, intRow).Value = ""
                DataGridView1.Item(3, intRow).Value = gstrGishi(1, i)
                DataGridView1.Item(4, intRow).Value = "実"
                intRow = intRow + 1
            End If
        Next
        '*** "01"～“09”印 ***
        DataGridView1.Item(0, intRow).Value = "01"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "深夜　　●"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "02"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "準夜　　▲"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "03"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "日勤　　－"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "04"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "  正看護師"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "05"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "  準看護師"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "06"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "  看護助手"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "07"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "  その他"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "08"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "公休　　×"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "09"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "有休　　A"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "10"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "出張　　D"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "11"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "病欠　　C"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "12"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "結婚　　F"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "13"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "研修　　S"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "14"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "夏休　　J"
        DataGridView1.Item(3, intRow).Value = ""
        '
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "15"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "その他"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "16"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "変更"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Item(0, intRow).Value = "17"
        DataGridView1.Item(1, intRow).Value = ""
        DataGridView1.Item(2, intRow).Value = "総計"
        DataGridView1.Item(3, intRow).Value = ""
        intRow = intRow + 1
        DataGridView1.Rows(1).Height = 0
        '*****
        If intRow <= 119 Then
            ' Rows below the legend are hidden; with 50 staff the legend ends at row 118 and only
            ' row 119 is hidden.
            For i = intRow To 119
                DataGridView1.Rows(i).Height = 0
            Next
        End If
    End Sub
    '******************************************************
    Public Sub OnReadGishi()                                  '技師マスタの読込み
        ' Fills the shared gstrGishi array from M_Operator: index 1 holds the code, 2 the name, 3
        ' CtgName and 4 Operator_02, the ward that OnIniGrid01 compares with the combo text.
        Dim intI As Integer
        Dim intFR As Integer

        ' All 600 slots are blanked first, so slots the read below does not fill stay empty and
        ' are passed over by OnIniGrid01's length test.
        For intI = 1 To 600
            gstrGishi(1, intI) = ""
            gstrGishi(2, intI) = ""
            gstrGishi(3, intI) = ""
            gstrGishi(4, intI) = ""
        Next intI
        '***** Dim
        Dim strDataCtg As String
        Dim strTBL As String
        '
        Dim strData() As String
        Dim strHtuki() As String
        Dim strBuf As String
        '
        intFR = 1
        Using dbc As New OleDb.OleDbConnection
            Using cmd As New OleDb.OleDbCommand
                Using da As New OleDb.OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow              'データロウ
                    Dim dtC As DataTable
                    '
                    strTBL = "M_Operator"
                    strDataCtg = gstrDBCtg
                    Select Case strDataCtg
                        Case "00"
                            dbc.ConnectionString = gstrKintaiTRANS
                        Case "02"
                            dbc.ConnectionString = gstrKintaiTRANS
                    End Select
                    cmd.Connection = dbc
                    ' The ORDER BY fixes the slot order, and with it the order of staff rows in
                    ' the grid: by category, then ward, then display order.
                    cmd.CommandText = "SELECT * from " & strTBL & _
                                        " ORDER BY CtgName, Operator_02, DispOrder"

                    da.SelectCommand = cmd
                    da.Fill(ds, strTBL)
                    dtC = ds.Tables("M_Operator")

                    Dim intX As Integer
                    '******
                    For intX = 0 To dtC.Rows.Count - 1
                        dr = dtC.Rows(intX)
                        ' Val turns an empty or non-numeric DispOrder into 0, so such rows are
                        ' kept; only values of 99 and above are left out, and rows beyond slot 600
                        ' are dropped.
                        If intFR <= 600 And (Val("" & dr("DispOrder").ToString) < 99) Then
                            gstrGishi(1, intFR) = dr("Operator_Code").ToString
                            gstrGishi(2, intFR) = dr("Operator_NameK").ToString
                            gstrGishi(3, intFR) = dr("CtgName").ToString
                            gstrGishi(4, intFR) = dr("Operator_02").ToString            '病棟
                        End If
                        ' intFR advances for every row, including skipped ones, so a skipped row
                        ' leaves a blank slot rather than shifting later rows up.
                        intFR = intFR + 1
                    Next
                End Using
            End Using
        End Using
    End Sub

    '******************************************************
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
    End Sub


#End Region

End Class
