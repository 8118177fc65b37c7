''' <summary>
''' The installation identifier that the registration query and the About text use: the physical
''' address of this machine's first network adapter that has one, else the machine name.
''' </summary>
Public Class Placeholder
    Public Function ah() As String
        For Each adapter As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim address As String = adapter.GetPhysicalAddress().ToString()
            If address.Trim("0"c) <> String.Empty Then Return address
        Next
        Return Environment.MachineName
    End Function
End Class
