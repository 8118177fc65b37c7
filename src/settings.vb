''' <summary>
''' The settings window that the options menu opens: the settings file, shown as it is stored.
''' </summary>
Public Class settings
    Inherits DevComponents.DotNetBar.Office2007Form

    Private ReadOnly _fileText As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both}

    Public Sub New()
        Text = "Settings"
        ClientSize = New Size(420, 480)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(_fileText)
    End Sub

    ''' <summary>Reads the file at each opening, so that the window shows it as it is now.</summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        _fileText.Text = IO.File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Webstract\xmlsettings.xml")
        MyBase.OnLoad(e)
    End Sub
End Class
