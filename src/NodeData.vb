''' <summary>
''' The Tag of every real file explorer node: the item's name on disk and its attributes. The
''' name is also read as al, and the attributes as am.
''' </summary>
Public Class NodeData
    Public ReadOnly ItemName As String
    Public ReadOnly attb As System.IO.FileAttributes

    Public Sub New(ByVal name As String, ByVal attributes As System.IO.FileAttributes)
        ItemName = name
        attb = attributes
    End Sub

    Public ReadOnly Property al As String
        Get
            Return ItemName
        End Get
    End Property

    Public ReadOnly Property am As System.IO.FileAttributes
        Get
            Return attb
        End Get
    End Property
End Class
