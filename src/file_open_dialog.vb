''' <summary>
''' The search results window that frm_main opens for the project folder.
''' </summary>
Public Class file_open_dialog
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub New()
        Text = "Search results"
        ClientSize = New Size(420, 300)
    End Sub
End Class
