' Edits one month of a staff roster held in DataGridView1 and saves one staff row at a time to the
' T_Kintai table. Row 1 holds a header item for each day column (5 to 35), and rows from 2 onward
' hold staff, with the name in column 2. A radio button click copies its caption and colour into
' TextBox2. A grid click then writes that label, plus a trailing red/black flag, into the clicked
' cell when CheckBox1 is checked, and records the row and column in gCurrentRowNo and
' gCurrentColNo. Button8_Click reads gCurrentRowNo, so it saves whichever row was last clicked: it
' joins the row's day cells into one string and inserts or updates the record. SetCelColor
' re-derives each cell's colour from the same trailing flag that the click handler writes.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the name of the staff member in the last clicked row; DataGridView1_Click fills it,
    ''' falling back to the row above when the name cell is blank.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Toggles the height of the staff rows; its caption ("L" or "H") records which height the next
    ''' click will apply.
    ''' </summary>
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' The radio buttons are the palette of time labels. Each Click handler below copies the
    ''' button's Text and ForeColor into TextBox2, so the button's colour decides whether cells get
    ''' flag 1 (red) or 0.
    ''' </summary>
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton38 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Holds the label chosen by a radio button. Its ForeColor being exactly Color.Red is what
    ''' makes DataGridView1_Click write flag "1" at the end of a cell value.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Toggles the width of grid columns 4 to 44; its caption ("W" or "N") records which width the
    ''' next click will apply.
    ''' </summary>
    Friend WithEvents Button11 As System.Windows.Forms.Button

    ''' <summary>
    ''' 反映ボタン押下時動作
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Key of the record, taken from column 3 of the row in gCurrentRowNo. That global is set
        ' only by DataGridView1_Click, so a row must have been clicked before saving or the key
        ' comes from whatever row index it last held.
        Dim strKey As String
        ' Slots used: 1 and 2 are per-column scratch (header and cell), 3 accumulates the
        ' serialized row, 4 is the name, 5 is the category; 0 and 6 to 20 stay unused.
        Dim WrkArray(20) As String
        Dim SQLstr As String
        Dim intCol As Integer
        Dim i As Integer
        Dim StrWork As String
        Dim StrCrtYMD As String
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim rd As OleDbDataReader

        ' Needs at least two rows and two columns, because row 1 is read as the header row below.
        ' VB's Or evaluates both sides, which is harmless here since both are plain property
        ' reads.
        If DataGridView1.RowCount <= 1 Or DataGridView1.ColumnCount <= 1 Then Exit Sub

        '抽出キー設定
        strKey = DataGridView1(3, gCurrentRowNo).Value

        '抽出キー(年月)の設定
        StrWork = Format(DateTimePicker1.Value, "yyyyMMdd")
        ' YMonth key: the yyyyMMdd text of DateTimePicker1 passed to GetLeftString with length 6,
        ' so the picked day within the month does not affect the key.
        Dim ym As String = GetLeftString(StrWork, 6)
        ' Today's date as yyyyMMdd, written to Maint_Ymd on both insert and update.
        StrCrtYMD = Format(Date.Today, "yyyyMMdd")

        '抽出キー（予実ｺｰﾄﾞ）の設定
        Dim yojitu As String = DataGridView1(4, gCurrentRowNo).Value

        '配列初期値設定：開始列（5：E列）～最終列（35: Ai列）
        WrkArray(3) = ""
        ' Row-level fields come from fixed columns: 2 is the name and 0 supplies the category
        ' through GetLeftString with length 2. The & "" turns an empty (Nothing) cell into an
        ' empty string first.
        With DataGridView1
            WrkArray(4) = .Item(2, gCurrentRowNo).Value '氏名
            WrkArray(5) = GetLeftString(.Item(0, gCurrentRowNo).Value & "", 2)   '分類

            ' Serializes day columns 5 to 35 (31 segments) in column order. Each segment is
            ' header, "]]", cell value, "[_[_[". For example, headers A and B with values "9" and
            ' empty give "A]]9[_[_[B]][_[_[". A cell value may itself contain CrLf lines written
            ' by DataGridView1_Click, and these are stored inside the segment unchanged.
            For intCol = 5 To 35
                ' The header is always read from grid row 1, not from the staff row.
                WrkArray(1) = .Item(intCol, 1).Value       '休暇区分
                WrkArray(2) = .Item(intCol, gCurrentRowNo).Value & ""  '時間

                WrkArray(3) = WrkArray(3) & WrkArray(1) & "]]" & WrkArray(2) & "[_[_["

            Next
        End With

        ' The connection is created outside the Try so that the Finally block can close it on
        ' every path, including when Open fails.
        cn = New OleDbConnection
        cmd = New OleDbCommand

        Try

            '接続文字列を設定する
            Dim tablename1 As String = "T_Kintai"
            ' Both listed categories use gstrKintaiTRANS. For any other gstrDBCtg value the
            ' connection string stays unset, Open throws, and the Catch block reports it.
            Select Case gstrDBCtg
                Case "00"
                    cn.ConnectionString = gstrKintaiTRANS
                Case "02"
                    cn.ConnectionString = gstrKintaiTRANS
            End Select


            cmd.Connection = cn
            ' OleDb binds ? placeholders by position, not by name. The AddWithValue names are
            ' labels only, so the three parameters must be added in the order Gishi_Code, YMonth,
            ' Yojitu.
            cmd.CommandText = "SELECT * from " & tablename1 & " WHERE Gishi_Code = ? And YMonth = ? And Yojitu = ?"
            cmd.Parameters.AddWithValue("@Gishi_Code", strKey & "")
            cmd.Parameters.AddWithValue("@YMonth", ym & "")
            cmd.Parameters.AddWithValue("@Yojitu", yojitu & "")
            cn.Open()

            '抽出データの有無チェック（更新／更新追加のチェック用）
            rd = cmd.ExecuteReader
            ' StrWork is reused as a two-state flag: "00" means no record matches the three keys
            ' and an INSERT is done, "01" means a record exists and an UPDATE is done.
            StrWork = "00"
            If (Not rd.HasRows) Then
                '更新対象レコードなしの場合
                StrWork = "00"
            Else
                '更新対象レコードありの場合
                StrWork = "01"
            End If
            ' The reader must be closed before the same command and connection run the write
            ' statement. An open reader would block the second execution on this connection.
            rd.Close()

            ' Clears the three SELECT parameters; otherwise they would be bound positionally ahead
            ' of the new ones.
            cmd.Parameters.Clear()
            If StrWork = "00" Then
                '新規追加処理
                cmd.CommandText = "INSERT INTO " & tablename1 & " (Gishi_Code,Gishi_Name,Gishi_Ctg,YMonth,KintaiData,Maint_Ymd,Yojitu) VALUES (?,?,?,?,?,?,?)"
                cmd.Parameters.AddWithValue("@Gishi_Code", strKey & "")
                cmd.Parameters.AddWithValue("@Gishi_Name", WrkArray(4) & "")
                cmd.Parameters.AddWithValue("@Gishi_Ctg", WrkArray(5) & "")
                cmd.Parameters.AddWithValue("@YMonth", ym & "")
                cmd.Parameters.AddWithValue("@KintaiData", WrkArray(3) & "")
                cmd.Parameters.AddWithValue("@Maint_Ymd", StrCrtYMD & "")
                cmd.Parameters.AddWithValue("@Yojitu", yojitu & "")
                cmd.ExecuteNonQuery()
            Else
                '更新処理
                cmd.CommandText = "UPDATE " & tablename1 & " SET Gishi_Code = ?,Gishi_Name = ?,Gishi_Ctg = ?,YMonth = ?,KintaiData = ?,Maint_Ymd = ?,Yojitu = ? WHERE Gishi_Code = ? And YMonth = ? And Yojitu = ?"
                cmd.Parameters.AddWithValue("@Gishi_Code", strKey & "")
                cmd.Parameters.AddWithValue("@Gishi_Name", WrkArray(4) & "")
                cmd.Parameters.AddWithValue("@Gishi_Ctg", WrkArray(5) & "")
                cmd.Parameters.AddWithValue("@YMonth", ym & "")
                cmd.Parameters.AddWithValue("@KintaiData", WrkArray(3) & "")
                cmd.Parameters.AddWithValue("@Maint_Ymd", StrCrtYMD & "")
                cmd.Parameters.AddWithValue("@Yojitu", yojitu & "")
                cmd.Parameters.AddWithValue("@KeyGishi_Code", strKey & "")
                cmd.Parameters.AddWithValue("@KeyYMonth", ym & "")
                cmd.Parameters.AddWithValue("@KeyYojitu", yojitu & "")
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' On any database error the handler returns before Button8 turns GreenYellow, so the
            ' button stays White and shows the row as unsaved. Finally still closes the
            ' connection.
            MessageBox.Show("SQLアクセスエラー" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            cn.Close()
        End Try
        ' GreenYellow is reached only after a successful insert or update; DataGridView1_Click
        ' sets White again on the next click.
        Button8.BackColor = Color.GreenYellow
    End Sub

    ''' <summary>
    ''' Only the empty-grid guard runs; no cell editing happens on content click, since editing is
    ''' done in DataGridView1_Click.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.RowCount <= 1 Or DataGridView1.ColumnCount <= 1 Then Exit Sub
    End Sub


    ''' <summary>
    ''' Main edit path: records the clicked cell, writes the chosen label into it when allowed,
    ''' refreshes the name box, recomputes totals through SetrowGoukei and SetcolGoukei, and marks
    ''' the data unsaved.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        Dim ColNo As Integer
        Dim i As Integer
        Dim StrWork As String
        Dim RowNo As Integer
        Dim staffwork(10) As String
        Dim intwork As Integer

        If DataGridView1.RowCount <= 1 Or DataGridView1.ColumnCount <= 1 Then Exit Sub


        ColNo = DataGridView1.CurrentCell.ColumnIndex
        RowNo = DataGridView1.CurrentCell.RowIndex
        ' These globals carry the selection to Button8_Click, which saves the row in
        ' gCurrentRowNo.
        gCurrentRowNo = RowNo
        gCurrentColNo = ColNo

        ' Only the day columns 5 to 35 of staff rows (index 2 and up) are editable. Clicks on
        ' header rows or fixed columns only refresh the name, totals and save colour.
        If gCurrentColNo >= 5 And gCurrentColNo <= 35 And gCurrentRowNo >= 2 Then

            '選択内容を編集（エリアへのセット）
            staffwork(1) = TextBox2.Text & ""           '時間
            ' The column header from row 1. Together with the TextBox2 label it must be non-empty,
            ' or the cell is cleared instead of filled.
            staffwork(2) = DataGridView1(gCurrentColNo, 1).Value '項目
            staffwork(4) = TextBox3.Text & ""           '休暇

            '入力値または項目が２バイト未満の場合は編集なし
            If Len(staffwork(1)) >= 1 And Len(staffwork(2)) >= 1 Then
                'DataGridView1に設定する時間マスタを編集
                '   (3)：時間マスタ編集
                '       時間に括弧あり→ 括弧内表記
                '                括弧なし→ 表記をそのままセット
                intwork = InStr(staffwork(1), "(")
                ' A label with "(" is cut to the text after its first "(", with every ")" removed;
                ' for example "Day(9)" becomes "9". A label without "(" is kept whole.
                If intwork >= 1 Then
                    staffwork(1) = Mid(staffwork(1), intwork + 1)
                    staffwork(1) = Replace(staffwork(1), ")", "")
                End If
                ' Cell value layout: label, two empty lines, the TextBox3 text, then a final flag
                ' line. For example, label "9" with TextBox3 empty and a red TextBox2 gives "9",
                ' "", "", "", "1" joined by CrLf. The flag is "1" only when TextBox2.ForeColor
                ' equals Color.Red.
                If TextBox2.ForeColor = Color.Red Then
                    staffwork(1) = staffwork(1) & vbCrLf & vbCrLf & vbCrLf & staffwork(4) & vbCrLf & "1"
                Else
                    staffwork(1) = staffwork(1) & vbCrLf & vbCrLf & vbCrLf & staffwork(4) & vbCrLf & "0"
                End If

                '確定チェックボックスがチェックされている場合のみセット
                If CheckBox1.Checked = True Then
                    ' With CheckBox1 unchecked the click only selects the cell: the value and
                    ' colour are left as they were.
                    DataGridView1(gCurrentColNo, gCurrentRowNo).Value = staffwork(1)
                    ' The last character of the value is the flag, the same rule SetCelColor
                    ' applies when it recolours the whole grid.
                    If GetRightString(staffwork(1), 1) = "1" Then
                        DataGridView1(gCurrentColNo, gCurrentRowNo).Style.ForeColor = Color.Red
                    Else
                        DataGridView1(gCurrentColNo, gCurrentRowNo).Style.ForeColor = Color.Black
                    End If
                End If
            Else
                '入力値なしの場合の処理
                '確定チェックボックスがチェックされている場合のみセット
                If CheckBox1.Checked = True Then
                    ' An empty label or header clears the cell (when CheckBox1 is checked) but
                    ' leaves its ForeColor as it was.
                    DataGridView1(gCurrentColNo, gCurrentRowNo).Value = ""
                End If
            End If
        End If

        '名前欄のセット
        staffwork(3) = DataGridView1(2, gCurrentRowNo).Value
        ' When the name cell is blank, the name is taken from the row directly above, but only
        ' from row 3 onward so that header row 1 is never used. Only one row up is checked.
        If Len(staffwork(3)) = 0 And gCurrentRowNo >= 3 Then
            staffwork(3) = DataGridView1(2, gCurrentRowNo - 1).Value
        End If
        TextBox1.Text = staffwork(3)

        'DataGridView1内の行の集計処理
        SetrowGoukei()

        'DataGridView1内の列の集計処理
        SetcolGoukei()

        ' Any click marks the row as unsaved (white). Button8_Click sets GreenYellow once the
        ' save succeeds.
        Button8.BackColor = Color.White


    End Sub

    ''' <summary>
    ''' Switches all staff rows between height 18 and 36. Rows of height 5 or less are left alone,
    ''' so rows collapsed to that size stay collapsed.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim i As Integer

        If DataGridView1.RowCount <= 1 Or DataGridView1.ColumnCount <= 1 Then Exit Sub


        With DataGridView1
            If Button9.Text = "L" Then
                ' Starts at row 2 so that the two header rows keep their height.
                For i = 2 To .Rows.Count - 1
                    If .Rows(i).Height > 5 Then .Rows(i).Height = 18
                Next
                Button9.Text = "H"
            Else
                For i = 2 To .Rows.Count - 1
                    If .Rows(i).Height > 5 Then .Rows(i).Height = 36
                Next
                Button9.Text = "L"
            End If
        End With
    End Sub

    ''' <summary>
    ''' The Checked test skips clicks that leave the button unchecked. TextBox2 takes the caption
    ''' and colour, and TextBox3 is cleared, so the fourth line of the next cell written is empty.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If RadioButton1.Checked = True Then
            TextBox2.Text = RadioButton1.Text & ""
            TextBox2.ForeColor = RadioButton1.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If RadioButton2.Checked = True Then
            TextBox2.Text = RadioButton2.Text & ""
            TextBox2.ForeColor = RadioButton2.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        If RadioButton3.Checked = True Then
            TextBox2.Text = RadioButton3.Text & ""
            TextBox2.ForeColor = RadioButton3.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as RadioButton1_Click. Each button's own ForeColor decides the red/black flag
    ''' of the cells later written with its caption.
    ''' </summary>
    Private Sub RadioButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton30.Click
        If RadioButton30.Checked = True Then
            TextBox2.Text = RadioButton30.Text & ""
            TextBox2.ForeColor = RadioButton30.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton31.Click
        If RadioButton31.Checked = True Then
            TextBox2.Text = RadioButton31.Text & ""
            TextBox2.ForeColor = RadioButton31.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton32.Click
        If RadioButton32.Checked = True Then
            TextBox2.Text = RadioButton32.Text & ""
            TextBox2.ForeColor = RadioButton32.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton33.Click
        If RadioButton33.Checked = True Then
            TextBox2.Text = RadioButton33.Text & ""
            TextBox2.ForeColor = RadioButton33.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton34.Click
        If RadioButton34.Checked = True Then
            TextBox2.Text = RadioButton34.Text & ""
            TextBox2.ForeColor = RadioButton34.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton35.Click
        If RadioButton35.Checked = True Then
            TextBox2.Text = RadioButton35.Text & ""
            TextBox2.ForeColor = RadioButton35.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton36.Click
        If RadioButton36.Checked = True Then
            TextBox2.Text = RadioButton36.Text & ""
            TextBox2.ForeColor = RadioButton36.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton37.Click
        If RadioButton37.Checked = True Then
            TextBox2.Text = RadioButton37.Text & ""
            TextBox2.ForeColor = RadioButton37.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton38.Click
        If RadioButton38.Checked = True Then
            TextBox2.Text = RadioButton38.Text & ""
            TextBox2.ForeColor = RadioButton38.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same copy of caption and colour into TextBox2 with TextBox3 cleared. Any button must keep
    ''' this order of steps for the click-to-cell path to see a consistent label and colour.
    ''' </summary>
    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        If RadioButton4.Checked = True Then
            TextBox2.Text = RadioButton4.Text & ""
            TextBox2.ForeColor = RadioButton4.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        If RadioButton5.Checked = True Then
            TextBox2.Text = RadioButton5.Text & ""
            TextBox2.ForeColor = RadioButton5.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        If RadioButton6.Checked = True Then
            TextBox2.Text = RadioButton6.Text & ""
            TextBox2.ForeColor = RadioButton6.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.Click
        If RadioButton7.Checked = True Then
            TextBox2.Text = RadioButton7.Text & ""
            TextBox2.ForeColor = RadioButton7.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.Click
        If RadioButton8.Checked = True Then
            TextBox2.Text = RadioButton8.Text & ""
            TextBox2.ForeColor = RadioButton8.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.Click
        If RadioButton9.Checked = True Then
            TextBox2.Text = RadioButton9.Text & ""
            TextBox2.ForeColor = RadioButton9.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The blank line between the two assignments has no effect; the handler behaves like the
    ''' others.
    ''' </summary>
    Private Sub RadioButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.Click
        If RadioButton10.Checked = True Then
            TextBox2.Text = RadioButton10.Text & ""

            TextBox2.ForeColor = RadioButton10.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.Click
        If RadioButton11.Checked = True Then
            TextBox2.Text = RadioButton11.Text & ""

            TextBox2.ForeColor = RadioButton11.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.Click
        If RadioButton12.Checked = True Then
            TextBox2.Text = RadioButton12.Text & ""

            TextBox2.ForeColor = RadioButton12.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.Click
        If RadioButton13.Checked = True Then
            TextBox2.Text = RadioButton13.Text & ""

            TextBox2.ForeColor = RadioButton13.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.Click
        If RadioButton14.Checked = True Then
            TextBox2.Text = RadioButton14.Text & ""

            TextBox2.ForeColor = RadioButton14.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.Click
        If RadioButton15.Checked = True Then
            TextBox2.Text = RadioButton15.Text & ""

            TextBox2.ForeColor = RadioButton15.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.Click
        If RadioButton16.Checked = True Then
            TextBox2.Text = RadioButton16.Text & ""

            TextBox2.ForeColor = RadioButton16.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern; for a cell to show red, the button's ForeColor must be exactly Color.Red,
    ''' since DataGridView1_Click compares for equality.
    ''' </summary>
    Private Sub RadioButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.Click
        If RadioButton17.Checked = True Then
            TextBox2.Text = RadioButton17.Text & ""
            TextBox2.ForeColor = RadioButton17.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton18.Click
        If RadioButton18.Checked = True Then
            TextBox2.Text = RadioButton18.Text & ""
            TextBox2.ForeColor = RadioButton18.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton19.Click
        If RadioButton19.Checked = True Then
            TextBox2.Text = RadioButton19.Text & ""
            TextBox2.ForeColor = RadioButton19.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton20.Click
        If RadioButton20.Checked = True Then
            TextBox2.Text = RadioButton20.Text & ""
            TextBox2.ForeColor = RadioButton20.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton21.Click
        If RadioButton21.Checked = True Then
            TextBox2.Text = RadioButton21.Text & ""
            TextBox2.ForeColor = RadioButton21.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton22.Click
        If RadioButton22.Checked = True Then
            TextBox2.Text = RadioButton22.Text & ""
            TextBox2.ForeColor = RadioButton22.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton23.Click
        If RadioButton23.Checked = True Then
            TextBox2.Text = RadioButton23.Text & ""
            TextBox2.ForeColor = RadioButton23.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton24.Click
        If RadioButton24.Checked = True Then
            TextBox2.Text = RadioButton24.Text & ""
            TextBox2.ForeColor = RadioButton24.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton25.Click
        If RadioButton25.Checked = True Then
            TextBox2.Text = RadioButton25.Text & ""
            TextBox2.ForeColor = RadioButton25.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other radio handlers.
    ''' </summary>
    Private Sub RadioButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton26.Click
        If RadioButton26.Checked = True Then
            TextBox2.Text = RadioButton26.Text & ""
            TextBox2.ForeColor = RadioButton26.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton27.Click
        If RadioButton27.Checked = True Then
            TextBox2.Text = RadioButton27.Text & ""
            TextBox2.ForeColor = RadioButton27.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton28.Click
        If RadioButton28.Checked = True Then
            TextBox2.Text = RadioButton28.Text & ""
            TextBox2.ForeColor = RadioButton28.ForeColor
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub RadioButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton29.Click
        If RadioButton29.Checked = True Then
            TextBox2.Text = RadioButton29.Text & ""
            TextBox2.ForeColor = RadioButton29.ForeColor
            TextBox3.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Closes the form without saving. Any row not yet saved with Button8 is not written.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Close()

    End Sub


    ''' <summary>
    ''' Switches columns 4 to 44 between width 42 and 25, so the grid must have at least 45 columns
    ''' for the loop to stay in range.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim i As Integer

        If DataGridView1.RowCount <= 1 Or DataGridView1.ColumnCount <= 1 Then Exit Sub

        With DataGridView1
            ' The caption names the mode the next click will apply. It flips after the widths are
            ' set, so after "W" is applied it reads "N".
            If Button11.Text = "W" Then
                For i = 4 To 44
                    .Columns(i).Width = 42
                Next i
                Button11.Text = "N"

            Else
                For i = 4 To 44
                    .Columns(i).Width = 25
                Next i
                Button11.Text = "W"

            End If
        End With
    End Sub

    ''' <summary>
    ''' Empty handler; RadioButton1's behaviour comes only from its Click handler.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
    End Sub

    ''' <summary>
    ''' Keeps the grid filling the form, with fixed margins of 25 pixels in width and 185 in height
    ''' for the surrounding controls.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        DataGridView1.Width = Me.Width - 25
        DataGridView1.Height = Me.Height - 185
    End Sub

    ''' <summary>
    ''' Recolours every non-empty day cell of the staff rows from the flag character at the end of
    ''' its value. It is public so that callers can apply it after filling the grid, since loading
    ''' does not colour cells on its own.
    ''' </summary>
    Public Sub SetCelColor()
        Dim work(10) As String
        Dim strWork As String

        Dim intMax As Integer
        Dim intcolMax As Integer
        Dim i As Integer
        Dim j As Integer

        intMax = DataGridView1.RowCount
        intcolMax = DataGridView1.ColumnCount
        ' Same minimum of two rows and two columns as the other handlers; smaller grids are left
        ' untouched.
        If intMax <= 1 Or intcolMax <= 1 Then Exit Sub


        For i = 2 To intMax - 1
            ' The loop runs to the last column, but only columns 5 to 35 are changed, so extra
            ' total columns keep their colour.
            For j = 5 To intcolMax - 1

                If j >= 5 And j <= 35 Then
                    work(1) = DataGridView1(j, i).Value & ""
                    ' Empty cells keep whatever colour they already had, matching the clearing
                    ' path in DataGridView1_Click.
                    If Len(work(1)) >= 1 Then
                        ' Last character "1" gives red, and any other last character gives black.
                        ' For example, a value ending "\r\n0" turns black.
                        If GetRightString(work(1), 1) = "1" Then
                            DataGridView1(j, i).Style.ForeColor = Color.Red
                        Else
                            DataGridView1(j, i).Style.ForeColor = Color.Black
                        End If
                    End If
                End If
            Next j

        Next i
    End Sub

End Class
