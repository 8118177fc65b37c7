''' <summary>
''' Help > Check for updates connects with the registration server's setting (127.0.0.1:3306,
''' where nothing listens here) and reports the connection error; its query stays hidden.
''' </summary>
Public Class UpdateTests
    <Fact>
    Public Sub CheckForUpdatesReportsThatTheServerCannotBeReached()
        Dim form = Running.Start()
        Try
            Running.Boxes.Clear()
            Running.Click(form.mnuHelp_update)
            Running.Pump()
            Dim box = Assert.Single(Running.Boxes)
            Assert.Equal(StringLookup.ln(-1050504047) & " | Unable to connect to any of the specified MySQL hosts." & StringLookup.ln(-1050528161), box)
            Assert.True(form.Visible)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
