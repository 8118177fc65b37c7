' Menu handlers for editor, explorer and docking options. Each one flips or sets a menu item,
' applies the change to live controls, and stores it in the XML settings file at
' _settingsFilePath. Every handler that stores a value uses the same cycle: load the whole file
' with XElement.Load, select the root's child elements under a looked-up name, write the new value
' into the first match, and save the whole file back. On/off toggles write the value from key
' -1050492643 when turning on and from key -1050527102 when turning off. The dock toggles share
' RecalcAllLayouts, and the four tab-position handlers share uncheck_mnuOptions_editorTabs so that
' only one position stays checked.
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits Office2007Form

#Region "options menu"

    ''' <summary>
    ''' Turns the word-wrap glyph on or off in every open editor, but only while word wrap itself is
    ''' checked. The new state is the inverse of the glyph menu item's previous Checked value, so
    ''' each click flips it.
    ''' </summary>
    Private Sub ToggleWordWrapGlyphs(sender As Object, e As EventArgs)
        ' The file is loaded before the word-wrap check, even though the message-only branch never
        ' saves it.
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529675))
                       Select data
        Dim toolbarCheck = mnuEditor_wordwrap.Checked
        ' Only when mnuEditor_wordwrap is checked does anything change. Otherwise only a message is
        ' shown, and neither the menu state nor the settings file is touched.
        If toolbarCheck = False Then
            MessageBoxEx.Show(StringLookup.ln(-1050529722), StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim objMenuItem = mnuEditor_glyphs
            Dim objAdded As Boolean = objMenuItem.Checked
            If objAdded = True Then
                objMenuItem.Checked = False
                ' The first matching element takes the off value. The root must already have a
                ' child under this name, since the query is indexed with no count check.
                xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
                ' Each tab's attached panel is searched, and the TryCast skips tabs whose
                ' AttachedControl is not a SuperTabControlPanel. The inner loop casts every child
                ' control to SyntaxEditor, so panels are expected to hold only editors.
                For Each tab As SuperTabItem In TabStrip.Tabs
                    Dim tabPanel As SuperTabControlPanel = TryCast(tab.AttachedControl, SuperTabControlPanel)
                    If tabPanel IsNot Nothing Then
                        For Each myControl As SyntaxEditor In tabPanel.Controls
                            myControl.WordWrapGlyphVisible = False
                        Next
                    End If
                Next
            Else
                objMenuItem.Checked = True
                xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
                For Each tab As SuperTabItem In TabStrip.Tabs
                    Dim tabPanel As SuperTabControlPanel = TryCast(tab.AttachedControl, SuperTabControlPanel)
                    If tabPanel IsNot Nothing Then
                        For Each myControl As SyntaxEditor In tabPanel.Controls
                            myControl.WordWrapGlyphVisible = True
                        Next
                    End If
                Next

            End If
            objMenuItem = Nothing
            ' The file is saved only in this branch, after the menu and all editors agree on the
            ' new state.
            doc.Save(_settingsFilePath)
        End If

    End Sub

    ''' <summary>
    ''' Flips the encoding option and enables or disables cmb_prj_textencoding to match, so the
    ''' combo box is usable exactly when the option is checked.
    ''' </summary>
    Private Sub ToggleEncodingOption(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529777))
                       Select data
        Dim objMenuItem = mnuEncodingOption
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
            cmb_prj_textencoding.Enabled = False
        Else
            objMenuItem.Checked = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
            cmb_prj_textencoding.Enabled = True
        End If
        objMenuItem = Nothing
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Rebuilds the font of every editor from both menu combo boxes, taking the family from
    ''' mnu_cbo_font and the size from mnu_cbo_fontsize, then stores only the family text.
    ''' </summary>
    Private Sub ApplyEditorFontName(sender As Object, e As EventArgs)
        For Each tab As SuperTabItem In TabStrip.Tabs
            Dim tabPanel As SuperTabControlPanel = TryCast(tab.AttachedControl, SuperTabControlPanel)
            If tabPanel IsNot Nothing Then
                ' The Try covers one tab panel at a time. If CSng cannot convert the size text,
                ' for example when the box is empty, the error message appears once per panel and
                ' the loop moves on to the next tab.
                Try
                    For Each myControl As SyntaxEditor In tabPanel.Controls
                        ' CSng parses with the current culture, so a size text of 10.5 becomes
                        ' 10.5 points only where the decimal separator is a dot.
                        myControl.Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))

                    Next
                Catch ex As Exception
                    MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Next
        ' The family is stored after the editors are updated, whether or not any panel raised an
        ' error.
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529294))
                       Select data
        xXMLdata(0).SetValue(mnu_cbo_font.Text)
        doc.Save(_settingsFilePath)

    End Sub

    ''' <summary>
    ''' Does the same font rebuild as ApplyEditorFontName, but without a Try. A size text that
    ''' cannot be converted throws out of this handler before the settings file is loaded, so
    ''' nothing is saved in that case.
    ''' </summary>
    Private Sub ApplyEditorFontSize(sender As Object, e As EventArgs)
        For Each tab As SuperTabItem In TabStrip.Tabs
            Dim tabPanel As SuperTabControlPanel = TryCast(tab.AttachedControl, SuperTabControlPanel)
            If tabPanel IsNot Nothing Then
                For Each myControl As SyntaxEditor In tabPanel.Controls

                    myControl.Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))

                Next
            End If
        Next
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529342))
            Select data
        ' This handler stores only the size text. The family is stored by
        ' ApplyEditorFontName under a different element.
        xXMLdata(0).SetValue(mnu_cbo_fontsize.Text)
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Shows or hides the browser dock bar together with its container and panel, after first
    ''' pinning it by clearing AutoHide. The menu item's prior Checked value decides the direction,
    ''' so the menu mark, the three controls and the stored value change together.
    ''' </summary>
    Private Sub ToggleBrowserDock(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529326))
            Select data

        dock_browser.AutoHide = False

        Dim objMenuItem = mnuWindow_browsermanager
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            Me.dock_browser.Visible = False
            Me.dock_browser_container.Visible = False
            Me.dock_browser_panel.Visible = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
        Else
            objMenuItem.Checked = True
            Me.dock_browser.Visible = True
            Me.dock_browser_container.Visible = True
            Me.dock_browser_panel.Visible = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
        End If
        objMenuItem = Nothing
        ' Layouts are recalculated after the visibility changes and before the save, so the dock
        ' sites reflect the new set of visible bars.
        RecalcAllLayouts()
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same pattern as ToggleBrowserDock, applied to the color dock bar, its container and panel,
    ''' and its own settings element.
    ''' </summary>
    Private Sub ToggleColorDock(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529369))
            Select data

        dock_color.AutoHide = False

        Dim objMenuItem = mnuWindow_colormanager
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            Me.dock_color.Visible = False
            Me.dock_color_container.Visible = False
            Me.dock_color_panel.Visible = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
        Else
            objMenuItem.Checked = True
            Me.dock_color.Visible = True
            Me.dock_color_container.Visible = True
            Me.dock_color_panel.Visible = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
        End If
        objMenuItem = Nothing
        RecalcAllLayouts()
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same pattern as ToggleBrowserDock, applied to the project dock bar, its container and panel,
    ''' and its own settings element.
    ''' </summary>
    Private Sub ToggleProjectDock(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050492664))
            Select data

        dock_project.AutoHide = False

        Dim objMenuItem = mnuWindow_projectmanager
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            Me.dock_project.Visible = False
            Me.dock_project_container.Visible = False
            Me.dock_project_panel.Visible = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
        Else
            objMenuItem.Checked = True
            Me.dock_project.Visible = True
            Me.dock_project_container.Visible = True
            Me.dock_project_panel.Visible = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
        End If
        objMenuItem = Nothing
        RecalcAllLayouts()
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same pattern as ToggleBrowserDock, applied to the snippit dock bar, its container and panel,
    ''' and its own settings element.
    ''' </summary>
    Private Sub ToggleSnippetsDock(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529398))
            Select data

        dock_snippit.AutoHide = False

        Dim objMenuItem = mnuWindow_snippitmanager
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            Me.dock_snippit.Visible = False
            Me.dock_snippit_container.Visible = False
            Me.dock_snippit_panel.Visible = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
        Else
            objMenuItem.Checked = True
            Me.dock_snippit.Visible = True
            Me.dock_snippit_container.Visible = True
            Me.dock_snippit_panel.Visible = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
        End If
        objMenuItem = Nothing
        RecalcAllLayouts()
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Unlike the other dock toggles, this one leaves AutoHide unchanged. Hiding calls Hide on the
    ''' bar alone, while showing makes the bar, container and panel visible and recalculates the
    ''' panel's layout before the shared RecalcAllLayouts.
    ''' </summary>
    Private Sub ToggleReferencesDock(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529377))
            Select data

        Dim objMenuItem = mnuWindow_referencelist
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            Me.dock_references.Hide()
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
        Else
            objMenuItem.Checked = True
            Me.dock_references.Visible = True
            Me.dock_refer_container.Visible = True
            Me.dock_refer_panel.Visible = True
            Me.dock_refer_panel.RecalcLayout()
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
        End If
        objMenuItem = Nothing
        RecalcAllLayouts()
        doc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' When the search panel is already visible, this acts only as a focus command: it moves focus
    ''' to findInput and changes neither the menu, the dock nor the settings file. The toggle below
    ''' runs only when the panel is not visible.
    ''' </summary>
    Private Sub ToggleSearchDock(sender As Object, e As EventArgs)
        If Me.dock_search_panel.Visible = True Then
            findInput.Focus()
        Else
            Dim doc As XElement = XElement.Load(_settingsFilePath)

            Dim xXMLdata = _
                From data As XElement In doc.Elements(StringLookup.ln(-1050529437))
                Select data

            ' Reaching the checked branch means the menu still reads shown while the panel is not
            ' visible. The bar is then hidden and the off value stored, so the menu and the
            ' settings agree again.
            If mnuWindow_search.Checked = True Then
                mnuWindow_search.Checked = False
                Me.dock_search.Hide()
                xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
            Else
                mnuWindow_search.Checked = True
                Me.dock_search.Visible = True
                Me.dock_search_container.Visible = True
                Me.dock_search_panel.Visible = True
                mnuWindow_search.Checked = True
                ' Layouts are recalculated before findInput takes focus.
                RecalcAllLayouts()
                xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
                findInput.Focus()
                ' Making findGoButton the form's AcceptButton means Enter on the form presses it
                ' from now on.
                Me.AcceptButton = findGoButton

            End If
            doc.Save(_settingsFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the layout of all eight dock sites and dock panels. The dock toggles call it after
    ''' every visibility change.
    ''' </summary>
    Private Sub RecalcAllLayouts()
        dock_top.RecalcLayout()
        dock_panel_left.RecalcLayout()
        dock_left.RecalcLayout()
        dock_right.RecalcLayout()
        dock_bottom.RecalcLayout()
        dock_panel_bottom.RecalcLayout()
        dock_panel_top.RecalcLayout()
        dock_panel_right.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Flips full-row selection in explorer_tree. Unlike the dock toggles, each branch saves the
    ''' file itself.
    ''' </summary>
    Private Sub ToggleFullRowSelect(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529412))
            Select data

        Dim objMenuItem = mnuOptions_expl_rowselect
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            explorer_tree.FullRowSelect = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
            doc.Save(_settingsFilePath)
        Else
            objMenuItem.Checked = True
            explorer_tree.FullRowSelect = True

            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
            doc.Save(_settingsFilePath)
        End If
        objMenuItem = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as ToggleFullRowSelect, driving explorer_tree.ShowLines.
    ''' </summary>
    Private Sub ToggleTreeLines(sender As Object, e As EventArgs)
        Dim doc As XElement = XElement.Load(_settingsFilePath)

        Dim xXMLdata = _
            From data As XElement In doc.Elements(StringLookup.ln(-1050529468))
            Select data

        Dim objMenuItem = mnuOptions_expl_lines
        Dim objAdded As Boolean = objMenuItem.Checked
        If objAdded = True Then
            objMenuItem.Checked = False
            explorer_tree.ShowLines = False
            xXMLdata(0).SetValue(StringLookup.ln(-1050527102))
            doc.Save(_settingsFilePath)
        Else
            objMenuItem.Checked = True
            explorer_tree.ShowLines = True
            xXMLdata(0).SetValue(StringLookup.ln(-1050492643))
            doc.Save(_settingsFilePath)
        End If
        objMenuItem = Nothing
    End Sub

    ''' <summary>
    ''' Clears all four tab-position menu items. Each SetTabStrip handler calls it before checking
    ''' its own item, which keeps exactly one position checked.
    ''' </summary>
    Public Sub uncheck_mnuOptions_editorTabs()
        mnuOptions_editorTabs_bottom.Checked = False
        mnuOptions_editorTabs_left.Checked = False
        mnuOptions_editorTabs_right.Checked = False
        mnuOptions_editorTabs_top.Checked = False
    End Sub

    ''' <summary>
    ''' Clicking the position that is already checked does nothing, so the item cannot be unchecked
    ''' and the file is not rewritten. Otherwise the menu marks change first, then the position
    ''' value is saved, and only then is TabStrip realigned.
    ''' </summary>
    Private Sub SetTabStripTop(sender As Object, e As EventArgs)
        Dim objCheck = mnuOptions_editorTabs_top.Checked
        If objCheck = True Then

        Else
            uncheck_mnuOptions_editorTabs()
            mnuOptions_editorTabs_top.Checked = True
            Dim doc As XElement = XElement.Load(_settingsFilePath)
            ' All four position handlers write to this same element. Only the stored value and the
            ' alignment differ between them.
            Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529452))
                           Select data
            xXMLdata(0).SetValue(StringLookup.ln(-1050529511))
            doc.Save(_settingsFilePath)
            TabStrip.TabAlignment = eTabStripAlignment.Top
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SetTabStripTop, for the right-hand position.
    ''' </summary>
    Private Sub SetTabStripRight(sender As Object, e As EventArgs)
        Dim objCheck = mnuOptions_editorTabs_right.Checked
        If objCheck = True Then

        Else
            uncheck_mnuOptions_editorTabs()
            mnuOptions_editorTabs_right.Checked = True
            Dim doc As XElement = XElement.Load(_settingsFilePath)
            Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529452))
                           Select data
            xXMLdata(0).SetValue(StringLookup.ln(-1050529524))
            doc.Save(_settingsFilePath)
            TabStrip.TabAlignment = eTabStripAlignment.Right
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SetTabStripTop, for the bottom position.
    ''' </summary>
    Private Sub SetTabStripBottom(sender As Object, e As EventArgs)
        Dim objCheck = mnuOptions_editorTabs_bottom.Checked
        If objCheck = True Then

        Else
            uncheck_mnuOptions_editorTabs()
            mnuOptions_editorTabs_bottom.Checked = True
            Dim doc As XElement = XElement.Load(_settingsFilePath)
            Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529452))
                           Select data
            xXMLdata(0).SetValue(StringLookup.ln(-1050529488))
            doc.Save(_settingsFilePath)
            TabStrip.TabAlignment = eTabStripAlignment.Bottom
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SetTabStripTop, for the left-hand position.
    ''' </summary>
    Private Sub SetTabStripLeft(sender As Object, e As EventArgs)
        Dim objCheck = mnuOptions_editorTabs_left.Checked
        If objCheck = True Then

        Else
            uncheck_mnuOptions_editorTabs()
            mnuOptions_editorTabs_left.Checked = True
            Dim doc As XElement = XElement.Load(_settingsFilePath)
            Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050529452))
                           Select data
            xXMLdata(0).SetValue(StringLookup.ln(-1050529478))
            doc.Save(_settingsFilePath)
            TabStrip.TabAlignment = eTabStripAlignment.Left
        End If

    End Sub

