Imports System.IO
Imports LanreRia

'CSV出力（Button16）と CSV出力(予実集約)（Button18）
Public Class CsvTests

    '保存ダイアログにファイル名を入れて保存を押す
    Private Function SaveAs(ByVal file As String) As Func(Of Form, Boolean)
        ' Builds the answer handed to Dialogs. The save dialog is recognised by a ComboBox that
        ' still holds the default file name. Any other modal form returns False, so Dialogs closes
        ' it. For the save dialog, the default name is replaced with the target path and Save is
        ' clicked, and True is returned so the dialog is left to close itself.
        Return Function(dlg)
                   Dim controls = dlg.Controls.Cast(Of Control).ToList()
                   Dim name = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text = "看護師勤務表.csv")
                   If name Is Nothing Then Return False
                   name.Text = file
                   controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                   Return True
               End Function
    End Function

    Private Function Export(ByVal button As Button) As String()
        ' A fresh temp file name on every call, so one export can never read a file left by
        ' another test.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Dim seen = Dialogs(Sub() Click(button), SaveAs(file))
        ' The completion message must contain the chosen path, which shows the program wrote to
        ' the file typed into the dialog and not to its default name.
        Assert.Contains(file & "　に保存しました。", String.Join("", seen))
        ' StringSplitOptions.None keeps empty pieces, so the blank second line stays in place and
        ' the CRLF after the last row yields a final empty element that the length checks count.
        Return IO.File.ReadAllText(file).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    '表示どおりの行（各セルの一行目，列 0 から last まで）
    Private Function GridLine(ByVal f As FrmMain, ByVal row As Integer, Optional ByVal last As Integer = 44) As String
        ' Each cell can hold several lines; only the text before the first vbCr is taken, as the
        ' export does. Every field is followed by a comma, so the expected line ends in one. With
        ' last = 44 that makes 45 fields, and & "" turns an empty cell's Nothing into "".
        Return String.Join("", Enumerable.Range(0, last + 1).Select(Function(c) Split(f.DataGridView1(c, row).Value & "", vbCr)(0) & ","))
    End Function

    <Fact>
    Public Sub MonthCsvWritesGridRows()
        Using f = RosterWithCodes()
            Dim lines = Export(f.Button16)
            Assert.Equal(",,2026年05月  病棟 W1", lines(0))
            Assert.Equal("", lines(1))
            Assert.StartsWith(",,,,,01金,02土,", lines(2))
            Assert.StartsWith(",,,,,20260501,", lines(3))
            Assert.Equal(GridLine(f, 4), lines(6))                    '山田 予
            Assert.StartsWith("NSW1,看,山田花子,N001,予,,,,,A,-,", lines(6))
            Assert.Equal(GridLine(f, 5), lines(7))
            Assert.Equal(GridLine(f, 13), lines(15))                  '公休の行
            Assert.StartsWith("08,,公休　　×,,,,,,,,1,", lines(15))
            ' 4 lines for the title, blank line and two header rows, 4 lines for two nurses with a
            ' plan and an actual row each, 17 legend rows, and the empty element after the final
            ' CRLF: 26 in all.
            Assert.Equal(4 + 4 + 17 + 1, lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub SummaryCsvTakesActualOverPlan()
        Using f = RosterWithCodes()
            Dim lines = Export(f.Button18)
            Assert.Equal(",,2026年05月  病棟 W1", lines(0))
            Assert.StartsWith("NSW1,準,佐藤太郎,N002,,", lines(4))
            ' Columns 9 and 10 are days 5 and 6. Day 6 shows the actual X instead of the planned
            ' -, so the summary prefers the actual entry.
            Assert.StartsWith("NSW1,看,山田花子,N001,,,,,,A,X,,", lines(5))
            Assert.Equal(GridLine(f, 6 + 16, 49), lines(6 + 16))      '総計の行
            ' 4 leading lines, 2 nurse lines, 17 legend lines and the trailing empty element give
            ' 24.
            Assert.Equal(6 + 17 + 1, lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub CancelWritesNothing()
        Using f = RosterWithCodes()
            ' Without an answer, Dialogs closes the save dialog, which acts as Cancel, so only
            ' that one dialog is seen.
            Dim seen = Dialogs(Sub() Click(f.Button16))
            Assert.Single(seen)
            Assert.DoesNotContain("保存しました", seen(0))
            Assert.False(File.Exists(Path.Combine(AppDir, "看護師勤務表.csv")))
        End Using
    End Sub

End Class
