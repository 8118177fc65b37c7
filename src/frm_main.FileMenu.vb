' Handles the File menu commands of the main form: opening a file into a new editor tab, saving it
' in place or under a new name, printing, page setup, exiting, and inserting markup at the
' selection. Each SyntaxEditor built here keeps its full path in Tag, and an empty Tag marks a
' document that has no path yet; the duplicate-open check, Save and the browser preview all read
' that Tag. File types are told apart by testing the tab caption or path against suffix strings
' from StringLookup.ln, so the caption being the file name is what lets later commands pick a
' filter, a language and a behaviour. Open and both saves end by setting the dock_browser caption
' from FindMatches over the editor text.
Imports System.IO
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Colors

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shows the open dialog, accepts only names ending in one of the listed suffixes, and then
    ''' either switches to a tab that already holds that path or builds a new editor tab, loads a
    ''' language for it and previews it in the browsers. A rejected suffix shows a message, and a
    ''' cancelled dialog does nothing.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The editor is created before the dialog is shown, but it is attached to a tab only when
        ' a new tab is built; after a cancel, a rejected suffix or a duplicate it is simply never
        ' added.
        Dim xSynEdit As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Dim xFileContent As String
        Dim item As DevComponents.DotNetBar.SuperTabItem
        Dim panel As DevComponents.DotNetBar.SuperTabControlPanel
        Dim xSynEdits As SyntaxEditor
        Dim xSearchResult As List(Of String)
        Dim search As String

        With open_file_dialog
            .Title = StringLookup.ln(-1050491223)
            ' Clearing FileName stops the previous choice from being offered again.
            .FileName = String.Empty
            .Filter = StringLookup.ln(-1050491256)
        End With

        If open_file_dialog.ShowDialog = DialogResult.OK Then
            Dim extension As String
            ' Despite its name, this holds the whole lowercased path, and the EndsWith tests run
            ' against it. The lowercasing is why a suffix typed in mixed case still matches.
            extension = open_file_dialog.FileName.ToLower

            If extension.EndsWith(StringLookup.ln(-1050492870)) Or _
            extension.EndsWith(StringLookup.ln(-1050492771)) Or _
            extension.EndsWith(StringLookup.ln(-1050492742)) Or _
            extension.EndsWith(StringLookup.ln(-1050492721)) Or _
            extension.EndsWith(StringLookup.ln(-1050492148)) Or _
            extension.EndsWith(StringLookup.ln(-1050492421)) Or _
            extension.EndsWith(StringLookup.ln(-1050492746)) Or _
            extension.EndsWith(StringLookup.ln(-1050492850)) Or _
            extension.EndsWith(StringLookup.ln(-1050492922)) Or _
            extension.EndsWith(StringLookup.ln(-1050485559)) Then
                ' Looks for an open tab whose editor Tag equals the chosen path exactly. The loop
                ' variable is typed SyntaxEditor, so every control on a panel must be an editor.
                ' The comparison is case-sensitive, so the same file reached through a differently
                ' cased path opens a second tab.
                For Each item In TabStrip().Tabs
                    panel = TryCast(item.AttachedControl, DevComponents.DotNetBar.SuperTabControlPanel)
                    If Not panel Is Nothing Then
                        For Each xSynEdits In panel.Controls
                            If CStr(xSynEdits.Tag) = open_file_dialog.FileName Then
                                TabStrip().SelectedTab = item
                                Exit Sub
                            End If
                        Next
                    End If
                Next

                ' Files with this suffix are read through LoadDecrypted; all other files are read
                ' as text.
                If open_file_dialog.FileName.ToLower.EndsWith(StringLookup.ln(-1050492922)) Then
                    xFileContent = LoadDecrypted(open_file_dialog.FileName)
                Else
                    ' ReadAllText detects the encoding from a byte order mark and falls back to
                    ' UTF-8.
                    xFileContent = File.ReadAllText(open_file_dialog.FileName)
                End If
                ' The caption is the bare file name. Every later suffix test in this file, and the
                ' default name in the save dialogs, reads this caption.
                Dim tab As DevComponents.DotNetBar.SuperTabItem = TabStrip().CreateTab(Path.GetFileName(open_file_dialog.FileName))

                With xSynEdit
                    .Dock = DockStyle.Fill
                    ' The font size is parsed from the combo text with CSng, which follows the
                    ' current culture. Non-numeric text would throw, so it is not used.
                    If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                        ' Font sizes are in points. For example, "10.5" under a culture that uses
                        ' a dot as the decimal sign gives a 10.5 pt font in the family named in
                        ' mnu_cbo_font.
                        .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
                    Else
                        ' A size that is no number, or not above zero, leaves the editor's own font.
                        MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    .Text = xFileContent
                    ' Tag is the key that both the duplicate check above and save_file use to find
                    ' this document's path.
                    .Tag = open_file_dialog.FileName
                    ' Each editor option is copied from its menu check mark only when the item is
                    ' checked; an unchecked item leaves the editor's default in place.
                    If mnuEditor_line.Checked Then
                        .CurrentLineHighlightingVisible = True
                    End If
                    If mnuEditor_linenumbers.Checked Then
                        .LineNumberMarginVisible = True
                    End If
                    If mnuEditor_wordwrap.Checked Then
                        .WordWrap = CType(-1, WordWrapType)
                    End If
                    If mnuEditor_indentation.Checked Then
                        .IndentationGuidesVisible = True
                    End If
                    If mnuEditor_glyphs.Checked Then
                        .WordWrapGlyphVisible = True
                    End If
                    If mnuEditor_tabs.Checked Then
                        .Document.AutoConvertTabsToSpaces = True
                    End If
                End With
                ' The handlers are attached once for each new editor, since each editor is created
                ' and added only here.
                AddHandler xSynEdit.SelectionChanged, AddressOf xSynSelectionChange
                AddHandler xSynEdit.GotFocus, AddressOf xSynGotFocus
                AddHandler xSynEdit.KeyTyping, AddressOf xSynKeyTyping
                AddHandler xSynEdit.KeyTyped, AddressOf xSynKeyTyped

                ' The tab is selected only after the editor has been added. The tests below read
                ' SelectedTab.Text, which must refer to this new tab.
                tab.AttachedControl.Controls.Add(xSynEdit)
                TabStrip().SelectedTab = tab

                conmnu_holder.SetContextMenuEx(xSynEdit, conmnu_xsyn)

                ' Each suffix test stands on its own rather than being an ElseIf, so a name that
                ' matched two suffixes would run both. The language definition is an XML file
                ' under the application's startup folder, and two of the suffixes share the same
                ' file and status text.
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050490939), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050490939), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492148)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492133)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050490973), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050491000)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050490987), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492746)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492788)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050491022), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492771)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492823)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050491022), 0)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492850)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492859)
                    xSynEdit.Document.LoadLanguageFromXml(Application.StartupPath + StringLookup.ln(-1050491041), 0)
                End If
                ' These last suffixes only set the status bar text and load no language, so their
                ' files open without a language definition.
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492922)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050491100)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050485559)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050491132)
                End If
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492870)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492879)
                End If
                ' Only three suffixes are previewed, and only while the browser dock is visible.
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Or TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Or TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                    If dock_browser.Visible = True Then
                        ' From here to the end of the method, any error, whether from either
                        ' browser or from FindMatches, moves on to the next statement.
                        On Error Resume Next
                        browser_ie.Navigate(CStr(xSynEdit.Tag))
                        browser_ff.Navigate(CStr(xSynEdit.Tag))
                        ' Each match overwrites the dock caption, so only the last one is kept.
                        ' For example, matches "A" and "B" leave the caption as the prefix plus
                        ' "B", and no matches leave it unchanged.
                        xSearchResult = FindMatches(StringLookup.ln(-1050500217), xSynEdit.Text)
                        For Each search In xSearchResult
                            dock_browser.Text = StringLookup.ln(-1050492487) + search
                        Next
                    End If
                End If
                ' Setting Text above marks the document as modified, so the flag is cleared after
                ' all setup and the new tab starts out unmodified.
                xSynEdit.Document.Modified = False

                xSynEdit.Focus()
            Else
                MessageBoxEx.Show(StringLookup.ln(-1050491680), _
                                                    StringLookup.ln(-1050491760), MessageBoxButtons.OK, _
                                                    MessageBoxIcon.Asterisk)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Saves every editor on the selected tab's panel. An editor with a path in Tag is written back
    ''' to that path. An editor with an empty Tag goes through the save dialog, and on OK it takes
    ''' the chosen path as its new Tag and caption.
    ''' </summary>
    Sub save_file()
        Dim xSynEdits As SyntaxEditor

        Dim xSearchResult As List(Of String)
        Dim search As String


        For Each xSynEdits In TabStrip().SelectedTab.AttachedControl.Controls
            ' An empty Tag means the document was never given a path, so this branch writes in
            ' place and the Else branch asks for one.
            If CStr(xSynEdits.Tag) <> "" Then
                ' The suffix test is lowercased like the one Open decrypts by, so an upper-case
                ' suffix is encrypted again.
                If CStr(xSynEdits.Tag).ToLower.EndsWith(StringLookup.ln(-1050492922)) Then
                    ' SaveFile writes the editor text with CR LF line endings. SaveEncrypted is
                    ' then given that file's text and path to write it again.
                    xSynEdits.Document.SaveFile(CStr(xSynEdits.Tag), LineTerminator.CarriageReturnNewline)
                    SaveEncrypted(File.ReadAllText(CStr(xSynEdits.Tag)), CStr(xSynEdits.Tag))
                Else
                    xSynEdits.Document.SaveFile(CStr(xSynEdits.Tag), LineTerminator.CarriageReturnNewline)
                End If
                xSynEdits.Document.Modified = False
                ' After an in-place save, the Save item is turned off and both browsers are
                ' refreshed, whatever the file's type.
                mnuFile_save.Enabled = False
                browser_ff.Reload()
                browser_ie.Refresh()
            Else
                With save_file_dialog
                    ' The filter is picked from the caption's suffix. The tests are independent,
                    ' so a later match wins, and a caption that matches none keeps whatever filter
                    ' the shared dialog had last.
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492148)) Then
                        .Filter = StringLookup.ln(-1050491789)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050485559)) Then
                        .Filter = StringLookup.ln(-1050491858)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Then
                        .Filter = StringLookup.ln(-1050491879)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Then
                        .Filter = StringLookup.ln(-1050491879)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492746)) Then
                        .Filter = StringLookup.ln(-1050491429)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492771)) Then
                        .Filter = StringLookup.ln(-1050491484)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                        .Filter = StringLookup.ln(-1050491499)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492870)) Then
                        .Filter = StringLookup.ln(-1050491584)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492850)) Then
                        .Filter = StringLookup.ln(-1050491609)
                    End If
                    ' The dialog offers the caption as the default file name.
                    .FileName = TabStrip().SelectedTab.Text
                    .Title = StringLookup.ln(-1050491626)
                    ' The dialog starts in the folder shown in the folder box when it holds text.
                    If GetFolderTextBox().Text <> String.Empty Then
                        .InitialDirectory = GetFolderTextBox().Text
                    Else
                        .InitialDirectory = String.Empty
                    End If
                    ' On OK the document is written and adopted under the new path. On cancel the
                    ' method jumps to end_func and skips the browser and caption updates for all
                    ' editors.
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        xSynEdits.Document.SaveFile(.FileName, LineTerminator.CarriageReturnNewline)
                        ' A new path with the encrypted suffix is encrypted too, as Save in place does.
                        If .FileName.ToLower.EndsWith(StringLookup.ln(-1050492922)) Then SaveEncrypted(File.ReadAllText(.FileName), .FileName)
                        ' Caption and Tag both take the new path, so the next Save writes in place
                        ' and the suffix tests see the new name.
                        TabStrip().SelectedTab.Text = Path.GetFileName(.FileName)
                        xSynEdits.Tag = .FileName
                        xSynEdits.Document.Modified = False
                        ' The tree is reloaded only when the file lands directly in the folder
                        ' shown in the folder box, by exact string match. For example, the folder
                        ' "C:\site" and the file "C:\site\a.x" match, because GetDirectoryName
                        ' returns "C:\site".
                        If Path.GetDirectoryName(CStr(xSynEdits.Tag)) = GetFolderTextBox().Text Then
                            load_files_explorer_tree()
                        End If
                    Else
                        GoTo end_func
                    End If
                End With
                If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Or _
                TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Or _
                TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                    If dock_browser.Visible = True Then
                        On Error Resume Next
                        browser_ie.Navigate(CStr(xSynEdits.Tag))
                        browser_ff.Navigate(CStr(xSynEdits.Tag))
                    End If
                End If
            End If
            ' This runs for both branches, so every save refreshes the dock caption from the
            ' editor text.
            xSearchResult = FindMatches(StringLookup.ln(-1050500217), xSynEdits.Text)
            For Each search In xSearchResult
                dock_browser.Text = StringLookup.ln(-1050492487) + search
            Next
        Next
        ' Exit Sub keeps the normal path from running into end_func, which only a cancel reaches.
        Exit Sub
