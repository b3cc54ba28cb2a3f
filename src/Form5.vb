''' <summary>
''' Edits the first line of ParamRoot.dat in the application folder, which holds two comma-separated
''' folder paths. Loading splits it into the two boxes, and saving rewrites only that line.
''' </summary>
Public Class Form5

    'ルート設定ファイル（PathSet と同じ場所）
    Private Function ParamPath() As String
        Return My.Application.Info.DirectoryPath & "\" & "ParamRoot.dat"
    End Function

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sr As System.IO.StreamReader
        Dim sa2() As String

        '１行目：KintaiMASTER.mdb のフォルダ,KintaiTRANS.mdb のフォルダ
        sr = New System.IO.StreamReader(ParamPath(), System.Text.Encoding.Default)
        ' The extra comma ensures two elements: a line "A" splits into "A" and "", and a missing
        ' line gives two empties.
        sa2 = Split(sr.ReadLine() & ",", ",")
        sr.Close()
        TextBox1.Text = sa2(0)
        TextBox2.Text = sa2(1)
    End Sub

    '登録：１行目だけを書き換え、２行目以降（ライセンス）はそのまま残す
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim txtBuf As String
        Dim intPoint As Integer

        txtBuf = System.IO.File.ReadAllText(ParamPath(), System.Text.Encoding.Default)
        ' Text from the first CR or LF on is kept unchanged. Without one, the whole file is
        ' replaced.
        intPoint = txtBuf.IndexOfAny(vbCrLf.ToCharArray())
        If intPoint < 0 Then intPoint = txtBuf.Length
        txtBuf = TextBox1.Text & "," & TextBox2.Text & txtBuf.Substring(intPoint)
        System.IO.File.WriteAllText(ParamPath(), txtBuf, System.Text.Encoding.Default)
        Me.Button1.BackColor = Drawing.Color.GreenYellow        '登録ボタンの色を変える（次回の起動から有効）
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

End Class
