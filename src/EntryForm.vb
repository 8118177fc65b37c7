''' <summary>
''' The entry window that frm_main opens once its input box holds text.
''' </summary>
Public Class EntryForm
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub New()
        Text = "Entry"
        ClientSize = New Size(360, 200)
    End Sub
End Class
