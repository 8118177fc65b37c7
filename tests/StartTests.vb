''' <summary>
''' The program starts to its main window, and the registration check refuses.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartsToTheMainWindowBehindTheRefusedRegistration()
        ' Start overwrites the settings file with the shipped one and pumps, so the refusal box
        ' raised by the Shown check is already in Boxes when the asserts run.
        Dim form = Running.Start()
        Try
            Assert.True(form.Visible)
            Assert.Equal("Webstract" & StringLookup.ln(-1050492515), form.Text)
            Assert.Equal(StringLookup.ln(-1050625139), form.document_tab.Text)
            Assert.Contains(Running.Boxes, Function(b) b.Contains(StringLookup.ln(-1050625693)))
            Assert.False(form.btn_file_save.Enabled)
            Assert.Equal(StringLookup.ln(-1050625644), XElement.Load(Running.SettingsPath).Element(StringLookup.ln(-1050625929)).Value)
            Assert.True(form.character_tree.Nodes.Count > 0)
        Finally
            ' Close queues Yes for a closing question and disposes every open form.
            Running.Close(form)
        End Try
    End Sub
End Class
