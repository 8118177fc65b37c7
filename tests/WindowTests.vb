''' <summary>
''' Closing, styles, dock windows, the tab strip side and the explorer options (each
''' remembered at the next start), and the dialogs of the Options and Help menus.
''' </summary>
Public Class WindowTests
    ''' <summary>The program started again on the settings file as the last run left it.</summary>
    Private Shared Function Restart(form As frm_main) As frm_main
        ' Close queues Yes and disposes every open form. A bare New frm_main then starts without
        ' Running.Start, so the shipped settings file is not copied back and the new form reads
        ' what the last run wrote.
        Running.Close(form)
        form = New frm_main()
        form.Show()
        Running.Pump()
        Return form
    End Function

    ''' <summary>
    ''' This returns the indices of the checked items, in order. For example, if only the third of
    ''' six items is checked the result is {2}, so comparing it with {i} asserts that exactly item i
    ''' is checked.
    ''' </summary>
    Private Shared Function Checked(items As IEnumerable(Of DevComponents.DotNetBar.ButtonItem)) As Integer()
        Return Enumerable.Range(0, items.Count).Where(Function(i) items(i).Checked).ToArray()
    End Function

    <Fact>
    Public Sub EachStyleChecksOnlyItselfAppliesItsStyleAndComesBackAtTheNextStart()
        Dim form = Running.Start()
        ' The item list is a function of the form because Restart replaces the form, and each pass
        ' must read the items of the current instance. The styles array is index-aligned with the
        ' items.
        Dim items = Function(f As frm_main) {f.mnuStyle_blue, f.mnuStyle_silver, f.mnuStyle_black, f.mnuStyle_vista, f.mnuStyle_win7, f.mnuStyle_darkblue}
        Dim styles = {DevComponents.DotNetBar.eStyle.Office2010Blue, DevComponents.DotNetBar.eStyle.Office2010Silver, DevComponents.DotNetBar.eStyle.Office2010Black,
                      DevComponents.DotNetBar.eStyle.Office2007VistaGlass, DevComponents.DotNetBar.eStyle.Windows7Blue, DevComponents.DotNetBar.eStyle.VisualStudio2010Blue}
        Try
            ' Each pass clicks item i and checks its style and its single check mark. It then
            ' restarts and checks both again, and the restarted form carries on into the next
            ' pass.
            For i = 0 To 5
                Running.Click(items(form)(i))
                Assert.Equal(styles(i), form.styler.ManagerStyle)
                Assert.Equal({i}, Checked(items(form)))
                form = Restart(form)
                Assert.Equal(styles(i), form.styler.ManagerStyle)
                Assert.Equal({i}, Checked(items(form)))
            Next
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachDockShowsHidesAndClosesWithItsItemAndComesBackAsLeft()
        Dim form = Running.Start()
        Dim items = Function(f As frm_main) {f.mnuWindow_browsermanager, f.mnuWindow_colormanager, f.mnuWindow_projectmanager, f.mnuWindow_snippitmanager, f.mnuWindow_referencelist, f.mnuWindow_search}
        Dim docks = Function(f As frm_main) {f.dock_browser, f.dock_color, f.dock_project, f.dock_snippit, f.dock_references, f.dock_search}
        ' This returns the indices of the visible docks in the same order as the items, so it can
        ' be compared directly with Checked.
        Dim shown = Function(f As frm_main) Enumerable.Range(0, 6).Where(Function(i) docks(f)(i).Visible).ToArray()
        Try
            ' Shipped: the browser and the find docks are off.
            Assert.Equal({1, 2, 3, 4}, shown(form))
            Assert.Equal({1, 2, 3, 4}, Checked(items(form)))
            ' Both of these docks start hidden, so each click shows its dock, giving docks 0 to 5
            ' all shown.
            Running.Click(form.mnuWindow_browsermanager)
            Running.Click(form.mnuWindow_search)
            Assert.Same(form.search_btn_findnext, form.AcceptButton)
            For Each d In docks(form).Skip(1)
                ' CloseBar closes docks 1 to 5 as their close buttons do. The item checks must
                ' follow the docks, not just the clicks.
                d.CloseBar()
            Next
            Assert.Equal({0}, shown(form))
            Assert.Equal({0}, Checked(items(form)))
            ' After those closes, the test expects the settings element named settings to read
            ' none.
            Assert.Equal("none", XElement.Load(Running.SettingsPath).Element("settings").Value)
            form = Restart(form)
            Assert.Equal({0}, shown(form))
            Assert.Equal({0}, Checked(items(form)))
            ' Only dock 0 is shown here, so clicking all six items in order hides it and shows
            ' docks 1 to 5. That gives {1, 2, 3, 4, 5}.
            For Each item In items(form)
                Running.Click(item)
            Next
            Assert.Equal({1, 2, 3, 4, 5}, shown(form))
            Assert.Equal({1, 2, 3, 4, 5}, Checked(items(form)))
            ' While the find dock is shown, its item only puts the cursor in the find box.
            Running.Click(form.mnuWindow_search)
            ' A second click on the find item must not toggle it off.
            Assert.True(form.dock_search.Visible AndAlso form.mnuWindow_search.Checked)
            form = Restart(form)
            Assert.Equal({1, 2, 3, 4, 5}, shown(form))
            Assert.Equal({1, 2, 3, 4, 5}, Checked(items(form)))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheTabSideAndTheExplorerOptionsComeBackAsChosen()
        Dim form = Running.Start()
        Dim items = Function(f As frm_main) {f.mnuOptions_editorTabs_top, f.mnuOptions_editorTabs_right, f.mnuOptions_editorTabs_bottom, f.mnuOptions_editorTabs_left}
        Dim sides = {DevComponents.DotNetBar.eTabStripAlignment.Top, DevComponents.DotNetBar.eTabStripAlignment.Right, DevComponents.DotNetBar.eTabStripAlignment.Bottom, DevComponents.DotNetBar.eTabStripAlignment.Left}
        Try
            Assert.True(form.explorer_tree.FullRowSelect AndAlso form.explorer_tree.ShowLines)
            ' Both explorer options start on, so one click each turns them off. The asserts inside
            ' the loop show they stay off across every restart.
            Running.Click(form.mnuOptions_expl_rowselect)
            Running.Click(form.mnuOptions_expl_lines)
            Assert.False(form.explorer_tree.FullRowSelect OrElse form.explorer_tree.ShowLines)
            ' The sides are visited in the order 3, 2, 1, 0, so each click changes the side from
            ' the previous one. The loop ends on Top, which makes the later click on Top a click
            ' on the already checked item.
            For Each i In {3, 2, 1, 0}
                Running.Click(items(form)(i))
                Assert.Equal(sides(i), form.document_tab.TabAlignment)
                Assert.Equal({i}, Checked(items(form)))
                form = Restart(form)
                Assert.Equal(sides(i), form.document_tab.TabAlignment)
                Assert.Equal({i}, Checked(items(form)))
                Assert.False(form.mnuOptions_expl_rowselect.Checked OrElse form.mnuOptions_expl_lines.Checked)
                Assert.False(form.explorer_tree.FullRowSelect OrElse form.explorer_tree.ShowLines)
            Next
            ' The checked side again changes nothing.
            Dim before = File.GetLastWriteTimeUtc(Running.SettingsPath)
            Running.Click(form.mnuOptions_editorTabs_top)
            ' An unchanged last write time shows that clicking the checked side writes nothing to
            ' the settings file.
            Assert.Equal(before, File.GetLastWriteTimeUtc(Running.SettingsPath))
            Running.Click(form.mnuOptions_expl_lines)
            Assert.True(form.explorer_tree.ShowLines)
            ' Turning lines back on must store this value under its key in the settings file.
            Assert.Equal(StringLookup.ln(-1050492643), Running.Setting(-1050529468))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndOptionsOpenTheirDialogsAndNewFileOpensTheProjectDock()
        Dim form = Running.Start()
        Try
            ' A fresh Options dialog, free of handlers other tests left on the default instance.
            Global.Webstract.My.MyProject.Forms.frm_options = Nothing
            Running.Boxes.Clear()
            Running.Click(form.mnuHelp_about)
            Running.Click(form.mnuEditor_intellisense)
            Running.Click(form.mnuOptions_lang)
            ' Each modal box adds one entry to Boxes: its title, then its labels' texts, joined by
            ' " | ". Settings alone means that window has no labels.
            Assert.Equal(3, Running.Boxes.Count)
            Assert.StartsWith("About Webstract | Webstract ", Running.Boxes(0))
            Assert.EndsWith("Installation " & New Placeholder().ah(), Running.Boxes(0))
            Assert.StartsWith("Options | ", Running.Boxes(1))
            Assert.Equal("Settings", Running.Boxes(2))
            ' Opened again after a view option changed, the settings window shows the file as it is now.
            Running.Click(form.mnuEditor_wordwrap)
            Running.Click(form.mnuOptions_lang)
            ' The settings window is opened a second time after the word-wrap click. Its single
            ' text box must contain this element, which shows it reads the file as it is now
            ' rather than as first loaded.
            Assert.Contains("<k-1050529670>k-1050492643</k-1050529670>", Global.Webstract.My.MyProject.Forms.settings.Controls.OfType(Of TextBox).Single().Text)
            ' The program folder's hidden name is no file: the error is said.
            Running.Click(form.mnuHelp_help)
            ' The extra pump gives the error box time to appear and be answered before the last
            ' entry of Boxes is read.
            Running.Pump()
            Assert.EndsWith(StringLookup.ln(-1050528161), Running.Boxes.Last())
            Assert.StartsWith(StringLookup.ln(-1050504047), Running.Boxes.Last())
            ' The project dock is shown at the start, so this click hides it. The new-file context
            ' item must then bring it back checked, with the new-file group expanded and its OK
            ' button as the form's AcceptButton.
            Running.Click(form.mnuWindow_projectmanager)
            Running.Click(form.conmnu_expl_file)
            Assert.True(form.dock_project.Visible AndAlso form.mnuWindow_projectmanager.Checked)
            Assert.Equal(StringLookup.ln(-1050492643), Running.Setting(-1050492664))
            Assert.True(form.project_split_new.Expanded AndAlso form.project_group_file.Visible)
            Assert.Same(form.project_btn_file_ok, form.AcceptButton)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSizeAndAsksAboutUnsavedDocuments()
        Dim form = Running.Start()
        Try
            Dim file = Path.Combine(Path.GetTempPath(), "unsaved.html")
            IO.File.WriteAllText(file, "<p>")
            Dim drop = Sub()
                           ' Dropping a file is done by invoking the protected OnDragDrop of the
                           ' tab strip's header, with a FileDrop data object naming the temp file.
                           ' This opens the file in a new tab.
                           Dim strip = form.document_tab.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "TabHeaderStrip")
                           Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                           strip.GetType().GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(strip, {e})
                       End Sub
            drop()
            ' Changing the editor's text marks the dropped document as modified.
            form.document_tab.SelectedTab.AttachedControl.Controls(0).Text = "<p>changed"
            form.Size = New Size(900, 650)
            ' File > Exit: No stays; Yes goes on to the closing questions, where No and No stay.
            For Each replies In {New DialogResult() {DialogResult.No}, New DialogResult() {DialogResult.Yes, DialogResult.No, DialogResult.No}, New DialogResult() {DialogResult.No, DialogResult.No}}
                Running.Boxes.Clear()
                For Each r In replies : Running.Answers.Enqueue(r) : Next
                If replies.Length = 2 Then form.Close() Else Running.Click(form.mnuFile_exit)
                Running.Pump()
                Assert.Equal(replies.Length, Running.Boxes.Count)
                Assert.True(form.Visible)
            Next
            ' Not saving, then really exiting, closes.
            Running.Answers.Enqueue(DialogResult.No)
            Running.Answers.Enqueue(DialogResult.Yes)
            form.Close()
            Running.Pump()
            Assert.False(form.Visible)
            ' The file still holds its first text because No was given to saving.
            Assert.Equal("<p>", IO.File.ReadAllText(file))
            ' The next start, on the same settings file, opens at the saved size.
            form = Restart(form)
            ' The size set before the close is read back from the settings file by the restarted
            ' form.
            Assert.Equal(New Size(900, 650), form.Size)
            ' Nothing modified, not saving closes; saving first writes the modified document and closes.
            For Each answer In {DialogResult.No, DialogResult.Yes}
                ' On the Yes pass the form was closed by the No pass, so it is restarted before
                ' the file is dropped again. Only the Yes pass modifies the document, and each
                ' pass queues only one answer.
                If answer = DialogResult.Yes Then form = Restart(form)
                drop()
                If answer = DialogResult.Yes Then form.document_tab.SelectedTab.AttachedControl.Controls(0).Text = "<p>saved"
                Running.Answers.Enqueue(answer)
                form.Close()
                Running.Pump()
                Assert.False(form.Visible)
            Next
            ' Only the Yes pass writes the modified text to the dropped file.
            Assert.Equal("<p>saved", IO.File.ReadAllText(file))
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
