' Provides two kinds of menu actions for the main form: ones that write a snippet into the editor
' of the selected tab, and ones that open a new tab holding a SyntaxEditor filled from a template
' file. The insertion methods take their text from StringLookup, or read it with LoadDecrypted,
' and write it over the selection of every SyntaxEditor in the selected tab. The template methods
' read a file under BaseFolder with LoadDecrypted and build an editor. They apply the chosen font
' and the checked mnuEditor_ options to it and wire it to the shared xSyn handlers. Only then do
' they attach it to a tab from TabStrip.CreateTab, select that tab and set the status bar's
' document-type label.
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "JS"
    ''' <summary>
    ''' Writes the lookup string for key -1050526792 over the current selection. The doctype methods
    ''' that follow repeat these steps and differ only in that key.
    ''' </summary>
    Private Sub InsertDoctypeHtml5(ByVal sender As Object, ByVal e As EventArgs)
        ' With no tab open there is no editor to write into, so the user gets an error box and
        ' nothing is inserted.
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' For Each casts every child of the tab's container to SyntaxEditor, so that container
            ' must hold only SyntaxEditor controls or the cast throws InvalidCastException. If it
            ' holds several editors, each one receives the text.
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                ' The string does not depend on tb, so every editor in the tab receives identical
                ' text. It is still looked up again on each pass of the loop.
                Dim openString As String = StringLookup.GetString(-1050526792)
                ' Assigning SelectedText replaces whatever is selected in the editor's active
                ' view, so a selection made before the menu item was chosen is overwritten.
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050526846.
    ''' </summary>
    Private Sub InsertDoctype401Frame(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050526846)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050526914.
    ''' </summary>
    Private Sub InsertDoctype401Strict(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050526914)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050527521.
    ''' </summary>
    Private Sub InsertDoctype401Trans(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050527521)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050527672.
    ''' </summary>
    Private Sub InsertDoctypeXhtmlFrame(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050527672)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050527248.
    ''' </summary>
    Private Sub InsertDoctypeXhtmlStrict(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050527248)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertDoctypeHtml5, using key -1050527388.
    ''' </summary>
    Private Sub InsertDoctypeXhtmlTrans(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim openString As String = StringLookup.GetString(-1050527388)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    Private Sub InsertDoctypeXhtml11(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                ' This uses the same lookup key as InsertDoctypeXhtmlFrame, so both actions insert
                ' identical text.
                Dim openString As String = StringLookup.GetString(-1050527672)
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Follows the same guard and loop as the doctype methods, but the inserted text is read from a
    ''' file instead of coming straight from StringLookup.
    ''' </summary>
    Private Sub InsertPersonalFolderPathIntoTabs(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.GetString(-1050527107), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For Each tb As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                ' The path is the user's Documents folder with the looked-up string appended by
                ' plain concatenation, so any directory separator must be part of that string. The
                ' file is read through LoadDecrypted once for each editor the loop visits.
                Dim openString As String = LoadDecrypted(System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & StringLookup.GetString(-1050525980))
                tb.SelectedView.SelectedText = openString
            Next
        End If
    End Sub
#End Region
#Region "NewDocument"
    ''' <summary>
    ''' Opens a new tab whose editor holds a template read from BaseFolder. Unlike the other
    ''' template methods, it sets no Tag, context menu, split type or language definition. It wires
    ''' only SelectionChanged and GotFocus and leaves out the key handlers, and it is the only one
    ''' that focuses the editor.
    ''' </summary>
    Private Sub OpenHtaccessTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As String = StringLookup.GetString(-1050485559)
        ' CreateTab makes the tab item titled with s. The editor is attached to it only further
        ' down, once fully configured.
        Dim si As SuperTabItem = TabStrip.CreateTab(s)
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            ' CSng parses the size with the current culture and throws on non-numeric text, and a
            ' size of zero or less makes the Font constructor throw, so neither is used.
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                ' The font family is taken from mnu_cbo_font as typed, and the size from the
                ' already checked mnu_cbo_fontsize text.
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The template text goes straight into the editor, and nothing records where it came
            ' from.
            .Text = LoadDecrypted(BaseFolder & StringLookup.GetString(-1050525991))
            ' Each option is switched on only when its menu item is checked. An unchecked item
            ' leaves the editor's own default, so none of these lines ever turns an option off.
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            ' Tab conversion is set on the editor's Document rather than on the editor itself.
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        ' The handlers are wired before the editor joins the tab, so the GotFocus raised by
        ' ta1.Focus() at the end already reaches xSynGotFocus.
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        ' Adding the editor to the tab's AttachedControl makes it one of the controls the
        ' insertion methods above enumerate.
        si.AttachedControl.Controls.Add(ta1)
        ' The tab is selected before Focus is called, because WinForms moves focus only to a
        ' control that can take it, and that requires the control to be visible.
        TabStrip.SelectedTab = si
        ' Each template method writes its own lookup string to the status label after selecting
        ' the new tab.
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050492700)
        ta1.Focus()
    End Sub

    ''' <summary>
    ''' Shows EntryForm only when InputTextBox holds text. Any non-empty text passes the check,
    ''' including text made only of spaces.
    ''' </summary>
    Private Sub OpenFormIfTextEntered(ByVal sender As Object, ByVal e As EventArgs)

        If InputTextBox.Text <> String.Empty Then
            ' EnableCustomStyle is switched off on this form before EntryForm appears, and nothing
            ' here switches it back on.
            Me.EnableCustomStyle = False

            ' My.Forms.EntryForm is the project's default instance, so repeated clicks show that
            ' same instance while it exists. Show returns at once without waiting for the form to
            ' close.
            My.Forms.EntryForm.Show()
        Else

            ' With no input the user gets an information box and no form is shown.
            MessageBoxEx.Show(StringLookup.GetString(-1050526044), StringLookup.GetString(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The template is read before any tab exists, so if LoadDecrypted throws, no empty tab is left
    ''' behind.
    ''' </summary>
    Private Sub OpenCssTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim content As String = Me.LoadDecrypted(BaseFolder & StringLookup.GetString(-1050526100))
        Dim si As SuperTabItem = TabStrip.CreateTab(StringLookup.GetString(-1050526134))
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            ' DoEvents runs queued window messages in the middle of the With block. Any handler
            ' that runs then sees the new tab already created but still empty, since the editor is
            ' attached only later.
            Call Application.DoEvents()
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Line numbers are set straight from the menu's Checked state, which covers both the
            ' checked and the unchecked case. The conditional line further down only repeats the
            ' checked case.
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked
            .SplitType = CType(1, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
            ' The text is placed before the language definition is loaded further down.
            .Text = content
            ' Tag keeps the same path the content was read from, built from the same key.
            .Tag = BaseFolder & StringLookup.GetString(-1050526100)
            ' The shared conmnu_xsyn context menu is attached to this editor through the
            ' conmnu_holder extender.
            conmnu_holder.SetContextMenuEx(ta1, conmnu_xsyn)
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        ' KeyTyping and KeyTyped are wired here as well, which the editor from
        ' OpenHtaccessTemplate does not get.
        AddHandler ta1.KeyTyping, AddressOf xSynKeyTyping
        AddHandler ta1.KeyTyped, AddressOf xSynKeyTyped
        ' The language definition is read from an XML file under the application's startup folder.
        ' OpenCssTemplate, OpenLoremTemplate, OpenJsTemplate, OpenPhpTemplate and OpenXmlTemplate
        ' all use the same lookup key for that path, so their tabs share one definition.
        ta1.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.GetString(-1050490939), 0)
        ' The fully configured editor joins the tab only now, after text, options, handlers and
        ' language are in place.
        si.AttachedControl.Controls.Add(ta1)
        TabStrip.SelectedTab = si
        ' No Focus call follows, so keyboard focus stays wherever it was before the tab opened.
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050526117)
    End Sub

    ''' <summary>
    ''' Same steps as OpenCssTemplate, but with its own file, title and status keys and without the
    ''' DoEvents call.
    ''' </summary>
    Private Sub OpenLoremTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim content As String = Me.LoadDecrypted(BaseFolder & StringLookup.GetString(-1050526163))
        Dim si As SuperTabItem = TabStrip.CreateTab(StringLookup.GetString(-1050526206))
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked
            .SplitType = CType(1, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
            .Text = content
            ' As in OpenCssTemplate, Tag repeats the path of the loaded file.
            .Tag = BaseFolder & StringLookup.GetString(-1050526163)
            conmnu_holder.SetContextMenuEx(ta1, conmnu_xsyn)
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        AddHandler ta1.KeyTyping, AddressOf xSynKeyTyping
        AddHandler ta1.KeyTyped, AddressOf xSynKeyTyped
        ' Loads the same shared language definition as the other template methods.
        ta1.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.GetString(-1050490939), 0)
        si.AttachedControl.Controls.Add(ta1)
        TabStrip.SelectedTab = si
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050525718)
    End Sub

    ''' <summary>
    ''' Same steps as OpenLoremTemplate, with key -1050525752 for the file, -1050525778 for the
    ''' title and -1050525769 for the status label.
    ''' </summary>
    Private Sub OpenJsTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim content As String = Me.LoadDecrypted(BaseFolder & StringLookup.GetString(-1050525752))
        Dim si As SuperTabItem = TabStrip.CreateTab(StringLookup.GetString(-1050525778))
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked
            .SplitType = CType(1, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
            .Text = content
            ' Tag repeats the path the content was read from.
            .Tag = BaseFolder & StringLookup.GetString(-1050525752)
            conmnu_holder.SetContextMenuEx(ta1, conmnu_xsyn)
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        AddHandler ta1.KeyTyping, AddressOf xSynKeyTyping
        AddHandler ta1.KeyTyped, AddressOf xSynKeyTyped
        ta1.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.GetString(-1050490939), 0)
        si.AttachedControl.Controls.Add(ta1)
        TabStrip.SelectedTab = si
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050525769)
    End Sub

    ''' <summary>
    ''' Same steps as OpenCssTemplate, DoEvents call included, with key -1050525801 for the file and
    ''' -1050525836 for the title.
    ''' </summary>
    Private Sub OpenPhpTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim content As String = Me.LoadDecrypted(BaseFolder & StringLookup.GetString(-1050525801))
        Dim si As SuperTabItem = TabStrip.CreateTab(StringLookup.GetString(-1050525836))
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            ' As in OpenCssTemplate, queued messages run here while the new tab is still empty.
            Call Application.DoEvents()
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked
            .SplitType = CType(1, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
            .Text = content
            .Tag = BaseFolder & StringLookup.GetString(-1050525801)
            conmnu_holder.SetContextMenuEx(ta1, conmnu_xsyn)
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        AddHandler ta1.KeyTyping, AddressOf xSynKeyTyping
        AddHandler ta1.KeyTyped, AddressOf xSynKeyTyped
        ' Shares the language definition with the other template tabs.
        ta1.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.GetString(-1050490939), 0)
        si.AttachedControl.Controls.Add(ta1)
        TabStrip.SelectedTab = si
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050525860)
    End Sub

    ''' <summary>
    ''' Same steps as OpenPhpTemplate, with key -1050525898 for the file and -1050525930 for the
    ''' title.
    ''' </summary>
    Private Sub OpenXmlTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Dim content As String = Me.LoadDecrypted(BaseFolder & StringLookup.GetString(-1050525898))
        Dim si As SuperTabItem = TabStrip.CreateTab(StringLookup.GetString(-1050525930))
        Dim ta1 As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        With ta1
            .Dock = DockStyle.Fill
            ' Queued messages run here too, before the font is read from the menu combo boxes.
            Call Application.DoEvents()
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New System.Drawing.Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked
            .SplitType = CType(1, ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType)
            .Text = content
            ' Tag keeps the path the content was read from.
            .Tag = BaseFolder & StringLookup.GetString(-1050525898)
            conmnu_holder.SetContextMenuEx(ta1, conmnu_xsyn)
            If mnuEditor_line.Checked = True Then .CurrentLineHighlightingVisible = True
            If mnuEditor_linenumbers.Checked = True Then .LineNumberMarginVisible = True
            If mnuEditor_wordwrap.Checked = True Then .WordWrap = CType(-1, ActiproSoftware.SyntaxEditor.WordWrapType)
            If mnuEditor_indentation.Checked = True Then .IndentationGuidesVisible = True
            If mnuEditor_glyphs.Checked = True Then .WordWrapGlyphVisible = True
            If mnuEditor_tabs.Checked = True Then .Document.AutoConvertTabsToSpaces = True
        End With
        AddHandler ta1.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler ta1.GotFocus, AddressOf xSynGotFocus
        AddHandler ta1.KeyTyping, AddressOf xSynKeyTyping
        AddHandler ta1.KeyTyped, AddressOf xSynKeyTyped
        ' Uses the same language file as the other template methods, loaded after the text has
        ' been set.
        ta1.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.GetString(-1050490939), 0)
        si.AttachedControl.Controls.Add(ta1)
        TabStrip.SelectedTab = si
        ' The status label gets this method's own lookup string once the new tab is selected.
        sbar_lbl_doctype.Text = StringLookup.GetString(-1050526471)
    End Sub
#End Region
End Class
