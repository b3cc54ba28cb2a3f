Imports System.Data.OleDb

''' <summary>
''' Maintains the ward master table M_WARD. The list view shows every ward's code and name, a save
''' button inserts or updates the ward typed into the text boxes, and a delete button removes it.
''' Each database call builds a new OLE DB connection through SetConnection. After a save or delete,
''' AddByoutyou reloads the list from the table, and clicking a row copies its code and name back
''' into the boxes.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With ListView1
            .FullRowSelect = True                       '行全体を選択
            .GridLines = True                           'グリッド線を表示する
            .View = System.Windows.Forms.View.Details   '表示形式を「詳細」にする
            ' Column 0 is the item text (the code) and column 1 its only subitem (the name), which
            ' are the positions AddByoutyou fills and ListView1_Click reads.
            .Columns.Add("病棟ｺｰﾄﾞ", 100, HorizontalAlignment.Left)
            .Columns.Add("病棟名", 200, HorizontalAlignment.Left)
        End With
        '病棟マスターより、病棟リストの作成
        AddByoutyou()
    End Sub

    '***********************************************************
    '***病棟マスター：M_WARD への接続
    '***********************************************************
    Private Sub SetConnection(ByVal Odb As OleDbConnection)
        ' Only categories "00" and "02" get a connection string; for any other value it is left
        ' unset and the calls that use the connection then fail.
        Select Case gstrDBCtg
            Case "00", "02"
                Odb.ConnectionString = gstrKintaiMASTER
        End Select
    End Sub

    Public Sub AddByoutyou()
        Dim intCnt As Integer           'カウンタ

        ListView1.Items.Clear()
        Using Odb As OleDbConnection = New OleDbConnection()
            Using cmd As OleDbCommand = New OleDbCommand()
                Using sql_dataadapter_DBAM As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dTable As DataTable

                    SetConnection(Odb)
                    cmd.Connection = Odb
                    ' Ordering by Ward_Code keeps the list in code order; an empty table leaves
                    ' the list empty.
                    cmd.CommandText = "SELECT * from M_WARD ORDER BY Ward_Code"
                    ' Fill opens and closes the connection on its own, so no Open call is needed
                    ' here.
                    sql_dataadapter_DBAM.SelectCommand = cmd
                    '全件読み込み
                    sql_dataadapter_DBAM.Fill(ds, "M_WARD")
                    dTable = ds.Tables("M_WARD")

                    For intCnt = 0 To dTable.Rows.Count - 1
                        'リストビューに表示（病棟コード，病棟名）
                        With ListView1.Items.Add(dTable.Rows(intCnt)("Ward_Code").ToString())
                            .SubItems.Add(dTable.Rows(intCnt)("Ward_NameK").ToString())
                        End With
                    Next intCnt
                End Using
            End Using
        End Using
    End Sub

    '登録
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim PCode As String
        Dim PName As String
        Dim myDataReader As OleDbDataReader

        ' Appending "" turns a Nothing text into an empty string; an empty code stops the handler
        ' before any database access, while an empty name is saved as is.
        PCode = Me.TextBox1.Text & ""       '病棟コード
        If Len(PCode) = 0 Then Exit Sub
        PName = Me.TextBox2.Text & ""       '病棟名

        Dim Odb As OleDbConnection = New OleDbConnection()
        Dim cmd As OleDbCommand = New OleDbCommand()
        Try
            SetConnection(Odb)
            cmd.Connection = Odb
            cmd.CommandText = "SELECT * from M_WARD WHERE Ward_Code = ?"
            cmd.Parameters.AddWithValue("@Ward_Code", PCode)
            Odb.Open()
            myDataReader = cmd.ExecuteReader()
            ' A matching row means the code exists, so it is updated; otherwise it is inserted.
            ' OLE DB binds "?" placeholders by position, not by name, so parameters are cleared
            ' and re-added in placeholder order, name before code for the UPDATE.
            If Not myDataReader.HasRows Then
                cmd.CommandText = "INSERT INTO M_WARD (Ward_Code,Ward_NameK) VALUES (?,?)"       'INSERT
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Ward_Code", PCode)
                cmd.Parameters.AddWithValue("@Ward_NameK", PName)
            Else
                cmd.CommandText = "UPDATE M_WARD SET Ward_NameK = ? WHERE Ward_Code = ?"         'UPDATE
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Ward_NameK", PName)
                cmd.Parameters.AddWithValue("@Key_Code", PCode)
            End If
            ' The reader must be closed before the same connection can run the INSERT or UPDATE.
            myDataReader.Close()
            cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            MessageBox.Show("SQLアクセスエラー")
            Exit Sub
        Finally
            Odb.Close()
        End Try
        Me.Button2.BackColor = Drawing.Color.GreenYellow        '登録ボタンの色を変える
        AddByoutyou()
    End Sub

    '削除
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim PCode As String

        PCode = Me.TextBox1.Text & ""       '病棟コード
        If Len(PCode) = 0 Then Exit Sub

        Dim Odb As OleDbConnection = New OleDbConnection()
        Dim cmd As OleDbCommand = New OleDbCommand()
        Try
            SetConnection(Odb)
            cmd.Connection = Odb
            cmd.CommandText = "DELETE from M_WARD WHERE Ward_Code = ?"
            cmd.Parameters.AddWithValue("@Ward_Code", PCode)
            Odb.Open()
            ' A code not in the table deletes nothing without error; the list is reloaded even
            ' after a failure.
            cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            MessageBox.Show("SQLアクセスエラー")
        Finally
            Odb.Close()
        End Try
        AddByoutyou()
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' A click can arrive with no item selected, and then the boxes are left as they are.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        TextBox1.Text = ListView1.SelectedItems(0).SubItems(0).Text & ""         '病棟コード
        TextBox2.Text = ListView1.SelectedItems(0).SubItems(1).Text & ""         '病棟名
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

End Class
