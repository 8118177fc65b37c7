''' <summary>
''' The Tag of every real file explorer node: the item's name on disk and its attributes.
''' </summary>
Public Class NodeData
    Public ReadOnly ItemName As String
    Public ReadOnly Attributes As System.IO.FileAttributes

    Public Sub New(ByVal name As String, ByVal itemAttributes As System.IO.FileAttributes)
        ItemName = name
        Attributes = itemAttributes
    End Sub
End Class