end_func:
    End Sub

    ''' <summary>
    ''' Saves only when a tab exists, because save_file reads SelectedTab without a null check.
    ''' </summary>
    Private Sub SaveMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If TabStrip().Tabs.Count > 0 Then
            save_file()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Always asks for a path, even when the editor already has one in Tag. The dialog is the one
    ''' save_file uses, so its InitialDirectory and any filter not replaced below carry over from
    ''' the last save.
    ''' </summary>
    Private Sub SaveFileAs(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xSynEdits As SyntaxEditor
        Dim xSearchResult As List(Of String)
        Dim search As String

        If TabStrip().Tabs.Count > 0 Then
            For Each xSynEdits In TabStrip().SelectedTab.AttachedControl.Controls
                With save_file_dialog
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492148)) Then
                        .Filter = StringLookup.ln(-1050491789)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Then
                        .Filter = StringLookup.ln(-1050491879)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Then
                        .Filter = StringLookup.ln(-1050491879)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492746)) Then
                        .Filter = StringLookup.ln(-1050491429)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492771)) Then
                        .Filter = StringLookup.ln(-1050491484)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                        .Filter = StringLookup.ln(-1050491499)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492870)) Then
                        .Filter = StringLookup.ln(-1050491584)
                    End If
                    If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492850)) Then
                        ' For this suffix the filter and the title come from different lookup
                        ' entries than in save_file.
                        .Filter = StringLookup.ln(-1050527002)
                    End If

                    .FileName = TabStrip().SelectedTab.Text
                    .Title = StringLookup.ln(-1050527011)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        xSynEdits.Document.SaveFile(.FileName, LineTerminator.CarriageReturnNewline)
                        ' A new path with the encrypted suffix is encrypted too, as Save in place does.
                        If .FileName.ToLower.EndsWith(StringLookup.ln(-1050492922)) Then SaveEncrypted(File.ReadAllText(.FileName), .FileName)
                        TabStrip().SelectedTab.Text = Path.GetFileName(.FileName)
                        xSynEdits.Tag = .FileName
                        xSynEdits.Document.Modified = False
                        ' Here the folder text has a lookup prefix added before the exact
                        ' comparison with the file's directory.
                        If Path.GetDirectoryName(CStr(xSynEdits.Tag)) = StringLookup.ln(-1050527065) + GetFolderTextBox().Text Then
                            load_files_explorer_tree()
                        End If
                        If dock_browser.Visible = True Then
                            If TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Or _
                            TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Or _
                            TabStrip().SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                                ' Errors from either browser, and from anything after this point
                                ' in the method, move on to the next statement.
                                On Error Resume Next
                                browser_ie.Navigate(CStr(xSynEdits.Tag))
                                browser_ff.Navigate(CStr(xSynEdits.Tag))
                            End If
                        End If
                    Else
                        ' A cancelled dialog leaves the method at once, leaving caption, Tag and
                        ' the modified flag unchanged.
                        Exit Sub
                    End If
                    ' The explorer tree is reloaded after every confirmed Save As, whatever the
                    ' folder test above found.
                    load_files_explorer_tree()
                    xSynEdits.Focus()
                End With
                ' The dock caption keeps the last FindMatches result, as in OpenFile.
                xSearchResult = FindMatches(StringLookup.ln(-1050500217), xSynEdits.Text)
                For Each search In xSearchResult
                    dock_browser.Text = StringLookup.ln(-1050492487) + search
                Next
            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Prints each editor on the selected tab, after applying the title and line-number settings
    ''' read from the settings XML file. The file is loaded again on every call, so changes made in
    ''' the options form take effect at once.
    ''' </summary>
    Private Sub PrintDocument(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xDoc As XElement = XElement.Load(_settingsFilePath)
        Dim xSynEdits As SyntaxEditor

        If TabStrip().Tabs.Count > 0 Then
            For Each xSynEdits In TabStrip().SelectedTab.AttachedControl.Controls
                Dim xSynEdit As SyntaxEditor = xSynEdits
                ' The first child node of the title element is compared with a marker value; a
                ' match means no title, and any other value becomes the printed title.
                If xDoc.Descendants(StringLookup.ln(-1050527044)).Nodes(0).ToString = StringLookup.ln(-1050527102) Then
                    xSynEdit.PrintSettings.DocumentTitle = String.Empty
                Else
                    xSynEdit.PrintSettings.DocumentTitle = xDoc.Descendants(StringLookup.ln(-1050527044)).Nodes(0).ToString
                End If
                ' The line-number margin is shown only when that element's first node equals the
                ' lookup value.
                If xDoc.Descendants(StringLookup.ln(-1050527077)).Nodes(0).ToString = StringLookup.ln(-1050492643) Then
                    xSynEdit.PrintSettings.LineNumberMarginVisible = True
                Else
                    xSynEdit.PrintSettings.LineNumberMarginVisible = False
                End If
                If xDoc.Descendants(StringLookup.ln(-1050527122)).Nodes(0).ToString = StringLookup.ln(-1050492643) Then
                    Dim xPageCount As Integer = xSynEdit.PrintSettings.TotalPageCount
                    xPageCount.ToString()
                Else

                End If
                ' Printing happens only after the settings above have been applied to this editor.
                xSynEdit.Print(True, True)
            Next
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Shows a print preview of each editor on the selected tab. Only the title setting is read
    ''' here, so the preview keeps whatever margin setting the editor's print settings already hold.
    ''' </summary>
    Private Sub PrintPreviewDocument(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xDoc As XElement = XElement.Load(_settingsFilePath)
        Dim xSynEdits As SyntaxEditor


        If TabStrip().Tabs.Count > 0 Then
            For Each xSynEdits In TabStrip().SelectedTab.AttachedControl.Controls
                Dim xSynEdit As SyntaxEditor = xSynEdits

                If xDoc.Descendants(StringLookup.ln(-1050527044)).Nodes(0).ToString = StringLookup.ln(-1050527102) Then
                    xSynEdit.PrintSettings.DocumentTitle = String.Empty
                Else
                    xSynEdit.PrintSettings.DocumentTitle = xDoc.Descendants(StringLookup.ln(-1050527044)).Nodes(0).ToString
                End If
                xSynEdit.PrintPreview()
            Next
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Opens the options form modally, and only while at least one tab is open.
    ''' </summary>
    Private Sub ShowPrintOptions(ByVal sender As Object, ByVal e As System.EventArgs)
        If TabStrip().Tabs.Count > 0 Then
            My.Forms.frm_options.ShowDialog()
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


    ''' <summary>
    ''' Shows the page setup form for each editor on the selected tab, with this form as its owner.
    ''' </summary>
    Private Sub ShowPageSetup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xSynEdits As SyntaxEditor

        If TabStrip().Tabs.Count > 0 Then
            For Each xSynEdits In TabStrip().SelectedTab.AttachedControl.Controls
                xSynEdits.ShowPageSetupForm(Me)
            Next
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation only when tabs are open, without checking whether any document is
    ''' modified. Button2, which is No, is the default, so pressing Enter keeps the application
    ''' running.
    ''' </summary>
    Private Sub ExitApplication(ByVal sender As Object, ByVal e As EventArgs)
        If TabStrip().Tabs.Count > 0 Then
            If MessageBoxEx.Show(StringLookup.ln(-1050527148), _
                                                StringLookup.ln(-1050491937), MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Application.Exit()
        Else
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the current selection, or inserts at the caret when nothing is selected, with one
    ''' of two lookup strings chosen by the caption's suffix. Unlike the other commands, these
    ''' suffix tests are made on the caption as it stands, without lowercasing, so they are
    ''' case-sensitive.
    ''' </summary>
    Private Sub InsertMarkupAtSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xSynEdits As SyntaxEditor
        Dim message As String

        If TabStrip().Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim item As DevComponents.DotNetBar.SuperTabItem = TabStrip().SelectedTab

        ' The first group of suffixes gets one markup string and the second group gets another;
        ' any other suffix leaves the text unchanged.
        If item.Text.EndsWith(StringLookup.ln(-1050492742)) Or item.Text.EndsWith(StringLookup.ln(-1050526767)) Or item.Text.EndsWith(StringLookup.ln(-1050492850)) Then
            For Each xSynEdits In item.AttachedControl.Controls
                message = StringLookup.ln(-1050494647)
                ' Setting SelectedText on the active view replaces the selection with the string.
                xSynEdits.SelectedView.SelectedText = message
            Next

        ElseIf item.Text.EndsWith(StringLookup.ln(-1050492148)) Or item.Text.EndsWith(StringLookup.ln(-1050492421)) Or item.Text.EndsWith(StringLookup.ln(-1050492746)) Then
            For Each xSynEdits In item.AttachedControl.Controls
                message = StringLookup.ln(-1050526801)
                xSynEdits.SelectedView.SelectedText = message
            Next

        Else
            Exit Sub
        End If

    End Sub



End Class
