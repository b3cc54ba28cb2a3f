Imports System.IO
Imports System.Reflection
Imports LanreRia

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'テスト共通：スタンドインのデータベース、FrmMain の起動、クリック、モーダル画面への応答
Public Module Fixture

    ''' <summary>
    ''' ParamRoot.dat is written into this shared program folder, which is why tests in this
    ''' assembly must not run in parallel.
    ''' </summary>
    Public ReadOnly AppDir As String = LanreRia.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' Four levels up from the build output to the source folder, where the schema scripts are read
    ''' from.
    ''' </summary>
    Public ReadOnly SrcDir As String = Path.GetFullPath(Path.Combine(AppDir, "../../../../src"))

    '空のデータベースを一時フォルダに作り、ParamRoot.dat（ライセンス行なし）をそこへ向ける
    Public Function NewDatabase() As String
        ' The trailing "/" lets callers append file names directly, as in dir &
        ' "KintaiMASTER.mdb".
        Dim dir As String = Path.Combine(Path.GetTempPath(), "lanreria-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(dir)
        ' Both .mdb files are created as SQLite databases by running the schema scripts through
        ' Mono.Data.Sqlite.
        Sql(dir & "KintaiMASTER.mdb", File.ReadAllText(Path.Combine(SrcDir, "KintaiMASTER.sql")))
        Sql(dir & "KintaiTRANS.mdb", File.ReadAllText(Path.Combine(SrcDir, "KintaiTRANS.sql")))
        ' Overwrites the whole file with a single line naming the new folder twice. No licence
        ' line is written, so the program starts in evaluation mode. Every test must call this (or
        ' SampleDatabase) before ShowMain so it does not read the previous test's folders.
        File.WriteAllText(Path.Combine(AppDir, "ParamRoot.dat"), dir & "," & dir & vbCrLf)
        Return dir
    End Function

    Public Sub Sql(ByVal db As String, ByVal text As String)
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & db)
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(text, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    '一列目の値を "|" で結んで返す
    Public Function Query(ByVal db As String, ByVal text As String) As String
        Dim values As New List(Of String)
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & db)
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(text, cn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        ' Only the first column is read. Tests that need several columns join them
                        ' with || in the SQL, and an empty result comes back as "".
                        values.Add(rd(0).ToString())
                    End While
                End Using
            End Using
        End Using
        Return String.Join("|", values)
    End Function

    '二つの病棟と三人の看護師（W1：山田 看・佐藤 準，W2：鈴木 助）
    Public Function SampleDatabase() As String
        Dim dir As String = NewDatabase()
        Sql(dir & "KintaiMASTER.mdb", "INSERT INTO M_WARD VALUES('W1','東病棟'),('W2','西病棟')")
        ' Columns are code, name, category, ward and display order, the same order the Form2 test
        ' reads back.
        Sql(dir & "KintaiTRANS.mdb", "INSERT INTO M_Operator VALUES('N001','山田花子','看','W1',1),('N002','佐藤太郎','準','W1',2),('N003','鈴木一郎','助','W2',1)")
        Return dir
    End Function

    '2026年5月の W1 の勤務表に、山田の 予 5日 A・6日 -、実 6日 X を入れる（moreNurses 人の「他」が先に並ぶ）
    Public Function RosterWithCodes(Optional ByVal moreNurses As Integer = 0) As FrmMain
        Dim dir = SampleDatabase()
        For i = 1 To moreNurses
            ' Extra nurses get category 他 and display orders 1..n in W1; the roster is expected to
            ' list them before 山田.
            Sql(dir & "KintaiTRANS.mdb", "INSERT INTO M_Operator VALUES('M" & i & "','看護師" & i & "','他','W1'," & i & ")")
        Next
        Dim f = Search(ShowMain(), #5/1/2026#, "W1")
        ' Each nurse takes two grid rows (plan, then actual). With no extra nurses 山田's plan row
        ' is 4; with 8 extra it is 4 + 16 = 20.
        Dim row = 4 + 2 * moreNurses
        ' Day d is column d + 4, so column 9 is day 5 and column 10 is day 6. The third entry goes
        ' on row + 1, the actual row.
        Enter(f, f.RadioButton11, 9, row)
        Enter(f, f.RadioButton1, 10, row)
        Enter(f, f.RadioButton6, 10, row + 1)
        f.TabControl1.SelectedTab = f.TabPage5
        Return f
    End Function

    'プログラムと同じく FrmMain を作って表示する（Load が走る）
    Public Function ShowMain() As FrmMain
        Dim f As New FrmMain
        f.Show()
        ' Show raises Load; DoEvents drains pending messages so the form is fully set up before
        ' tests touch it.
        Application.DoEvents()
        Return f
    End Function

    '年月と病棟を選んで 勤怠検索
    Public Function Search(ByVal f As FrmMain, ByVal ymd As Date, ByVal ward As String) As FrmMain
        f.DateTimePicker1.Value = ymd
        ' Setting Text instead of SelectedItem lets a ward that is not listed, or "", reach the
        ' search as typed.
        f.ComboBox1.Text = ward
        Click(f.Button6)
        Return f
    End Function

    'Handles で結ばれた Click をユーザーのクリックと同じく起こす
    Public Sub Click(ByVal c As Control)
        ' OnClick is protected, so it is called through reflection. This raises the Click event
        ' for any control, including the grid and ListView, which have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    'コードを選んで（RadioButton）Grid のセルをクリックする
    Public Sub Enter(ByVal f As FrmMain, ByVal code As RadioButton, ByVal col As Integer, ByVal row As Integer)
        ' Nothing leaves the current code choice untouched and only clicks the cell.
        If code IsNot Nothing Then
            code.Checked = True
            Click(code)
        End If
        ' The current cell is set before the click so the grid's Click handler acts on it.
        f.DataGridView1.CurrentCell = f.DataGridView1(col, row)
        Click(f.DataGridView1)
    End Sub

    'run の間に出たモーダル画面の文を集める。answer が True を返さない画面は閉じる
    Public Function Dialogs(ByVal run As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the message loop
        ' of a modal dialog that run is blocked on, and that is how the dialog gets inspected and
        ' answered.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' The list is copied first because closing a form changes
                               ' Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Only modal, visible forms are handled, so the main form and
                                   ' hidden forms are ignored.
                                   If f.Modal AndAlso f.Visible Then
                                       seen.Add(FormText(f))
                                       ' When answer returns True the dialog is left open to
                                       ' finish on its own. A dialog still open at the next tick
                                       ' is recorded again.
                                       If answer Is Nothing OrElse Not answer(f) Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            run()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    '画面の題名と、その文字列フィールド（MsgBox の本文）
    Private Function FormText(ByVal f As Form) As String
        Dim text As String = f.Text
        ' A message box's body is not in Text, so every private String field is appended after the
        ' title, each preceded by a space.
        For Each fi In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fi.FieldType Is GetType(String) Then text &= " " & fi.GetValue(f)
        Next
        Return text
    End Function

End Module
