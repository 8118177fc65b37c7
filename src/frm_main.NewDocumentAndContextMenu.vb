' Builds new editor tabs and runs the editor's right-click menu. add_new_document creates a tab
' named from the project file name and extension, fills it with a SyntaxEditor, and applies the
' font and the editor options checked in the menus. It then wires the editor's events and selects
' the tab, and picks the language definition and starting text from how the tab title ends. Every
' menu handler here acts on each SyntaxEditor among the selected tab's attached controls.
' OnEditorPopupOpening enables buttons and adds shortcuts, and ClearEditMenuState undoes both, so
' the enable and disable steps only work as a pair.
Imports System.IO
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Document Functions"
    Public Sub add_new_document()
        ' The title is a plain join with no separator added, for example "index" and ".html" give
        ' "index.html", so the extension combo's text must carry its own dot for the dotted checks
        ' further down to match.
        Dim new_title As String = Me.project_txt_file_name.Text & Me.project_cbo_file_extension.Text
        Dim newxsyn As SyntaxEditor
        Dim newtab As DevComponents.DotNetBar.SuperTabItem = Me.TabStrip.CreateTab(new_title)
        newxsyn = New SyntaxEditor()
        With newxsyn
            .Dock = DockStyle.Fill
            ' CSng throws if the size combo's text is not a number, for example an empty string,
            ' so such text is not used.
            If IsNumeric(Me.mnu_cbo_fontsize.Text) AndAlso CSng(Me.mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(Me.mnu_cbo_font.Text, CSng(Me.mnu_cbo_fontsize.Text))
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The one shared context menu conmnu_xsyn is attached through conmnu_holder to each
            ' new editor rather than built per editor.
            Me.conmnu_holder.SetContextMenuEx(newxsyn, Me.conmnu_xsyn)
            If Me.mnuEditor_line.Checked Then
                .CurrentLineHighlightingVisible = True
            End If
            If Me.mnuEditor_linenumbers.Checked Then
                .LineNumberMarginVisible = True
            End If
            If Me.mnuEditor_wordwrap.Checked Then
                .WordWrap = CType(-1, WordWrapType)
            End If
            ' Indentation guides are the one option switched off when unchecked; every other
            ' option is only switched on when checked, so an unchecked option keeps the editor's
            ' default.
            If Not Me.mnuEditor_indentation.Checked Then
                .IndentationGuidesVisible = False
            End If
            If Me.mnuEditor_glyphs.Checked Then
                .WordWrapGlyphVisible = True
            End If
            If Me.mnuEditor_tabs.Checked Then
                .Document.AutoConvertTabsToSpaces = True
            End If
            .RendererResolved.CurrentLineHighlightExtendsToMargins = True
        End With
        ' Each new editor gets its own subscriptions to the form's shared handlers, so every open
        ' tab reports selection, focus and typing to the same methods.
        AddHandler newxsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler newxsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler newxsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler newxsyn.KeyTyped, AddressOf xSynKeyTyped
        ' The editor goes into the tab's panel before the tab is selected, so from here on
        ' SelectedTab.Text equals new_title and the checks below read it.
        newtab.AttachedControl.Controls.Add(newxsyn)
        Me.TabStrip.SelectedTab = newtab

        ' These are independent If blocks matched with case-sensitive EndsWith, so "Index.HTML"
        ' loads no language; only the vbhtml check lowercases first, so "page.VBHTML" still
        ' matches it.
        If Me.TabStrip.SelectedTab.Text.EndsWith(".css") Then
            Me.sbar_lbl_doctype.Text = "Css and Css3"
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\css.xml", 0)
        End If
        If Me.TabStrip.SelectedTab.Text.EndsWith(".html") Then
            Me.sbar_lbl_doctype.Text = "HTML"
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\html.xml", 0)
        End If

        ' "php" and "aspx" are matched without a leading dot, so any title ending in those
        ' letters, such as "notesphp", takes this branch.
        If Me.TabStrip.SelectedTab.Text.EndsWith("php") Then
            Me.sbar_lbl_doctype.Text = "Php5"
            ' The template text is set before the language loads; templates are read from
            ' BaseFolder while language files come from the application's startup folder.
            newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\phpdefault.txt")
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\php.xml", 0)
        End If

        If Me.TabStrip.SelectedTab.Text.EndsWith("aspx") Then
            Me.sbar_lbl_doctype.Text = "AspDotNet"
            newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\aspdefault.txt")
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\aspx.xml", 0)
        End If

        If Me.TabStrip.SelectedTab.Text.EndsWith(".xml") Then
            Me.sbar_lbl_doctype.Text = "Xml and Html"
            newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\xmldefault.txt")
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\xml.xml", 0)
        End If

        If Me.TabStrip.SelectedTab.Text.ToLower.EndsWith("vbhtml") Then
            Me.sbar_lbl_doctype.Text = "xhtml"
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\xml.xml", 0)
        End If

        If Me.TabStrip.SelectedTab.Text.EndsWith(".java") Then
            Me.sbar_lbl_doctype.Text = "Class File"
            newxsyn.Text = LoadDecrypted(BaseFolder & "")
            newxsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\langs\classfile.xml", 0)
        End If

        ' Runs after the extension checks, so a matching ActionScript entry replaces any template
        ' set above, and cbo_flashtypes is set to the same entry. Text matching no Case changes
        ' nothing here.
        If Me.tbxFileType.Enabled = True Then
            Select Case Me.tbxFileType.Text
                Case ".Native ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flashdefault.txt")
                    Me.cbo_flashtypes.Text = ".Native ActionScript"
                Case ".Argument ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_argument.txt")
                    Me.cbo_flashtypes.Text = ".Argument ActionScript"
                Case ".Parameter ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_parameter.txt")
                    Me.cbo_flashtypes.Text = ".Parameter ActionScript"
                Case ".Integer ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_integers.txt")
                    Me.cbo_flashtypes.Text = ".Integer ActionScript"
                Case ".Constant ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_constants.txt")
                    Me.cbo_flashtypes.Text = ".Constant ActionScript"
                Case ".Constraint ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_constraints.txt")
                    Me.cbo_flashtypes.Text = ".Constraint ActionScript"
                Case ".Variable ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_variable.txt")
                    Me.cbo_flashtypes.Text = ".Variable ActionScript"
                Case ".Method ActionScript"
                    newxsyn.Text = LoadDecrypted(BaseFolder & "\default_templates\flash_method.txt")
                    Me.cbo_flashtypes.Text = ".Method ActionScript"
            End Select

        End If
        settings_cancel_file()
        ' Clearing Modified after the template text is loaded means a new document does not start
        ' out counted as changed.
        newxsyn.Document.Modified = False
        newxsyn.Focus()
    End Sub
    ''' <summary>
    ''' Only turns buttons on; undo, redo, paste, cut, copy and delete are never disabled here, so
    ''' they depend on ClearEditMenuState having reset them. The indicator buttons are set both
    ''' ways. The loop casts every attached control to SyntaxEditor, so the panel must hold only the
    ''' editor.
    ''' </summary>
    Private Sub OnEditorPopupOpening(sender As Object, e As DevComponents.DotNetBar.PopupOpenEventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            If editor.Document.UndoRedo.CanUndo Then
                Me.btn_undoredoXsyn_undo.Enabled = True
            End If
            If editor.Document.UndoRedo.CanRedo Then
                Me.btn_undoredoXsyn_redo.Enabled = True
            End If
            If Clipboard.ContainsText Then
                Me.btn_undoredoXsyn_paste.Enabled = True
            End If
            If editor.SelectedView.Selection.Length > 0 Then
                Me.btn_undoredoXsyn_cut.Enabled = True
                Me.btn_undoredoXsyn_copy.Enabled = True
                Me.btn_undoredoXsyn_delete.Enabled = True
            End If
            ' The clear buttons are enabled when either line indicators or span indicator layers
            ' exist; both counts are always evaluated because Or does not short-circuit.
            If editor.Document.LineIndicators.Count > 0 Or editor.Document.SpanIndicatorLayers.Count > 0 Then

                Me.btn_undoredoXsyn_clearline_indicators.Enabled = True
                Me.btn_undoredoXsyn_clearmarks.Enabled = True
            Else
                Me.btn_undoredoXsyn_clearline_indicators.Enabled = False
                Me.btn_undoredoXsyn_clearmarks.Enabled = False
            End If
            ' Shortcuts are added each time the menu opens, and clear_shortcuts_conmnuxsyn removes
            ' them again; select all is bound to Ctrl+5.
            Me.btn_undoredoXsyn_undo.Shortcuts.Add(eShortcut.CtrlZ)
            Me.btn_undoredoXsyn_redo.Shortcuts.Add(eShortcut.CtrlY)
            Me.btn_undoredoXsyn_copy.Shortcuts.Add(eShortcut.CtrlC)
            Me.btn_undoredoXsyn_cut.Shortcuts.Add(eShortcut.CtrlX)
            Me.btn_undoredoXsyn_paste.Shortcuts.Add(eShortcut.CtrlV)
            Me.btn_undoredoXsyn_delete.Shortcuts.Add(eShortcut.Del)
            Me.btn_formatSyntaxEditor_deleteline.Shortcuts.Add(eShortcut.CtrlShiftC)
            Me.btn_formatSyntaxEditor_deleteblanklines.Shortcuts.Add(eShortcut.CtrlShiftL)
            Me.btn_undoredoXsyn_selectall.Shortcuts.Add(eShortcut.Ctrl5)
        Next

    End Sub
    ''' <summary>
    ''' Shortcuts are removed first, then the six edit buttons are disabled, which returns them to
    ''' the state OnEditorPopupOpening expects before it enables them.
    ''' </summary>
    Private Sub ClearEditMenuState(sender As Object, e As System.EventArgs)
        clear_shortcuts_conmnuxsyn()
        Me.btn_undoredoXsyn_undo.Enabled = False
        Me.btn_undoredoXsyn_redo.Enabled = False
        Me.btn_undoredoXsyn_cut.Enabled = False
        Me.btn_undoredoXsyn_copy.Enabled = False
        Me.btn_undoredoXsyn_paste.Enabled = False
        Me.btn_undoredoXsyn_delete.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears the same nine buttons that OnEditorPopupOpening adds shortcuts to; a button added to
    ''' one list must be added to the other.
    ''' </summary>
    Public Sub clear_shortcuts_conmnuxsyn()
        Me.btn_undoredoXsyn_undo.Shortcuts.Clear()
        Me.btn_undoredoXsyn_redo.Shortcuts.Clear()
        Me.btn_undoredoXsyn_copy.Shortcuts.Clear()
        Me.btn_undoredoXsyn_cut.Shortcuts.Clear()
        Me.btn_undoredoXsyn_paste.Shortcuts.Clear()
        Me.btn_undoredoXsyn_delete.Shortcuts.Clear()
        Me.btn_formatSyntaxEditor_deleteline.Shortcuts.Clear()
        Me.btn_formatSyntaxEditor_deleteblanklines.Shortcuts.Clear()
        Me.btn_undoredoXsyn_selectall.Shortcuts.Clear()
    End Sub
#End Region


#Region "XSYn Menu Items"
    ''' <summary>
    ''' Undo and redo go through the document's UndoRedo stack, the same state OnEditorPopupOpening
    ''' checks with CanUndo and CanRedo.
    ''' </summary>
    Private Sub UndoActiveEditor(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.Document.UndoRedo.Undo()
        Next
    End Sub

    Private Sub RedoActiveEditor(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.Document.UndoRedo.Redo()
        Next
    End Sub

    ''' <summary>
    ''' Cut only runs when the editor has selected text, matching how the popup enables cut only for
    ''' a non-empty selection.
    ''' </summary>
    Private Sub CutActiveSelection(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            If editor.SelectedView.SelectedText.Length > 0 Then
                editor.SelectedView.CutToClipboard()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts each editor's selected text on the system clipboard as plain text through
    ''' Clipboard.SetText rather than the editor's own clipboard call.
    ''' </summary>
    Private Sub CopyActiveSelection(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            Clipboard.SetText(editor.SelectedView.SelectedText.ToString)
        Next
    End Sub

    Private Sub PasteClipboardIntoEditor(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.SelectedView.PasteFromClipboard()
        Next
    End Sub

    ''' <summary>
    ''' Delete, DeleteLine and DeleteBlankLines each act on the editor's selected view, so their
    ''' effect follows the current caret and selection.
    ''' </summary>
    Private Sub DeleteActiveSelection(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.SelectedView.Delete()
        Next
    End Sub

    Private Sub DeleteActiveLine(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.SelectedView.DeleteLine()
        Next
    End Sub

    Private Sub DeleteActiveBlankLines(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.SelectedView.DeleteBlankLines()
        Next
    End Sub

    Private Sub NoOpHandlerOne(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub NoOpHandlerTwo(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub NoOpHandlerThree(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears both line indicators and span indicator marks, the two kinds of mark whose counts
    ''' decide whether the popup enables its clear buttons.
    ''' </summary>
    Private Sub ClearActiveTabIndicators(sender As System.Object, e As System.EventArgs)
        For Each editor As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            editor.Document.LineIndicators.Clear()
            editor.Document.FindReplace.ClearSpanIndicatorMarks()
        Next
    End Sub

    ''' <summary>
    ''' Walks every tab, not just the selected one. TryCast gives Nothing for an attached control
    ''' that is not a SuperTabControlPanel, and such tabs are skipped.
    ''' </summary>
    Private Sub ClearAllTabIndicators(sender As System.Object, e As System.EventArgs)
        For Each superTabItem As DevComponents.DotNetBar.SuperTabItem In Me.TabStrip.Tabs
            Dim panel As DevComponents.DotNetBar.SuperTabControlPanel = TryCast(superTabItem.AttachedControl, DevComponents.DotNetBar.SuperTabControlPanel)
            If panel IsNot Nothing Then
                For Each editor As SyntaxEditor In panel.Controls
                    editor.Document.LineIndicators.Clear()
                    editor.Document.FindReplace.ClearSpanIndicatorMarks()
                Next
            End If
        Next
    End Sub


#End Region

End Class
