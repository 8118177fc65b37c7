''' <summary>
''' The status bar, the editor context menu, the editor view options, the language menu, typing
''' and the HTML language, run through frm_main as the program joins them: documents are opened
''' by dropping a file on the tab strip, keys go through the editor's text box as the message loop
''' sends them, the context menu opens on a right click.
''' </summary>
Public Class EditorTests
    ''' <summary>
    ''' Instance members that are not public. The helpers use these flags to reach the protected
    ''' Control methods OnDragDrop, WndProc, OnMouseUp and OnKeyDown, and the non-public "Strip"
    ''' field of DotNetBar items, through reflection.
    ''' </summary>
    Private Const Hidden = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
    ''' <summary>
    ''' These are the standard Win32 key-down and character message ids. Press routes them
    ''' differently: WM_CHAR goes straight to WndProc, while WM_KEYDOWN first gets the
    ''' PreProcessMessage stage.
    ''' </summary>
    Private Const WM_KEYDOWN = &H100, WM_CHAR = &H102

    ''' <summary>Drops a file holding the text on the tab strip; returns the editor of its tab.</summary>
    Private Shared Function Open(form As frm_main, name As String, Optional text As String = "") As ActiproSoftware.SyntaxEditor.SyntaxEditor
        ' The file is written to the user's Documents folder, and any earlier file of that name is
        ' overwritten, so each call starts from the given text.
        Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), name)
        IO.File.WriteAllText(file, text)
        ' The FileDrop data holds just this one path, with Copy as both the allowed and the chosen
        ' effect, as when a file is dropped from the shell.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected, so it is invoked by reflection on document_tab; this raises the
        ' same DragDrop event that a real drop would.
        GetType(Control).GetMethod("OnDragDrop", Hidden).Invoke(form.document_tab, {drop})
        Running.Pump()
        ' This relies on the dropped document becoming the selected tab, with the editor as the
        ' first child of its attached control; anything else fails the cast.
        Return CType(form.TabStrip.SelectedTab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
    End Function

    ''' <summary>Sends a key message to the editor's text box: key downs pass the command keys first.</summary>
    Private Shared Sub Press(editor As Control, msg As Integer, code As Integer)
        ' The editor's first child is taken as the box that receives keys; the tests also cast it
        ' to TextBox to set the selection.
        Dim box As Control = editor.Controls(0)
        ' wParam carries the virtual key code for WM_KEYDOWN or the UTF-16 code unit for WM_CHAR;
        ' lParam stays zero.
        Dim m = Message.Create(box.Handle, msg, New IntPtr(code), IntPtr.Zero)
        ' Because OrElse short-circuits, WM_CHAR never reaches PreProcessMessage. A key down
        ' reaches WndProc only when PreProcessMessage returns False, so keys handled as command
        ' keys (Escape, Insert and others) are consumed first, as the message loop does.
        If msg = WM_CHAR OrElse Not box.PreProcessMessage(m) Then GetType(Control).GetMethod("WndProc", Hidden).Invoke(box, New Object() {m})
        Running.Pump(5)
    End Sub

    ''' <summary>
    ''' One WM_CHAR is sent per character, with AscW giving the code unit; no key downs are sent, so
    ''' typing never passes the command-key stage.
    ''' </summary>
    Private Shared Sub Type(editor As Control, text As String)
        For Each c In text
            Press(editor, WM_CHAR, AscW(c))
        Next
    End Sub

    ''' <summary>
    ''' The context menu is opened from the text box's MouseUp, so only a right-button mouse up at
    ''' (5, 5) is raised, with no mouse down.
    ''' </summary>
    Private Shared Sub RightClick(editor As Control)
        GetType(Control).GetMethod("OnMouseUp", Hidden).Invoke(editor.Controls(0), {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        Running.Pump()
    End Sub

    ''' <summary>Clicks an item of an open pop-up menu as the mouse does (the pop-up closes first).</summary>
    Private Shared Sub Choose(item As DevComponents.DotNetBar.BaseItem)
        ' The ToolStripItem kept in the item's non-public "Strip" field is clicked with
        ' PerformClick, which runs the item's click handling as a mouse click would.
        CType(GetType(DevComponents.DotNetBar.BaseItem).GetField("Strip", Hidden).GetValue(item), ToolStripItem).PerformClick()
        Running.Pump()
    End Sub

    <Fact>
    Public Sub StatusBarFollowsTheEditorAndTheKeys()
        Dim form = Running.Start()
        Try
            ' "ab" & vbLf & "cd" puts a at 0, b at 1, the line feed at 2, c at 3 and d at 4.
            Dim ed = Open(form, "status.sql", "ab" & vbLf & "cd")
            CType(ed.Controls(0), TextBox).Select(4, 1)
            Running.Pump(30)
            Assert.Equal(StringLookup.ln(-1050519833) & "2" & StringLookup.ln(-1050519824) & "3", form.sbar_lbl_editor_line.Text)
            ' Two lines and five characters, because the line feed is counted along with a, b, c
            ' and d.
            Assert.Equal(StringLookup.ln(-1050519859) & "2" & StringLookup.ln(-1050519841) & "5", form.sbar_lbl_char_lines_count.Text)
            Assert.Equal(StringLookup.ln(-1050519889) & "1", form.sbar_lbl_sel.Text)
            ' The label is blanked and focus is moved away and back, so the check proves that
            ' gaining focus alone rewrites the line and column.
            form.sbar_lbl_editor_line.Text = ""
            form.search_txt_search.Focus()
            ed.Focus()
            Assert.Equal(StringLookup.ln(-1050519833) & "2" & StringLookup.ln(-1050519824) & "3", form.sbar_lbl_editor_line.Text)

            ' Insert goes through the key-down path and toggles overwrite mode; the label text,
            ' its bold font and the editor's OverwriteMode all follow each press.
            Press(ed, WM_KEYDOWN, Keys.Insert)
            Assert.Equal("Overwrite", form.sbar_lbl_ins.Text)
            Assert.True(form.sbar_lbl_ins.Font.Bold AndAlso ed.OverwriteMode)
            Press(ed, WM_KEYDOWN, Keys.Insert)
            Assert.Equal("Insert", form.sbar_lbl_ins.Text)
            Assert.False(form.sbar_lbl_ins.Font.Bold OrElse ed.OverwriteMode)
            ' Mono's My.Computer.Keyboard reports CapsLock and NumLock off.
            Assert.Equal(My.Computer.Keyboard.CapsLock, form.sbar_lbl_caps.Font.Bold)
            ' Only the bold state of the Caps Lock and Num Lock labels follows the keyboard, so
            ' the test compares it with whatever the keyboard reports.
            Assert.Equal(My.Computer.Keyboard.NumLock, form.sbar_lbl_num.Font.Bold)

            ' The New menu item expands the project split. Escape, sent to the editor, then
            ' collapses it, so Escape is acted on before the editor itself sees the key.
            Running.Click(form.mnuFile_new)
            Assert.True(form.project_split_new.Expanded)
            Press(ed, WM_KEYDOWN, Keys.Escape)
            Assert.False(form.project_split_new.Expanded)
        Finally
            ' The form is closed in Finally so that a failed assertion still leaves no form open
            ' for the next test.
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ContextMenuEditsTheCurrentDocument()
        Dim form = Running.Start()
        Try
            ' The middle line is empty, which gives "delete empty lines" exactly one line to
            ' remove.
            Dim ed = Open(form, "menu.sql", "one" & vbLf & vbLf & "two")
            ' In a fresh document with no selection and no edit, undo, cut, copy, delete and both
            ' clear-mark items are disabled.
            RightClick(ed)
            Assert.False(form.conmnu_xsyn_undo.Enabled OrElse form.conmnu_xsyn_cut.Enabled OrElse form.conmnu_xsyn_copy.Enabled)
            Assert.False(form.conmnu_xsyn_del_del.Enabled OrElse form.conmnu_xsyn_markers.Enabled OrElse form.conmnu_xsyn_markers_all.Enabled)
            ' Removing the empty line joins the text into "one" & vbLf & "two".
            Choose(form.conmnu_xsyn_del_empline)
            Assert.Equal("one" & vbLf & "two", ed.Text)

            ' Selecting "one" enables cut, copy and delete. Undo is enabled too, because the
            ' empty-line deletion counted as an edit, while redo stays disabled.
            CType(ed.Controls(0), TextBox).Select(0, 3)
            RightClick(ed)
            Assert.True(form.conmnu_xsyn_undo.Enabled AndAlso form.conmnu_xsyn_cut.Enabled AndAlso form.conmnu_xsyn_copy.Enabled AndAlso form.conmnu_xsyn_del_del.Enabled)
            Assert.False(form.conmnu_xsyn_redo.Enabled)
            ' Cutting takes "one" off the first line, leaving the line feed, and puts "one" on the
            ' clipboard.
            Choose(form.conmnu_xsyn_cut)
            Assert.Equal(vbLf & "two", ed.Text)
            Assert.Equal("one", Clipboard.GetText())

            ' After the cut nothing is selected, so cut and delete turn off while paste turns on,
            ' because the clipboard holds text.
            RightClick(ed)
            Assert.False(form.conmnu_xsyn_cut.Enabled OrElse form.conmnu_xsyn_del_del.Enabled)
            Assert.True(form.conmnu_xsyn_paste.Enabled)
            ' Two pastes at offset 0 insert "one" twice, giving "oneone" before the line feed.
            Choose(form.conmnu_xsyn_paste)
            RightClick(ed)
            Choose(form.conmnu_xsyn_paste)
            Assert.Equal("oneone" & vbLf & "two", ed.Text)
            RightClick(ed)
            ' One undo removes only the second paste, and redo becomes enabled and puts that paste
            ' back.
            Choose(form.conmnu_xsyn_undo)
            Assert.Equal("one" & vbLf & "two", ed.Text)
            RightClick(ed)
            Assert.True(form.conmnu_xsyn_redo.Enabled)
            Choose(form.conmnu_xsyn_redo)
            Assert.Equal("oneone" & vbLf & "two", ed.Text)

            ' "one" is selected again and copied, which leaves the text unchanged; deleting that
            ' selection then turns "oneone" back into "one".
            CType(ed.Controls(0), TextBox).Select(0, 3)
            RightClick(ed)
            Choose(form.conmnu_xsyn_copy)
            RightClick(ed)
            Choose(form.conmnu_xsyn_del_del)
            Assert.Equal("one" & vbLf & "two", ed.Text)
            ' Deleting the selection does not touch the clipboard, which still holds the copied
            ' "one".
            Assert.Equal("one", Clipboard.GetText())
            RightClick(ed)
            ' "Delete current line" removes the caret's line together with its line break, leaving
            ' only "two".
            Choose(form.conmnu_xsyn_del_curline)
            Assert.Equal("two", ed.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ClearMarksActsOnThisOrEveryDocument()
        Dim form = Running.Start()
        Try
            ' Searching for "x" in "x x" gives two matches, each marked with a
            ' CurrentStatementSpanIndicator; these are the two indicators counted below.
            Dim options As New ActiproSoftware.SyntaxEditor.FindReplaceOptions With {.FindText = "x"}
            Dim first = Open(form, "first.sql", "x x")
            first.SelectedView.FindReplace.MarkAll(options, GetType(ActiproSoftware.SyntaxEditor.CurrentStatementSpanIndicator))
            Dim second = Open(form, "second.sql", "x")
            ' While only the first document carries marks, both clear-mark items stay disabled, so
            ' their state follows the current document alone.
            RightClick(second)
            Assert.False(form.conmnu_xsyn_markers.Enabled OrElse form.conmnu_xsyn_markers_all.Enabled)
            second.SelectedView.FindReplace.MarkAll(options, GetType(ActiproSoftware.SyntaxEditor.CurrentStatementSpanIndicator))
            RightClick(second)
            Assert.True(form.conmnu_xsyn_markers.Enabled AndAlso form.conmnu_xsyn_markers_all.Enabled)
            ' Clearing in this document leaves the first document's two indicators in place.
            Choose(form.conmnu_xsyn_markers)
            Assert.Empty(second.Document.SpanIndicatorLayers.SelectMany(Function(l) l.Indicators))
            Assert.Equal(2, first.Document.SpanIndicatorLayers.SelectMany(Function(l) l.Indicators).Count())
            second.SelectedView.FindReplace.MarkAll(options, GetType(ActiproSoftware.SyntaxEditor.CurrentStatementSpanIndicator))
            RightClick(second)
            ' Clear-all empties the indicator layers of every open document, the first as well as
            ' the current one.
            Choose(form.conmnu_xsyn_markers_all)
            Assert.Empty(first.Document.SpanIndicatorLayers.Concat(second.Document.SpanIndicatorLayers).SelectMany(Function(l) l.Indicators))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ViewOptionsApplyToEveryEditorAndComeBackAtTheNextStart()
        Dim form = Running.Start()
        ' The font name is declared outside the Try so that the second form, created later, can be
        ' checked against it.
        Dim font As String = Nothing
        Try
            Dim editors = {Open(form, "one.sql"), Open(form, "two.sql")}
            ' Each click toggles one option from its starting state. Afterwards the three view
            ' aids are off, and tabs-to-spaces, word wrap, wrap glyphs and the encoding option are
            ' on. Word wrap is clicked before glyphs because glyphs are refused while wrap is off.
            For Each item In {form.mnuEditor_line, form.mnuEditor_linenumbers, form.mnuEditor_indentation, form.mnuEditor_tabs, form.mnuEditor_wordwrap, form.mnuEditor_glyphs, form.mnuEncodingOption}
                Running.Click(item)
            Next
            Dim fonts = form.mnu_cbo_font.ComboBoxEx
            ' The first listed font that differs from the current one is chosen, so the change is
            ' always visible.
            fonts.SelectedIndex = fonts.Items.IndexOf(fonts.Items.Cast(Of String).First(Function(f) f <> form.mnu_cbo_font.Text))
            font = form.mnu_cbo_font.Text
            ' Every open editor must take each option, not just the one in the selected tab.
            For Each ed In editors
                Assert.False(ed.CurrentLineHighlightingVisible OrElse ed.LineNumberMarginVisible OrElse ed.IndentationGuidesVisible)
                Assert.True(ed.Document.AutoConvertTabsToSpaces AndAlso ed.WordWrap <> ActiproSoftware.SyntaxEditor.WordWrapType.None AndAlso ed.WordWrapGlyphVisible)
                Assert.Equal(font, ed.Font.Name)
            Next
            Assert.True(form.cmb_prj_textencoding.Enabled)
            ' The chosen font name is saved under its setting key.
            Assert.Equal(font, Running.Setting(-1050529294))
        Finally
            Running.Close(form)
        End Try
        ' A second form, made after the first has closed, has to restore the ticks and the font
        ' from the saved settings.
        form = New frm_main()
        form.Show()
        Running.Pump()
        Try
            Assert.False(form.mnuEditor_line.Checked OrElse form.mnuEditor_linenumbers.Checked OrElse form.mnuEditor_indentation.Checked)
            Assert.True(form.mnuEditor_tabs.Checked AndAlso form.mnuEditor_wordwrap.Checked AndAlso form.mnuEditor_glyphs.Checked)
            Assert.True(form.mnuEncodingOption.Checked AndAlso form.cmb_prj_textencoding.Enabled)
            ' A document opened in this second form gets the restored options as well.
            Dim ed = Open(form, "three.sql")
            Assert.False(ed.CurrentLineHighlightingVisible OrElse ed.LineNumberMarginVisible OrElse ed.IndentationGuidesVisible)
            Assert.True(ed.Document.AutoConvertTabsToSpaces AndAlso ed.WordWrap <> ActiproSoftware.SyntaxEditor.WordWrapType.None AndAlso ed.WordWrapGlyphVisible)
            Assert.Equal(font, ed.Font.Name)
            ' Unticking the encoding option disables the encoding combo and saves its setting with
            ' the same value that the wrap settings use for off.
            Running.Click(form.mnuEncodingOption)
            Assert.False(form.mnuEncodingOption.Checked OrElse form.cmb_prj_textencoding.Enabled)
            Assert.Equal(StringLookup.ln(-1050527102), Running.Setting(-1050529777))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub WrapGlyphsNeedWordWrapAndHiddenSizesAreRefused()
        Dim form = Running.Start()
        Try
            Dim ed = Open(form, "wrap.sql")
            ' Asking for glyphs while word wrap is off shows a message box and leaves the glyph
            ' item unticked and the glyphs hidden.
            Running.Click(form.mnuEditor_glyphs)
            Assert.Contains(Running.Boxes, Function(b) b.Contains(StringLookup.ln(-1050529722)))
            Assert.False(form.mnuEditor_glyphs.Checked OrElse ed.WordWrapGlyphVisible)
            ' Turning word wrap on does not tick glyphs by itself, and the glyph setting stays
            ' saved as off.
            Running.Click(form.mnuEditor_wordwrap)
            Assert.False(form.mnuEditor_glyphs.Checked)
            Assert.Equal(StringLookup.ln(-1050527102), Running.Setting(-1050529675))
            ' With wrap on, glyphs can be ticked. Turning wrap off afterwards also clears the
            ' glyphs, and both settings are saved as off.
            Running.Click(form.mnuEditor_glyphs)
            Running.Click(form.mnuEditor_wordwrap)
            Assert.False(form.mnuEditor_glyphs.Checked OrElse ed.WordWrapGlyphVisible)
            Assert.Equal(StringLookup.ln(-1050527102), Running.Setting(-1050529670))
            Assert.Equal(StringLookup.ln(-1050527102), Running.Setting(-1050529675))
            ' The size list holds the hidden sizes, which are no numbers.
            Assert.Throws(Of InvalidCastException)(Sub() form.mnu_cbo_fontsize.SelectedIndex = 0)
            ' The failed selection leaves the saved font size at "10".
            Assert.Equal("10", Running.Setting(-1050529342))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenuLoadsTheHiddenDefinitionsIntoTheCurrentDocument()
        Dim form = Running.Start()
        Try
            ' Clicking a language while no document is open raises no exception.
            Running.Click(form.mnuEditor_langHTML)
            Dim ed = Open(form, "lang.sql")
            Dim items = {form.mnuEditor_langCSS, form.mnuEditor_langHTML, form.mnuEditor_langJS, form.mnuEditor_langPHP, form.mnuEditor_langXML}
            ' Each key belongs to the menu item at the same index and names the definition file
            ' that item loads.
            Dim keys = {-1050490973, -1050490939, -1050491022, -1050490987, -1050491041}
            For i = 0 To 4
                ' The loop variable is copied so that each lambda clicks its own item.
                Dim index = i
                ' The assertion expects the FileNotFoundException from loading the definition to
                ' arrive wrapped in TargetInvocationException, as Running.Click delivers it.
                Dim failure = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(items(index)))
                ' The missing path is the startup folder followed by the item's file name.
                Assert.Equal(Application.StartupPath & StringLookup.ln(keys(i)), CType(failure.InnerException, FileNotFoundException).FileName)
            Next
            ' Since all five loads failed, the document still has no language.
            Assert.Null(ed.Document.Language)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub CtrlAltKeysInsertTheirTextsAndTypingUpdatesTheStatusBar()
        Dim form = Running.Start()
        Try
            Dim ed = Open(form, "keys.sql", "ab")
            Dim box = CType(ed.Controls(0), TextBox)
            ' The caret is placed between "a" and "b".
            box.Select(1, 0)
            ' OnKeyDown is raised directly here, bypassing the message path. Ctrl+Alt+A and
            ' Ctrl+Alt+Shift+Q between them insert the single looked-up text at the caret.
            GetType(Control).GetMethod("OnKeyDown", Hidden).Invoke(box, {New KeyEventArgs(Keys.Control Or Keys.Alt Or Keys.A)})
            GetType(Control).GetMethod("OnKeyDown", Hidden).Invoke(box, {New KeyEventArgs(Keys.Control Or Keys.Alt Or Keys.Shift Or Keys.Q)})
            Dim text = "a" & StringLookup.ln(-1050519877) & "b"
            Assert.Equal(text, ed.Text)
            ' Save is disabled first so that the test can see typing enable it again.
            form.mnuFile_save.Enabled = False
            Type(ed, "z")
            ' The caret stays after the inserted text, so "z" lands just before the final "b".
            Assert.Equal(text.Insert(text.Length - 1, "z"), ed.Text)
            Assert.True(form.mnuFile_save.Enabled)
            Assert.Equal(StringLookup.ln(-1050519833) & "1" & StringLookup.ln(-1050519824) & (text.Length + 1), form.sbar_lbl_editor_line.Text)
            Assert.Equal(StringLookup.ln(-1050519859) & "1" & StringLookup.ln(-1050519841) & (text.Length + 1), form.sbar_lbl_char_lines_count.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub HtmlDocumentsListTheTopicOnTheTriggerWhenCompletionIsOn()
        ' The settings form outlives this test's main form, so the Finally resets its completion
        ' tick and topic.
        Dim options = ServiceLocator.getSettings()
        Dim form = Running.Start()
        Try
            Dim ed = Open(form, "page.html")
            ' A file ending in .html gets the HTML dynamic language as soon as it opens.
            Assert.IsType(Of Webstract_Html.HtmlDynamicSyntaxLanguage)(ed.Document.Language)
            ' Ticked in Options and cancelled, completion stays off; ticked and OK, it is on.
            Dim tick As EventHandler = Sub() options.chk_codecompletion.Checked = True
            ' The handler ticks completion every time Options is shown. The queued Cancel answers
            ' the first showing, so that tick is thrown away.
            AddHandler options.Shown, tick
            Running.Answers.Enqueue(DialogResult.Cancel)
            Running.Click(form.mnuEditor_intellisense)
            ' Options was shown as a dialog whose text starts with the settings form's title.
            Assert.Contains(Running.Boxes, Function(b) b.StartsWith(options.Text))
            Type(ed, "<")
            Assert.Empty(form.Controls.OfType(Of ListBox)())
            ' This second showing has no answer queued and is accepted, so the tick made by the
            ' handler takes effect.
            Running.Click(form.mnuEditor_intellisense)
            ' The handler is removed so that no later showing of Options is changed by it.
            RemoveHandler options.Shown, tick
            Type(ed, "<")
            ' The member list appears as a single ListBox on the form. Topic 0 gives 105 items
            ' using image 0, and topic 1 gives 120 items using image 1.
            Dim list = form.Controls.OfType(Of ListBox)().Single()
            Assert.Equal(105, list.Items.Count)
            Assert.Same(options.getIconImageList(), ed.IntelliPrompt.MemberList.ImageList)
            Dim item = CType(list.Items(0), ActiproSoftware.SyntaxEditor.IntelliPromptMemberListItem)
            Assert.Equal(StringLookup.GetString(-1050494647), item.Text)
            Assert.Equal(0, item.ImageIndex)
            ' Escape closes the list, so the next "<" opens a fresh list built from the new topic.
            Press(ed, WM_KEYDOWN, Keys.Escape)
            options.cbo_codecompletion_topic.SelectedIndex = 1
            Type(ed, "<")
            list = form.Controls.OfType(Of ListBox)().Single()
            Assert.Equal(120, list.Items.Count)
            Assert.Equal(1, CType(list.Items(0), ActiproSoftware.SyntaxEditor.IntelliPromptMemberListItem).ImageIndex)
            Press(ed, WM_KEYDOWN, Keys.Escape)
            ' Once completion is unticked, "<" inserts only the character.
            options.chk_codecompletion.Checked = False
            Type(ed, "<")
            Assert.Empty(form.Controls.OfType(Of ListBox)())
            ' Four "<" characters were typed and none was replaced by a completion.
            Assert.Equal("<<<<", ed.Text)
        Finally
            options.chk_codecompletion.Checked = False
            options.cbo_codecompletion_topic.SelectedIndex = 0
            Running.Close(form)
        End Try
    End Sub
End Class
