''' <summary>
''' The settings window that the options menu opens: the settings file, shown as it is stored.
''' </summary>
Public Class settings
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub New()
        Text = "Settings"
        ClientSize = New Size(420, 480)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                       .Text = IO.File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Webstract\xmlsettings.xml")})
    End Sub
End Class
