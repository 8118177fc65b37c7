''' <summary>
''' New document, open, save and save as, tabs, dropping a file, printing. The open and
''' save filters and suffixes are hidden strings; the encrypted suffix is the placeholder
''' k-1050492922 (a dropped file's ".con" is literal).
''' </summary>
Public Class DocumentTests
    ''' <summary>
    ''' The folder gets a GUID name, and xUnit builds a new instance of the class for every test, so
    ''' each test saves into its own fresh folder.
    ''' </summary>
    Private ReadOnly _dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "docs" & Guid.NewGuid().ToString("N"))).FullName

    Private Shared Function Editor(tab As DevComponents.DotNetBar.SuperTabItem) As ActiproSoftware.SyntaxEditor.SyntaxEditor
        ' The editor is taken to be the first control on the tab's attached panel. The cast fails
        ' if any other control comes first.
        Return CType(tab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
    End Function

    ''' <summary>A file dragged onto the tab headers and dropped there; returns the drag effect.</summary>
    Private Shared Function Drop(form As frm_main, file As String) As DragDropEffects
        Dim strip = form.document_tab.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "TabHeaderStrip")
        ' One DragEventArgs carries a single file path through both DragEnter and DragDrop. The
        ' Effect set while entering is therefore what the function returns after the drop.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Running.Raise(strip, "OnDragEnter", e)
        Running.Raise(strip, "OnDragDrop", e)
        Return e.Effect
    End Function

    ''' <summary>The print options dialog as the program shows it next (a new default instance).</summary>
    Private Shared Function NewOptionsDialog() As frm_options
        ' Assigning Nothing to the My.Forms default instance makes the next read create a new
        ' frm_options. The caller can then attach handlers to the exact instance the program will
        ' show.
        Global.Webstract.My.MyProject.Forms.frm_options = Nothing
        Return Global.Webstract.My.MyProject.Forms.frm_options
    End Function

    <Fact>
    Public Sub NewDocumentOpensATabWithTheLanguageOfItsExtension()
        Dim form = Running.Start()
        Try
            Running.Click(form.mnuFile_new)
            ' The New menu expands the new-file panel, and it collapses again once a document is
            ' created.
            Assert.True(form.project_split_new.Expanded)
            Assert.True(form.project_group_file.Visible)
            ' The helper's result is used as the new tab's editor, giving access to its Document
            ' and language.
            Dim page = Running.NewDocument(form, "index", ".html")
            Assert.Equal("index.html", form.document_tab.SelectedTab.Text)
            Assert.Equal("HTML", form.sbar_lbl_doctype.Text)
            Assert.Equal("HTML", page.Document.Language.Key)
            Assert.False(page.Document.Modified)
            Assert.False(form.project_split_new.Expanded)
            ' Creating a document stores its extension in the settings as doctype.
            Assert.Equal(".html", XElement.Load(Running.SettingsPath).Element("doctype").Value)
            Dim style = Running.NewDocument(form, "site", ".css")
            Assert.Equal("CSS", style.Document.Language.Key)
            ' The status label names the language of the newest tab, so it changes from HTML to
            ' the CSS text.
            Assert.Equal("Css and Css3", form.sbar_lbl_doctype.Text)
            Assert.Equal(2, form.document_tab.Tabs.Count)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TemplatesAreTheDecryptedFilesOfTheirExtension()
        Dim form = Running.Start()
        Try
            Dim php = Running.NewDocument(form, "index", ".php")
            ' Each extension's template is loaded as the new document's starting text, and it
            ' still counts as unmodified.
            Assert.Equal("<?php" & vbCrLf & vbCrLf & "?>" & vbCrLf, php.Text)
            Assert.Equal("PHP", php.Document.Language.Key)
            Assert.False(php.Document.Modified)
            Dim aspx = Running.NewDocument(form, "default", ".aspx")
            Assert.StartsWith("<%@ Page Language=""VB"" %>", aspx.Text)
            Assert.Equal("ASPX", aspx.Document.Language.Key)
            Dim xml = Running.NewDocument(form, "data", ".xml")
            Assert.Equal("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf, xml.Text)
            Assert.Equal("Xml and Html", form.sbar_lbl_doctype.Text)
            ' An upper-case .VBHTML name still gets the XML language and starts with no text.
            Dim razor = Running.NewDocument(form, "VIEW", ".VBHTML")
            Assert.Equal("XML", razor.Document.Language.Key)
            Assert.Equal("", razor.Text)
            ' The Java template's path is blank in the code, so its tab stays without text.
            Assert.ThrowsAny(Of Exception)(Sub() Running.NewDocument(form, "Main", ".java"))
            ' The exception escapes only after the Java tab has been added and selected.
            Assert.Equal("Main.java", form.document_tab.SelectedTab.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyNameIsRefusedAndCancelOrEscCloseThePanel()
        Dim form = Running.Start()
        Try
            Running.Boxes.Clear()
            ' An empty name raises a message box, adds no tab and leaves the panel expanded.
            Running.NewDocument(form, "", ".html")
            Assert.Contains(Running.Boxes, Function(b) b.Contains("Please enter a name for the document."))
            Assert.Empty(form.document_tab.Tabs)
            Assert.True(form.project_split_new.Expanded)
            form.project_btn_file_cancel.PerformClick()
            Assert.False(form.project_split_new.Expanded)
            Assert.False(form.project_group_file.Visible)
            Running.Click(form.mnuFile_new)
            ' Pressing Escape on the form collapses the panel just as Cancel does.
            Running.Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Assert.False(form.project_split_new.Expanded)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub OpenStopsAtItsHiddenFilter()
        Dim form = Running.Start()
        Try
            ' The click handler's failure arrives wrapped in TargetInvocationException. The inner
            ' ArgumentException comes before any file is chosen, so no tab opens.
            Dim e = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(form.mnuFile_open))
            Assert.IsType(Of ArgumentException)(e.InnerException)
            Assert.Empty(form.document_tab.Tabs)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheDocumentAndTheSaveItemFollowsItsChanges()
        Dim form = Running.Start()
        Try
            Dim page = Running.NewDocument(form, "page", ".html")
            page.SelectedView.SelectedText = "<p>one</p>"
            Assert.True(form.mnuFile_save.Enabled)
            ' The queued path is what the save dialog returns, since an untitled document asks for
            ' a path on its first Save.
            Running.Files.Enqueue(Path.Combine(_dir, "saved.html"))
            Running.Click(form.mnuFile_save)
            Assert.Equal("<p>one</p>", File.ReadAllText(Path.Combine(_dir, "saved.html")))
            Assert.Equal("saved.html", form.document_tab.SelectedTab.Text)
            Assert.False(page.Document.Modified)
            page.SelectedView.SelectedText = "<p>two</p>"
            ' Nothing is queued here, so this Save writes in place. The text is inserted after the
            ' earlier text, and Save is disabled once the document is unmodified.
            Running.Click(form.mnuFile_save)
            Assert.Equal("<p>one</p><p>two</p>", File.ReadAllText(Path.Combine(_dir, "saved.html")))
            Assert.False(form.mnuFile_save.Enabled)
            Running.Files.Enqueue(Path.Combine(_dir, "copy.html"))
            ' Save As takes a new path, and both the tab text and the editor's Tag follow it.
            Running.Click(form.mnuFile_save_as)
            Assert.Equal("<p>one</p><p>two</p>", File.ReadAllText(Path.Combine(_dir, "copy.html")))
            Assert.Equal("copy.html", form.document_tab.SelectedTab.Text)
            Assert.Equal(Path.Combine(_dir, "copy.html"), page.Tag)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheEncryptedSuffixIsEncryptedBySaveAndSaveAs()
        Dim form = Running.Start()
        Try
            ' The placeholder is passed as the extension, so this document has the encrypted
            ' suffix.
            Dim config = Running.NewDocument(form, "site", "k-1050492922")
            config.SelectedView.SelectedText = "key=value"
            Running.Files.Enqueue(Path.Combine(_dir, "sitek-1050492922"))
            Running.Click(form.mnuFile_save)
            ' The first Save asks for a path and the second saves in place. Both must write
            ' encrypted text.
            Running.Click(form.mnuFile_save)
            Running.Files.Enqueue(Path.Combine(_dir, "copyk-1050492922"))
            Running.Click(form.mnuFile_save_as)
            ' An upper-case suffix is encrypted too, by Save As and by the Save in place after it.
            Running.Files.Enqueue(Path.Combine(_dir, "UPPERK-1050492922"))
            Running.Click(form.mnuFile_save_as)
            Running.Click(form.mnuFile_save)
            ' Each file reads back as the text only through the program's decryption (a dropped .con).
            For Each saved In {"sitek-1050492922", "copyk-1050492922", "UPPERK-1050492922"}
                ' The saved bytes differ from the plain text. Copying the file with ".con"
                ' appended and dropping it makes the program decrypt it into a new tab.
                Assert.NotEqual("key=value", File.ReadAllText(Path.Combine(_dir, saved)))
                File.Copy(Path.Combine(_dir, saved), Path.Combine(_dir, saved & ".con"))
                Drop(form, Path.Combine(_dir, saved & ".con"))
                Assert.Equal("key=value", Editor(form.document_tab.SelectedTab).Text)
            Next
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub SwitchingTabsShowsTheirTypeAndClosingAModifiedTabAsksAndSavesIt()
        Dim form = Running.Start()
        Try
            Dim first = Running.NewDocument(form, "a", ".html")
            ' Tab A is saved now so that it has a path. Closing it later with Yes saves it without
            ' a dialog.
            Running.Files.Enqueue(Path.Combine(_dir, "a.html"))
            Running.Click(form.mnuFile_save)
            Dim tabA = form.document_tab.SelectedTab
            Dim second = Running.NewDocument(form, "b", ".css")
            Dim tabB = form.document_tab.SelectedTab
            Assert.Equal("Webstract - b.css", form.Text)
            form.document_tab.SelectedTab = tabA
            Assert.Equal("Webstract - a.html", form.Text)
            ' On a tab switch the label shows a descriptive type, which differs from the text it
            ' showed when the document was created.
            Assert.Equal("HTML document", form.sbar_lbl_doctype.Text)
            form.document_tab.SelectedTab = tabB
            Assert.Equal("Style sheet", form.sbar_lbl_doctype.Text)
            ' The close button of a tab that is not selected: Yes saves that tab and closes it.
            first.SelectedView.SelectedText = "<p>a</p>"
            Running.Boxes.Clear()
            ' Running.Answers supplies the reply to the "File is modified" prompt raised by Close.
            Running.Answers.Enqueue(DialogResult.Yes)
            tabA.Close()
            Running.Pump()
            Assert.Contains(Running.Boxes, Function(b) b.Contains("File is modified"))
            Assert.Equal("<p>a</p>", File.ReadAllText(Path.Combine(_dir, "a.html")))
            Assert.Equal({tabB}, form.document_tab.Tabs.ToArray())
            ' An untitled tab: Yes goes through the save dialog and keeps the tab open.
            second.SelectedView.SelectedText = "p{}"
            ' Untitled tab B needs both the Yes reply and a queued path for its save dialog.
            Running.Answers.Enqueue(DialogResult.Yes)
            Running.Files.Enqueue(Path.Combine(_dir, "b.css"))
            tabB.Close()
            Running.Pump()
            Assert.Equal("p{}", File.ReadAllText(Path.Combine(_dir, "b.css")))
            Assert.Single(form.document_tab.Tabs)
            ' No drops the change; closing the last tab resets the title and blanks the preview.
            Running.Click(form.mnuWindow_browsermanager)
            ' The preview is moved off about:blank first, so closing the last tab can be seen to
            ' blank it.
            form.browser_ff.Navigate(Path.Combine(_dir, "a.html"))
            second.SelectedView.SelectedText = "a{}"
            ' Answering No discards the edit, leaving the file with the earlier text.
            Running.Answers.Enqueue(DialogResult.No)
            tabB.Close()
            Running.Pump()
            Assert.Empty(form.document_tab.Tabs)
            Assert.Equal("p{}", File.ReadAllText(Path.Combine(_dir, "b.css")))
            Assert.Equal("Webstract", form.Text)
            Assert.Equal("about:blank", form.browser_ff.Document.Url.ToString())
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ADroppedFileOpensOnceAndOtherTypesAreRefused()
        Dim form = Running.Start()
        Try
            File.WriteAllText(Path.Combine(_dir, "drop.html"), "<p>dropped</p>")
            Assert.Equal(DragDropEffects.Copy, Drop(form, Path.Combine(_dir, "drop.html")))
            Assert.Equal("drop.html", form.document_tab.SelectedTab.Text)
            Assert.Equal("<p>dropped</p>", Editor(form.document_tab.SelectedTab).Text)
            Assert.Equal("HTML", form.sbar_lbl_doctype.Text)
            Assert.Equal("Webstract - drop.html", form.Text)
            Running.NewDocument(form, "other", ".css")
            ' Dropping a path that is already open selects its tab instead of adding a third one.
            Drop(form, Path.Combine(_dir, "drop.html"))
            Assert.Equal(2, form.document_tab.Tabs.Count)
            Assert.Equal("drop.html", form.document_tab.SelectedTab.Text)
            File.WriteAllText(Path.Combine(_dir, "notes.txt"), "notes")
            Running.Boxes.Clear()
            ' A .txt drop is refused with a message, and the tab count stays at two.
            Drop(form, Path.Combine(_dir, "notes.txt"))
            Assert.Contains(Running.Boxes, Function(b) b.Contains("Cannot open the file type."))
            Assert.Equal(2, form.document_tab.Tabs.Count)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub PrintCommandsUseTheStoredOptionsAndSayThatNoPrinterIsInstalled()
        Dim form = Running.Start()
        Try
            Running.Boxes.Clear()
            ' With no document open, print preview only shows a message.
            Running.Click(form.mnuFile_printpreview)
            Assert.Contains(Running.Boxes, Function(b) b.Contains("k-1050527107"))
            Dim page = Running.NewDocument(form, "page", ".html")
            page.SelectedView.SelectedText = "<p>print me</p>"
            Dim options = NewOptionsDialog()
            ' The options dialog is modal, so its Shown handler fills the fields and presses OK
            ' itself.
            AddHandler options.Shown, Sub()
                                          options.txt_print_title.Text = "Report"
                                          options.chk_print_linenumbers.Checked = True
                                          options.btn_ok.PerformClick()
                                      End Sub
            Running.Click(form.mnuFile_printsettings)
            ' OK stores the typed title in the settings file.
            Assert.Equal("Report", XElement.Load(Running.SettingsPath).Element("k-1050527044").Value)
            Running.Boxes.Clear()
            ' Print copies the stored title and line-number choice into the editor's PrintSettings
            ' before showing its boxes.
            Running.Click(form.mnuFile_print)
            Assert.Equal("Report", page.PrintSettings.DocumentTitle)
            Assert.True(page.PrintSettings.LineNumberMarginVisible)
            ' The print dialog, then the message that no printer is installed (Mono's boxes show no labels).
            Assert.Equal({"Print", "Print"}, Running.Boxes)
            Running.Boxes.Clear()
            Running.Click(form.mnuFile_pagesetup)
            ' Page setup produces a single box titled Error.
            Assert.Equal({"Error"}, Running.Boxes)
            Running.Click(form.mnuFile_printpreview)
            ' Running.Previewed records each document handed to the preview, which must include
            ' this editor's PrintDocument.
            Assert.Contains(page.PrintSettings.PrintDocument, Running.Previewed)
            ' ButtonItem1 opens frm_print, and its preview shows the same PrintDocument.
            Running.Click(form.ButtonItem1)
            Dim print = Application.OpenForms.OfType(Of frm_print).Single()
            Assert.Same(page.PrintSettings.PrintDocument, print.preview.Document)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub PrintOptionsShowTheStoredValuesAndStoreNoTitleAsOff()
        Dim form = Running.Start()
        ' The settings file is edited after the form starts, so the dialog must read it when
        ' shown, which gives "Old True".
        Dim settings = XElement.Load(Running.SettingsPath)
        settings.Element("k-1050527044").Value = "Old"
        settings.Element("k-1050527077").Value = "k-1050492643"
        settings.Save(Running.SettingsPath)
        Try
            Dim page = Running.NewDocument(form, "page", ".html")
            Dim options = NewOptionsDialog()
            Dim shown As String = Nothing
            AddHandler options.Shown, Sub()
                                          shown = options.txt_print_title.Text & " " & options.chk_print_linenumbers.Checked
                                          options.txt_print_title.Text = ""
                                          options.btn_ok.PerformClick()
                                      End Sub
            Running.Click(form.mnuFile_printsettings)
            Assert.Equal("Old True", shown)
            ' An emptied title is stored as the placeholder value, not as an empty string.
            Assert.Equal("k-1050527102", XElement.Load(Running.SettingsPath).Element("k-1050527044").Value)
            Running.Click(form.mnuFile_print)
            ' Print turns that stored value back into an empty DocumentTitle.
            Assert.Equal("", page.PrintSettings.DocumentTitle)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
