Imports System.IO
Imports LanreRia

'System設定（Button14 → Form5）
Public Class Form5Tests

    <Fact>
    Public Sub SavedFoldersAreReadAtNextStartAndOtherLinesKept()
        ' The second database is built first. SampleDatabase then points ParamRoot.dat at its own
        ' folder, so the WB database can only be reached through the folders saved in Form5.
        Dim moved = NewDatabase()
        Sql(moved & "KintaiMASTER.mdb", "INSERT INTO M_WARD VALUES('WB','移転先')")
        Dim dir = SampleDatabase()
        Dim param = Path.Combine(AppDir, "ParamRoot.dat")
        ' Extra lines after the first one must survive the save.
        File.AppendAllText(param, vbCrLf & "二行目" & vbCrLf & "三行目" & vbCrLf)
        Using main = ShowMain()
            main.TabControl1.SelectedTab = main.TabPage5
            Click(main.Button14)
            Dim f = LanreRia.My.MyProject.Forms.Form5
            Assert.Equal({dir, dir}, {f.TextBox1.Text, f.TextBox2.Text})
            f.TextBox1.Text = moved
            f.TextBox2.Text = moved
            Click(f.Button1)
            Click(f.Button5)
            ' The running main form keeps its old wards; the saved folders take effect only at the
            ' next start.
            Assert.Equal({"W1", "W2"}, main.ComboBox1.Items.Cast(Of String).ToArray())
        End Using
        ' The first line is replaced, and the blank line left by the first CRLF plus the two extra
        ' lines stay as they were.
        Assert.Equal(moved & "," & moved & vbCrLf & vbCrLf & "二行目" & vbCrLf & "三行目" & vbCrLf, File.ReadAllText(param))
        Using main = ShowMain()
            Assert.Equal({"WB"}, main.ComboBox1.Items.Cast(Of String).ToArray())
            ' The extra lines are not taken as a licence, so the title still says evaluation.
            Assert.Contains("評価版", main.Text)
        End Using
    End Sub

End Class
