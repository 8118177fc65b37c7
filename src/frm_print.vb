''' <summary>
''' Shows a document's pages and prints them on request.
''' </summary>
Public Class frm_print
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents preview As New PrintPreviewControl With {.Dock = DockStyle.Fill}
    Friend WithEvents btn_print As New Button With {.Dock = DockStyle.Top, .Text = "Print"}

    Public Sub New()
        Text = "Print"
        ClientSize = New Size(600, 700)
        Controls.Add(preview)
        Controls.Add(btn_print)
    End Sub

    Public Sub print_file(ByVal document As System.Drawing.Printing.PrintDocument)
        preview.Document = document
    End Sub

    Private Sub PrintShownDocument(sender As Object, e As EventArgs) Handles btn_print.Click
        ' With no printer installed nothing prints; it is said instead.
        If preview.Document.PrinterSettings.IsValid Then preview.Document.Print() Else MessageBox.Show(Me, "No printers are installed.", Text)
    End Sub
End Class
