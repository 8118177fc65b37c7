''' <summary>
''' The Gecko and IE previews in the browser dock and the rulers of the Gecko tab.
''' Mono's WebBrowser (the IE tab) shows nothing and raises no events here.
''' </summary>
Public Class BrowserTests
    ''' <summary>
    ''' Writes a minimal HTML page to the temp folder under the given name, with an anchor linking
    ''' to itself, and returns the full path. Calling it again with the same name overwrites the
    ''' earlier file.
    ''' </summary>
    Private Shared Function Page(name As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllText(file, "<html><body><a href=""" & name & """>" & name & "</a></body></html>")
        Return file
    End Function

    <Fact>
    Public Sub EnterInAnAddressBoxPressesItsGoAndTheGeckoTabShowsThePage()
        Dim form = Running.Start()
        ' Every test closes the form in Finally, so a failed assertion still leaves no form
        ' running for the next test.
        Try
            ' The browser dock starts hidden, and the browser manager menu item shows it. The
            ' address box checks below depend on the dock being visible.
            Running.Click(form.mnuWindow_browsermanager)
            Assert.True(form.dock_browser.Visible)
            Dim file = Page("enter.html")
            ' Focusing the Gecko address box makes its Go button the form's AcceptButton, so
            ' PerformClick on AcceptButton acts as pressing Enter in that box.
            form.ActiveControl = form.nav_bar_txt_ff
            Assert.Same(form.nav_bar_btn_ff, form.AcceptButton)
            form.nav_bar_txt_ff.Text = file
            form.AcceptButton.PerformClick()
            Running.Pump()
            ' After navigation the address box holds the URI form of the path, while the loaded
            ' document's LocalPath gives back the plain file path.
            Assert.Equal(New Uri(file).ToString, form.nav_bar_txt_ff.Text)
            Assert.Equal(file, form.browser_ff.Document.Url.LocalPath)
            ' On the IE tab, focusing its address box switches AcceptButton to the IE Go button.
            ' Focusing the button itself then clears AcceptButton, so Enter is only bound while an
            ' address box has focus.
            form.browser_tab.SelectedTab = form.browser_tab_ie
            form.ActiveControl = form.nav_bar_txt_ie
            Assert.Same(form.nav_bar_btn_ie, form.AcceptButton)
            form.ActiveControl = form.nav_bar_btn_ie
            Assert.Null(form.AcceptButton)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheProgressBarHidesOnlyWhenTheLoadIsDone()
        Dim form = Running.Start()
        Try
            Running.Click(form.mnuWindow_browsermanager)
            Dim shown As New List(Of Boolean)
            ' Records the progress bar's visibility at each ProgressChanged raise. It is attached
            ' before navigating, so the first report is captured as well.
            AddHandler form.browser_ff.ProgressChanged, Sub(s, e) shown.Add(form.progress_ff.Visible)
            form.nav_bar_txt_ff.Text = Page("progress.html")
            form.nav_bar_btn_ff.PerformClick()
            ' The stand-in reports none of the file's bytes, then all of them.
            Assert.Equal({True, False}, shown)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub SwitchingToOrSavingAnHtmlDocumentPreviewsItWhileTheDockIsShown()
        Dim form = Running.Start()
        Try
            ' The tab header strip is found by its type name, so its protected drag handler can be
            ' raised directly.
            Dim strip = form.document_tab.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "TabHeaderStrip")
            Dim first = Page("first.html"), second = Page("second.html")
            ' Only the second page gets a trailing href element, which the dock caption check
            ' reads later.
            IO.File.AppendAllText(second, "<href>second.html</href>")
            For Each file In {first, second}
                Running.Raise(strip, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
            Next
            ' The dock is still hidden here, so selecting the first tab must leave the preview at
            ' about:blank.
            form.document_tab.SelectedTab = form.document_tab.Tabs(0)
            Running.Pump()
            Assert.Equal("about:blank", form.browser_ff.Document.Url.ToString)
            ' Once the dock is shown, switching to the second tab navigates the Gecko preview to
            ' that tab's file.
            Running.Click(form.mnuWindow_browsermanager)
            form.document_tab.SelectedTab = form.document_tab.Tabs(1)
            Running.Pump()
            Assert.Equal(second, form.browser_ff.Document.Url.LocalPath)
            ' The dock's caption shows the document's last href element, text content and all.
            Assert.Equal("href=<href>second.html</href>", form.dock_browser.Text)
            ' Saving reloads the preview from the saved file.
            Dim loads = 0
            ' Loads are counted only from this point, so the assertion sees exactly the reload
            ' caused by the save.
            AddHandler form.browser_ff.DocumentCompleted, Sub() loads += 1
            ' Replacing the editor's selection marks the document modified and gives the save new
            ' text to write.
            CType(form.document_tab.SelectedTab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor).SelectedView.SelectedText = "<p>saved</p>"
            Running.Click(form.mnuFile_save)
            Assert.Equal(1, loads)
            Assert.Equal(second, form.browser_ff.Document.Url.LocalPath)
            Assert.Contains("<p>saved</p>", File.ReadAllText(second))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachUnitItemSetsItsUnitOnBothRulersAndIsStored()
        Dim form = Running.Start()
        Try
            Dim menu = form.Ruler1.ContextMenuStrip
            ' Both rulers share one context menu, so a single unit click has to update both of
            ' them.
            Assert.Same(menu, form.VRuler1.ContextMenuStrip)
            Dim units = {Lyquidity.UtilityLibrary.Controls.enumScaleMode.smPixels, Lyquidity.UtilityLibrary.Controls.enumScaleMode.smMillimetres,
                         Lyquidity.UtilityLibrary.Controls.enumScaleMode.smCentimetres, Lyquidity.UtilityLibrary.Controls.enumScaleMode.smInches}
            ' Holds pairs of settings element name and expected value, read as stored(2*i) and
            ' stored(2*i+1). For example, i = 1 reads element "ruler" and expects
            ' "conmnu_mm_wdocs".
            Dim stored = {"ruler", "conmnu_px_web_docs", "ruler", "conmnu_mm_wdocs", StringLookup.ln(-1050532974), StringLookup.ln(-1050533006), StringLookup.ln(-1050532974), StringLookup.ln(-1050533048)}
            For i = 0 To 3
                ' Menu items 0 to 3 are taken to be in the same order as the units array.
                CType(menu.Items(i), ToolStripMenuItem).PerformClick()
                Assert.Equal(units(i), form.Ruler1.ScaleMode)
                Assert.Equal(units(i), form.VRuler1.ScaleMode)
                ' The indices of all checked items must be exactly {i}, so clicking one unit
                ' unchecks the others.
                Assert.Equal({i}, Enumerable.Range(0, 4).Where(Function(n) CType(menu.Items(n), ToolStripMenuItem).Checked))
                ' The settings file is reloaded on each pass, so the value checked is the one this
                ' click wrote.
                Assert.Equal(stored(2 * i + 1), XElement.Load(Running.SettingsPath).Element(stored(2 * i)).Value)
            Next
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachRulerReadsItsOwnPositionWhileTheMouseIsOverIt()
        Dim form = Running.Start()
        Try
            Running.Click(form.mnuWindow_browsermanager)
            ' Entering the vertical ruler turns tracking on for that ruler alone.
            Running.Raise(form.VRuler1, "OnMouseEnter", EventArgs.Empty)
            Assert.True(form.VRuler1.MouseTrackingOn)
            Assert.False(form.Ruler1.MouseTrackingOn)
            ' Placing the cursor at (5, 40) in the ruler's client coordinates makes the vertical
            ' ruler report Y as 0040, padded to four digits, beside the point itself.
            Cursor.Position = form.VRuler1.PointToScreen(New Point(5, 40))
            Running.Pump(30)
            Assert.Equal("px : 0040 - X,Y : {X=5,Y=40}", form.web_lbl_point.Text)
            ' Leaving the ruler turns its tracking off and empties the position label.
            Running.Raise(form.VRuler1, "OnMouseLeave", EventArgs.Empty)
            Assert.False(form.VRuler1.MouseTrackingOn)
            Assert.Equal("", form.web_lbl_point.Text)
            ' Entering the Gecko browser turns tracking on for both rulers at once.
            Running.Raise(form.browser_ff, "OnMouseEnter", EventArgs.Empty)
            Assert.True(form.Ruler1.MouseTrackingOn AndAlso form.VRuler1.MouseTrackingOn)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
