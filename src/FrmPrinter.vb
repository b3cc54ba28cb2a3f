''' <summary>
''' Lets the user choose a printer and hands the choice back through the shared fields. Loading sets
''' gstrPrintMode to "NG" and lists the installed printers with the default one selected; only OK
''' stores the chosen name and sets "OK", so closing any other way counts as cancel.
''' </summary>
Public Class FrmPrinter

    Private Sub FrmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strPrinter As String

        'OK 以外で閉じたときはキャンセル
        gstrPrintMode = "NG"
        gstrPrinterName = ""
        For Each strPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            ComboBox1.Items.Add(strPrinter)
        Next
        '通常使うプリンター
        ComboBox1.SelectedItem = New System.Drawing.Printing.PrinterSettings().PrinterName
    End Sub

    'OK
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gstrPrinterName = ComboBox1.Text & ""
        gstrPrintMode = "OK"
        Me.Close()
    End Sub

    'キャンセル
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
