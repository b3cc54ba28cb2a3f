' Maintains the M_Operator staff table through a Windows form. Form2_Load builds the list columns
' and the job-type and ward drop-downs, with ward codes read from M_WARD over gstrKintaiMASTER.
' Button1 lists the staff of the ward chosen in ComboBox2, ordered by DispOrder, and clicking a
' row copies its five values back into the input fields. Button2 saves those fields by inserting
' or updating the row keyed by the code in TextBox1, Button4 deletes that row, and Button3 clears
' the inputs. Staff reads and writes go through gstrKintaiTRANS, picked by gstrDBCtg, and
' InisetLV1, Button1_Click and ListView1_Click all rely on the same ListView column order.
Imports System.Data.OleDb

Public Class Form2

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim RCount As Integer
        Dim strRCount, strSQL As String
        Dim PCode As String
        Dim pItem(20) As String

        PCode = Me.TextBox1.Text & ""       '職員コード
        ' An empty staff code ends the save before any connection is made, so no row is written
        ' with a blank key.
        If Len(PCode) = 0 Then Exit Sub
        pItem(1) = Me.TextBox2.Text & ""    '職員名
        pItem(2) = ComboBox1.Text & ""      '職種
        pItem(3) = ComboBox2.Text & ""      '病棟
        pItem(4) = Me.TextBox3.Text & ""    '表示順

        Dim Odb As OleDbConnection = New OleDbConnection()      'OleDbConnection接続オブジェクト
        Dim cmd As OleDbCommand = New OleDbCommand()            'OleDbCommand
        Dim myDataReader As OleDbDataReader

        Dim strtbl As String
        Try
            '***********************************************************
            '***看護師マスター：M_Operator
            '***********************************************************
            strtbl = "M_Operator"
            ' Only the values "00" and "02" assign a connection string here, and both choose
            ' gstrKintaiTRANS.
            Select Case gstrDBCtg
                Case "00"
                    '看護師マスター
                    Odb.ConnectionString = gstrKintaiTRANS
                Case "02"
                    Odb.ConnectionString = gstrKintaiTRANS
            End Select

            cmd.Connection = Odb
            ' OleDb binds ? markers by position, not by parameter name, so the names given to
            ' AddWithValue here and below are labels only and the order of the Add calls must
            ' match the order of the markers.
            cmd.CommandText = "SELECT * from " & strtbl & " WHERE Operator_Code = ?"
            cmd.Parameters.AddWithValue("@Operator_Code", PCode)
            Odb.Open()
            myDataReader = cmd.ExecuteReader()
            ' strRCount records whether the code already exists: "00" leads to INSERT, "01" to
            ' UPDATE. For example, a code with no row in M_Operator gives HasRows False and so an
            ' INSERT.
            strRCount = "00"
            If Not myDataReader.HasRows Then
                strRCount = "00"            'INSERT
            Else
                strRCount = "01"            'UPDATE
            End If
            ' The reader must be closed before the same command and connection can run the INSERT
            ' or UPDATE.
            myDataReader.Close()

            If strRCount = "00" Then    'INSERT
                cmd.CommandText = "INSERT INTO " & strtbl & " (Operator_Code,Operator_NameK,CtgName,Operator_02,DispOrder) VALUES ( ?,?,?,?,?)"
                ' Clear drops the parameter left from the SELECT; without it the INSERT would
                ' receive six values for its five markers.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Operator_Code", PCode)
                cmd.Parameters.AddWithValue("@Operator_NameK", pItem(1))
                cmd.Parameters.AddWithValue("@CtgName", pItem(2))
                cmd.Parameters.AddWithValue("@Operator_02", pItem(3))
                cmd.Parameters.AddWithValue("@DispOrder", pItem(4))
                cmd.ExecuteNonQuery()
            Else                        'UPDATE
                ' The statement has six markers: PCode fills both the first SET value and the
                ' WHERE key, so the row is found by its code and the code is rewritten with the
                ' same value.
                cmd.CommandText = "UPDATE " & strtbl & " SET Operator_Code = ?,Operator_NameK = ?,CtgName = ?,Operator_02 = ?,DispOrder = ? " & " WHERE Operator_Code = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Operator_Code", PCode)
                cmd.Parameters.AddWithValue("@Operator_NameK", pItem(1))
                cmd.Parameters.AddWithValue("@CtgName", pItem(2))
                cmd.Parameters.AddWithValue("@Operator_02", pItem(3))
                cmd.Parameters.AddWithValue("@DispOrder", pItem(4))
                cmd.Parameters.AddWithValue("@Key_Code", PCode)
                cmd.ExecuteNonQuery()
            End If

        Catch ex As System.Exception
            ' On any error the message is shown and the sub leaves; Finally still closes the
            ' connection, and the colour change below is skipped, so GreenYellow appears only
            ' after a successful save.
            MessageBox.Show("SQLアクセスエラー")
            Exit Sub
        Finally
            Odb.Close()
        End Try
        Me.Button2.BackColor = Drawing.Color.GreenYellow        '登録ボタンの色を変える

    End Sub

    ''' <summary>
    ''' Appends the five columns that Button1_Click fills and ListView1_Click reads by index 0 to 4;
    ''' each call adds five more columns, so it runs once, from Form2_Load.
    ''' </summary>
    Public Sub InisetLV1()
        With ListView1
            '***************************************************************
            '   ListView1を設定する
            '***************************************************************
            .FullRowSelect = True                       '行全体を選択
            .GridLines = True                           'グリッド線を表示する
            .View = System.Windows.Forms.View.Details   '表示形式を「詳細」にする
            .Columns.Add("職員ｺｰﾄﾞ", 100, HorizontalAlignment.Left)
            .Columns.Add("職員名", 100, HorizontalAlignment.Left)
            .Columns.Add("職種", 100, HorizontalAlignment.Left)
            .Columns.Add("病棟", 100, HorizontalAlignment.Left)
            .Columns.Add("表示順", 100, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rec As Integer
        Dim RCount As Integer
        Dim pItem(10) As String
        Dim BYCode As String

        ' The list is cleared first so that rec, counted from zero, equals the index of each newly
        ' added item.
        ListView1.Items.Clear()
        BYCode = Me.ComboBox2.Text & ""       '病棟コード
        rec = 0

        Using Odb As OleDbConnection = New OleDbConnection()      'OleDbConnection接続オブジェクト
            Using cmd As OleDbCommand = New OleDbCommand()            'OleDbCommand
                Using sql_dataadapter_DBAM As New OleDbDataAdapter    'OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim drow As DataRow                             'テーブルの１行
                    Dim dTable As DataTable

                    Dim tbl As String
                    '***********************************************************
                    '***看護師マスター：M_Operator
                    '***********************************************************
                    tbl = "M_Operator"
                    Select Case gstrDBCtg
                        Case "00"
                            '看護師マスター
                            Odb.ConnectionString = gstrKintaiTRANS
                        Case "02"
                            Odb.ConnectionString = gstrKintaiTRANS
                    End Select
                    cmd.Connection = Odb
                    ' Only staff whose Operator_02 equals the ward code picked in ComboBox2 are
                    ' listed, sorted by DispOrder; an empty selection binds an empty string.
                    cmd.CommandText = "SELECT * from " & tbl & " WHERE Operator_02 = ? ORDER BY DispOrder"
                    cmd.Parameters.AddWithValue("@Operator_02", BYCode)
                    sql_dataadapter_DBAM.SelectCommand = cmd
                    '全件読み込み
                    sql_dataadapter_DBAM.Fill(ds, tbl)

                    dTable = ds.Tables("M_Operator")

                    For RCount = 0 To dTable.Rows.Count - 1
                        '1件ずつ取り出す
                        drow = dTable.Rows(RCount)
                        pItem(1) = drow("Operator_Code").ToString()       '職員コード
                        pItem(2) = drow("Operator_NameK").ToString()      '職員名
                        pItem(3) = drow("CtgName").ToString()             '職種
                        pItem(4) = drow("Operator_02").ToString()         '病棟
                        pItem(5) = drow("DispOrder").ToString()           '表示順

                        'リストビューに表示
                        With ListView1
                            ' This Add overload takes rec as the image index, and rec then
                            ' addresses the item just added; for the third row rec is 2, so
                            ' Items(2) receives the four sub-items.
                            .Items.Add(pItem(1), rec)
                            .Items(rec).SubItems.Add(pItem(2))
                            .Items(rec).SubItems.Add(pItem(3))
                            .Items(rec).SubItems.Add(pItem(4))
                            .Items(rec).SubItems.Add(pItem(5))
                        End With

                        rec = rec + 1
                    Next RCount
                End Using
            End Using
        End Using
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The list columns are set up before the job-type choices and ward codes are loaded; ComboBox1
    ''' starts on its first entry.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '入力項目設定
        InisetLV1()                                 'リストビューの初期設定を行う

        With ComboBox1                              '職種
            .Items.Add("看")
            .Items.Add("準")
            .Items.Add("助")
            .Items.Add("他")
        End With
        ComboBox1.Text = "看"

        '病棟マスターより、病棟リストの作成
        AddByoutyou()

    End Sub
    '項目クリア
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        ' ComboBox2 keeps its ward code, so Button1 still lists the same ward after the inputs are
        ' cleared.
        Me.ComboBox1.Text = ""
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim RCount As Integer
        Dim pItem(10) As String

        ' An empty list returns at once; otherwise the first selected row is copied into the
        ' inputs in the column order set by InisetLV1.
        RCount = Me.ListView1.Items.Count
        If RCount = 0 Then Exit Sub

        TextBox1.Text = ListView1.SelectedItems(0).SubItems(0).Text & ""         '職員コード
        TextBox2.Text = ListView1.SelectedItems(0).SubItems(1).Text & ""         '職員名
        ComboBox1.Text = ListView1.SelectedItems(0).SubItems(2).Text & ""        '職種
        ComboBox2.Text = ListView1.SelectedItems(0).SubItems(3).Text & ""        '病棟
        TextBox3.Text = ListView1.SelectedItems(0).SubItems(4).Text & ""         '表示順

        ' Gray marks fields loaded from the list. After a successful save Button2_Click sets the
        ' button to green-yellow.
        Me.Button2.BackColor = Drawing.Color.LightGray            '登録ボタンの色を変える
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills ComboBox2 with every Ward_Code from M_WARD in code order, read through
    ''' gstrKintaiMASTER rather than the staff connection; these codes are what Button1_Click
    ''' filters on and Button2_Click stores as Operator_02.
    ''' </summary>
    Public Sub AddByoutyou()
        Dim intCnt As Integer           'カウンタ
        Dim BcmbTxt As String
        Dim pItem(10) As String

        'ComboBox2の全項目を削除
        Call ComboBox2.Items.Clear()

        Using Odb As OleDbConnection = New OleDbConnection()      'OleDbConnection接続オブジェクト
            Using cmd As OleDbCommand = New OleDbCommand()            'OleDbCommand
                Using sql_dataadapter_DBAM As New OleDbDataAdapter    'OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim drow As DataRow                             'テーブルの１行
                    Dim dTable As DataTable

                    '***********************************************************
                    '***病棟マスター：M_WARD
                    '***********************************************************
                    Dim tbl As String
                    tbl = "M_WARD"
                    Select Case gstrDBCtg
                        Case "00"
                            '病棟マスター
                            Odb.ConnectionString = gstrKintaiMASTER
                        Case "02"
                            Odb.ConnectionString = gstrKintaiMASTER
                    End Select
                    cmd.Connection = Odb
                    cmd.CommandText = "SELECT * from " & tbl & " ORDER BY Ward_Code"

                    sql_dataadapter_DBAM.SelectCommand = cmd
                    '全件読み込み
                    sql_dataadapter_DBAM.Fill(ds, tbl)

                    dTable = ds.Tables("M_WARD")

                    For intCnt = 0 To dTable.Rows.Count - 1
                        '1件ずつ取り出す
                        drow = dTable.Rows(intCnt)
                        pItem(1) = drow("Ward_Code").ToString()   '病棟コード
                        pItem(2) = drow("Ward_NameK").ToString()  '病棟名
                        With ComboBox2
                            .Items.Add(pItem(1))   'Combo表示用データ(病棟コードを格納する)
                        End With
                    Next intCnt
                End Using
            End Using
        End Using
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim cmd As OleDbCommand
        Dim Odb As OleDbConnection
        Dim myDataReader As OleDbDataReader

        Dim PCode As String
        Dim pItem(20) As String

        PCode = Me.TextBox1.Text & ""       '職員コード
        ' A blank code ends the delete before any connection is made.
        If Len(PCode) = 0 Then Exit Sub

        Odb = New OleDbConnection()
        cmd = New OleDbCommand()

        Dim strtbl As String
        Try
            '***********************************************************
            '***看護師マスター：M_Operator
            '***********************************************************
            strtbl = "M_Operator"
            Select Case gstrDBCtg
                Case "00"
                    '看護師マスター
                    Odb.ConnectionString = gstrKintaiTRANS
                Case "02"
                    Odb.ConnectionString = gstrKintaiTRANS
            End Select
            cmd.Connection = Odb
            ' Removes every row whose Operator_Code matches TextBox1, with the key bound as a
            ' parameter; no confirmation is asked first.
            cmd.CommandText = "DELETE from " & strtbl & " WHERE Operator_Code = ?"
            cmd.Parameters.AddWithValue("@Operator_Code", PCode)
            Odb.Open()
            myDataReader = cmd.ExecuteReader()
            myDataReader.Close()
        Catch ex As System.Exception
            MessageBox.Show("SQLアクセスエラー")
            Exit Sub
        Finally
            Odb.Close()
        End Try
        ' This message is reached whenever the DELETE raises no error; the number of rows removed
        ' is not checked.
        MsgBox("削除しました。")

    End Sub

End Class
