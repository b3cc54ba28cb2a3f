Imports System.IO
Imports System.Reflection
Imports LanreRia

'ライセンス タブ：ライセンス登録（Button19）とベンダーのリンク（LinkLabel1）
Public Class LicenceTests

    <Fact>
    Public Sub WrongOrEmptyCodeIsRefusedAndFileUnchanged()
        SampleDatabase()
        Dim param = Path.Combine(AppDir, "ParamRoot.dat")
        Dim before = File.ReadAllText(param)
        Using f = ShowMain()
            f.TabControl1.SelectedTab = f.TabPage6
            ' An empty code and a wrong code must both give exactly one prompt to enter the
            ' licence code.
            For Each code In {"", "wrong-code"}
                f.TextBox4.Text = code
                Dim seen = Dialogs(Sub() Click(f.Button19))
                Assert.Single(seen)
                Assert.Contains("ライセンスコードを入力して下さい", seen(0))
            Next
        End Using
        ' A refused code leaves ParamRoot.dat unchanged, and the next start is still in evaluation
        ' mode.
        Assert.Equal(before, File.ReadAllText(param))
        Using f = ShowMain()
            Assert.Contains("評価版", f.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LinkOpensVendorPageInBrowser()
        SampleDatabase()
        Dim log = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".log")
        ' The test expects the link address to be passed to the program named in BROWSER, which
        ' writes it to the file named in STUB_BROWSER_LOG.
        Environment.SetEnvironmentVariable("BROWSER", Path.GetFullPath(Path.Combine(SrcDir, "../stubs/browser")))
        Environment.SetEnvironmentVariable("STUB_BROWSER_LOG", log)
        Using f = ShowMain()
            ' LinkLabel has no public click, so the protected OnLinkClicked is invoked with its
            ' first link, as a user click would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.LinkLabel1, {New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))})
        End Using
        ' The browser runs as a separate process, so the log is polled every 200 ms for up to 10
        ' seconds; if it never appears, the read below fails the test.
        Dim limit = Date.Now.AddSeconds(10)
        While Not File.Exists(log) AndAlso Date.Now < limit
            Threading.Thread.Sleep(200)
        End While
        Assert.Equal("http://www.vendor.example/", File.ReadAllText(log).Trim())
    End Sub

End Class