#End Region

#Region "profiles"
    ''' <summary>
    ''' Lets the user pick a project database file, stores its full path in the settings file, then
    ''' reloads projects and snippets.
    ''' </summary>
    Private Sub ChooseProjectDatabase(sender As Object, e As EventArgs)
        ' The form's shared open_file_dialog is reused, so title, file name and filter are set on
        ' every call and stay set for its next user.
        Dim objPic As OpenFileDialog = open_file_dialog
        objPic.Title = StringLookup.ln(-1050529516)
        objPic.FileName = StringLookup.ln(-1050528062)
        objPic.Filter = StringLookup.ln(-1050528042)
        If objPic.ShowDialog() = DialogResult.OK Then
            Dim doc As XElement = XElement.Load(_settingsFilePath)
            Dim xXMLdata = From data As XElement In doc.Elements(StringLookup.ln(-1050491157))
                           Select data
            ' The chosen name is lowercased before GetFullPath resolves it, so the stored value is
            ' the lowercased absolute path.
            xXMLdata(0).SetValue(System.IO.Path.GetFullPath(objPic.FileName.ToLower.ToString()))
            doc.Save(_settingsFilePath)
            ' Both loads run after the save. Cancelling the dialog skips the save, the reloads and
            ' the confirmation.
            load_projects()
            load_snippets()
            MessageBoxEx.Show(StringLookup.ln(-1050528127), StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        objPic = Nothing
    End Sub

    Private Sub OpenAppFolder(sender As Object, e As EventArgs)
        Try
            ' Opens a location built by appending a looked-up suffix to the application's startup
            ' folder, and Process.Start hands it to the shell.
            Process.Start(Application.StartupPath & StringLookup.ln(-1050528140))
        Catch ex As Exception
            ' Any failure from Process.Start is shown as the exception's message followed by a
            ' looked-up text, and the handler then returns normally.
            MessageBoxEx.Show(ex.Message.ToString() & StringLookup.ln(-1050528161), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Empty handler, so an event attached to it runs no code.
    ''' </summary>
    Private Sub DoNothing(sender As Object, e As EventArgs)

    End Sub
#End Region

End Class
