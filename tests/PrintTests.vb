Imports System.IO
Imports LanreRia

'印刷（Button15）と 印刷(予実集約)（Button17）：FrmPrinter で CUPS の PDF キューを選ぶ
Public Class PrintTests

    ''' <summary>
    ''' The PDF print queue writes its output into this folder under the user profile.
    ''' </summary>
    Private ReadOnly PdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    'FrmPrinter でプリンターを選んで OK（Nothing：選ばずに OK）
    Private Function ChoosePrinter(ByVal name As String) As Func(Of Form, Boolean)
        Return Function(dlg)
                   ' Only FrmPrinter is answered; any other modal form returns False and is closed
                   ' by Dialogs.
                   Dim p = TryCast(dlg, FrmPrinter)
                   If p Is Nothing Then Return False
                   p.ComboBox1.SelectedItem = name
                   ' Assigning Nothing to SelectedItem may not clear the choice, so SelectedIndex
                   ' = -1 makes sure OK is pressed with nothing selected.
                   If name Is Nothing Then p.ComboBox1.SelectedIndex = -1
                   p.Button1.PerformClick()
                   Return True
               End Function
    End Function

    '印刷して、出来た PDF の文字（空白を除き、ページは改ページ文字で区切られる）を返す
    Private Function PrintToPdf(ByVal button As Button) As String
        ' One second earlier than the click, so a PDF stamped within the same second still passes
        ' the strict > test in PdfFiles.
        Dim start = Date.Now.AddSeconds(-1)
        Dim seen = Dialogs(Sub() Click(button), ChoosePrinter("PDF"))
        ' Only the printer dialog may appear; any other message, such as an error, fails the test.
        Assert.Empty(seen.Where(Function(s) Not s.Contains("プリンター")))
        Dim limit = Date.Now.AddSeconds(30)
        Do
            Threading.Thread.Sleep(500)
            Dim made = PdfFiles(start)
            ' The wait goes on until exactly one new PDF exists, so stray extra files end in the
            ' timeout.
            If made.Length = 1 Then
                ' A further pause gives the queue time to finish writing the file before pdftotext
                ' reads it.
                Threading.Thread.Sleep(1000)
                Dim psi As New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & made(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using p = Diagnostics.Process.Start(psi)
                    ' pdftotext -layout writes to standard output ("-"). Dropping the spaces lets
                    ' checks such as 山田花子予A- match text laid out in columns.
                    Return p.StandardOutput.ReadToEnd().Replace(" ", "")
                End Using
            End If
        Loop While Date.Now < limit
        Throw New TimeoutException("PDF が出来ません")
    End Function

    '時刻 since より後に書かれた PDF
    Private Function PdfFiles(ByVal since As Date) As String()
        If Not Directory.Exists(PdfDir) Then Return New String() {}
        Return Directory.GetFiles(PdfDir, "*.pdf").Where(Function(p) File.GetLastWriteTime(p) > since).ToArray()
    End Function

    <Fact>
    Public Sub PrintWritesRosterPage()
        Using f = RosterWithCodes()
            Dim text = PrintToPdf(f.Button15)
            Assert.Contains("【評価版です。】", text)
            Assert.Contains("2026年05月病棟W1", text)
            Assert.Contains("院長看護部長師長", text)
            Assert.Contains("山田花子予A-", text)
            Assert.Contains("実X", text)
            Assert.Equal(1, text.Split(ChrW(12)).Count(Function(p) p.Trim() <> ""))
        End Using
    End Sub

    <Fact>
    Public Sub LongRosterPrintsOnTwoPages()
        Using f = RosterWithCodes(8)
            ' Eight extra nurses add 16 rows; the test expects the roster to break onto a second
            ' page that repeats the heading and carries the 総計 row.
            Dim pages = PrintToPdf(f.Button15).Split(ChrW(12)).Where(Function(p) p.Trim() <> "").ToArray()
            Assert.Equal(2, pages.Length)
            Assert.Contains("2026年05月病棟W1", pages(1))
            Assert.Contains("総計", pages(1))
        End Using
    End Sub

    <Fact>
    Public Sub PrintSummaryWritesOneLinePerNurse()
        Using f = RosterWithCodes()
            Dim text = PrintToPdf(f.Button17)
            Assert.Contains("【評価版です。】", text)
            Assert.Contains("山田花子", text)
            Assert.Contains("AX", text)
        End Using
    End Sub

    <Fact>
    Public Sub CancelOrNoPrinterPrintsNothing()
        Using f = RosterWithCodes()
            Dim start = Date.Now.AddSeconds(-1)
            ' An answer that always returns False closes FrmPrinter as a cancel; Skip(1) allows
            ' that dialog and nothing after it.
            Assert.Empty(Dialogs(Sub() Click(f.Button15), Function(dlg) False).Skip(1))
            Dim seen = Dialogs(Sub() Click(f.Button17), ChoosePrinter(Nothing))
            Assert.Contains("プリンターを選択して下さい。", String.Join("", seen))
            ' A three-second wait gives any job time to produce a file before checking that none
            ' was written.
            Threading.Thread.Sleep(3000)
            Assert.Empty(PdfFiles(start))
        End Using
    End Sub

End Class
