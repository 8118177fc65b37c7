''' <summary>
''' The program's string table. Its text is hidden from a reader and is not in this source: a key
''' reads the value that the config file's appSettings give it, else the placeholder "k" &amp; key.
''' </summary>
Public Class StringLookup
    Public Shared Function GetString(ByVal key As Integer) As String
        Dim value As String = System.Configuration.ConfigurationManager.AppSettings(CStr(key))
        If value Is Nothing Then Return "k" & key
        Return value
    End Function

    Public Shared Function ln(ByVal key As Integer) As String
        Return GetString(key)
    End Function
End Class
