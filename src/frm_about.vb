''' <summary>
''' The About box: the program, its version, this installation's identifier and the registration
''' data that document_load writes into txt_documentdata.
''' </summary>
Public Class frm_about
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents txt_documentdata As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True}

    Public Sub New()
        Text = "About Webstract"
        ClientSize = New Size(380, 180)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(txt_documentdata)
        Controls.Add(New Label With {.Dock = DockStyle.Top, .Height = 60, .Text = "Webstract " & Application.ProductVersion & vbCrLf &
                                      "Installation " & New Placeholder().ah()})
    End Sub
End Class
