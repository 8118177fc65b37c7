' Opens, deletes, renames and drags files shown in the explorer tree, and turns each opened file
' into an editor tab. The two open handlers share one pattern. They first scan every tab's
' SyntaxEditor Tag for the node's full path, and reuse that tab if it matches. Otherwise they read
' the file, build an editor from the current menu settings, pick a language and status text from
' the tab title's ending, and wire the shared xSyn handlers. The full path kept in each editor's
' Tag is also what delete_files_folders checks before it removes anything. Drag handlers pass the
' target node to MoveItem through the tree's SelectedNode.
Imports System.IO
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frm_main
    Inherits Office2007Form

    ''' <summary>
    ''' Opens the clicked node's file in a tab, or brings forward the tab that already holds it. The
    ''' editor is created at the start even when the method exits early on a match.
    ''' </summary>
    Private Sub OpenTabOnNodeClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)

        Dim txtEditor As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Dim Tab_Panel_Control As SuperTabControlPanel
        Dim xTab As SuperTabItem
        Dim sinform As ActiproSoftware.SyntaxEditor.SyntaxEditor

        ' first loop: check if there is an already opened TAB that contains the item double clicked,
        ' if there is an already opened tab with the item that you have clicked on,
        ' select that tab, if not, we proceed to open a new tab.
        For Each xTab In TabStrip.Tabs
            ' Tabs whose attached control is not a SuperTabControlPanel are passed over. Every
            ' control inside a panel is read as a SyntaxEditor by the loop variable's type.
            Tab_Panel_Control = TryCast(xTab.AttachedControl, SuperTabControlPanel)
            If Not Tab_Panel_Control Is Nothing Then
                For Each sinform In Tab_Panel_Control.Controls
                    ' Matching is by full path string, so the same file reached through two
                    ' different node paths would get two tabs.
                    If CStr(sinform.Tag) = BuildFullPath(e.Node) Then
                        TabStrip.SelectedTab = xTab
                        Exit Sub
                    End If
                Next
            End If
        Next

        ' Only names ending in one of these nine suffixes are opened; any other node falls through
        ' and nothing happens. This test uses the node text as is, while the language checks below
        ' lower-case the tab title first.
        If e.Node.Text.EndsWith(StringLookup.ln(-1050492148)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492742)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050485559)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492721)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492746)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492771)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492421)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492870)) Or e.Node.Text.EndsWith(StringLookup.ln(-1050492850)) Then
            Dim Xpath As String
            Xpath = BuildFullPath(e.Node)

            Dim xdoc As String
            ' The whole file is read before the tab exists, so a missing or unreadable file raises
            ' here and no empty tab is left behind.
            xdoc = IO.File.ReadAllText(Xpath)

            Dim create_new_tab As SuperTabItem
            ' The tab title is the node text, and that title is what every suffix check after this
            ' point reads.
            create_new_tab = TabStrip.CreateTab(e.Node.Text)

            With txtEditor
                .Dock = DockStyle.Fill
                ' CSng throws on size text that is no number, so such text is not used.
                If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                    .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
                Else
                    ' A size that is no number, or not above zero, leaves the editor's own font.
                    MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                .Text = xdoc
                ' This full path is the key for the reuse scan above, the open-file guard in
                ' delete_files_folders, and the browser navigation below.
                .Tag = BuildFullPath(e.Node)
                If mnuEditor_line.Checked = True Then
                    .CurrentLineHighlightingVisible = True
                End If
                If mnuEditor_linenumbers.Checked = True Then
                    .LineNumberMarginVisible = True
                End If
                If mnuEditor_wordwrap.Checked = True Then
                    .WordWrap = CType(-1, WordWrapType)
                End If
                ' Guides are turned off when the menu item is unchecked; when it is checked, the
                ' editor's own setting is kept.
                If mnuEditor_indentation.Checked = False Then
                    .IndentationGuidesVisible = False
                End If
                If mnuEditor_glyphs.Checked = True Then
                    .WordWrapGlyphVisible = True
                End If
                If mnuEditor_tabs.Checked = True Then
                    .Document.AutoConvertTabsToSpaces = True
                End If
                ' Current-line highlighting is set to reach into the margins here;
                ' OpenSelectedNode does not set this.
                .RendererResolved.CurrentLineHighlightExtendsToMargins = True

            End With

            ' The editor is added and the tab selected before the suffix checks, because those
            ' checks read TabStrip.SelectedTab rather than the node.
            create_new_tab.AttachedControl.Controls.Add(txtEditor)
            TabStrip.SelectedTab = create_new_tab
            conmnu_holder.SetContextMenuEx(txtEditor, Me.conmnu_xsyn)

            ' Each ending sets the status label and loads a language definition from the
            ' application folder. Two pairs of endings share one definition file, and the checks
            ' are independent Ifs, not an ElseIf chain.
            If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490939), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490939), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492148))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492133)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490973), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050491000)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490987), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492746))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492788)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491022), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492771))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492823)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491022), 0)
            End If
            If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492850))) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492859)
                txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491041), 0)
            End If

            AddHandler txtEditor.SelectionChanged, AddressOf xSynSelectionChange
            AddHandler txtEditor.GotFocus, AddressOf xSynGotFocus
            AddHandler txtEditor.KeyTyping, AddressOf xSynKeyTyping
            AddHandler txtEditor.KeyTyped, AddressOf xSynKeyTyped

            ' These two endings only set the status label and load no language, so they open as
            ' plain text.
            If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050485559)) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050491132)
            End If

            If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492870)) Then
                sbar_lbl_doctype.Text = StringLookup.ln(-1050492879)
            End If

            ' A live preview is loaded only for these three endings, and only while the browser
            ' dock is showing.
            If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Or TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Or TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                If dock_browser.Visible = True Then
                    ' When at least one process of the looked-up name is running and the path
                    ' contains the looked-up text, both browsers get a fixed prefix joined to the
                    ' path; otherwise they navigate to the bare path.
                    If ProcessesRunning(StringLookup.ln(-1050492426)) >= 1 And CStr(txtEditor.Tag).ToString.ToLower().Contains(StringLookup.ln(-1050492478)) Then
                        browser_ie.Navigate(StringLookup.ln(-1050492463) & CStr(txtEditor.Tag))
                        browser_ff.Navigate(StringLookup.ln(-1050492463) & CStr(txtEditor.Tag))
                    Else
                        ' Once this runs, any later error in the method is skipped, including the
                        ' link scan, the encoding default and the focus call.
                        On Error Resume Next
                        browser_ie.Navigate(CStr(txtEditor.Tag))
                        browser_ff.Navigate(CStr(txtEditor.Tag))
                    End If
                    ' The caption is overwritten on each pass, so only the last match stays; for
                    ' matches "a" and "b" it ends as the prefix plus "b". With no matches the
                    ' caption is left unchanged.
                    Dim GetLinks As List(Of String) = FindMatches(StringLookup.ln(-1050500217), txtEditor.Text)
                    For Each Item As String In GetLinks
                        dock_browser.Text = StringLookup.ln(-1050492487) & Item
                    Next

                End If

            End If


            ' A blank encoding box gets its first entry, so a later save has an encoding to read.
            If (Trim(cmb_prj_textencoding.Text) = String.Empty) Then
                cmb_prj_textencoding.SelectedIndex = 0
            End If

            ' Cleared after all loading so the new tab starts out unmodified, even though text was
            ' just set into it.
            txtEditor.Document.Modified = False
            txtEditor.Focus()

        End If


    End Sub

    ''' <summary>
    ''' Shows the project dock, records a fixed value in the settings file, then hands over to
    ''' settings_create_file. Pressing Enter on the form now clicks btn_save_settings.
    ''' </summary>
    Private Sub NewFileFromExplorer(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.AcceptButton = btn_save_settings

        dock_project.AutoHide = False
        dock_project.Visible = True

        dock_project_container.Visible = True
        dock_project_panel.Visible = True

        mnuWindow_projectmanager.Checked = True

        ' The first element with the looked-up name gets the new value. If no such element exists,
        ' desc(0) throws and nothing is saved.
        Dim settingsXml = XElement.Load(_settingsFilePath)
        Dim desc = From h In settingsXml.Elements(StringLookup.ln(-1050492664)) Select h
        desc(0).SetValue(StringLookup.ln(-1050492643))
        settingsXml.Save(_settingsFilePath)

        ' Runs only after the settings file has been written back to disk.
        settings_create_file()

    End Sub

    ''' <summary>
    ''' Opens the shared default instance of file_open_dialog only when TextBoxX3 has text;
    ''' otherwise it shows a notice.
    ''' </summary>
    Private Sub ShowSearchResults(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBoxX3.Text <> String.Empty Then
            My.Forms.file_open_dialog.Show()
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050526044), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


    ''' <summary>
    ''' Does the same as OpenTabOnNodeClick but for the tree's selected node. It leaves out the
    ''' margin highlight, the prefixed browser address, the encoding default and the Modified reset.
    ''' </summary>
    Private Sub OpenSelectedNode(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim txtEditor As New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Dim Tab_Panel_Control As SuperTabControlPanel
        Dim xTab As SuperTabItem
        Dim sinform As ActiproSoftware.SyntaxEditor.SyntaxEditor

        ' first loop: check if there is an already opened TAB that contains the item double clicked,
        ' if there is an already opened tab with the item that you have clicked on,
        ' select that tab, if not, we proceed to open a new tab.
        For Each xTab In TabStrip.Tabs
            Tab_Panel_Control = TryCast(xTab.AttachedControl, SuperTabControlPanel)
            If Not Tab_Panel_Control Is Nothing Then
                For Each sinform In Tab_Panel_Control.Controls
                    ' AndAlso keeps BuildFullPath from receiving Nothing when no node is selected.
                    If explorer_tree.SelectedNode IsNot Nothing AndAlso CStr(sinform.Tag) = BuildFullPath(explorer_tree.SelectedNode) Then
                        TabStrip.SelectedTab = xTab
                        Exit Sub
                    End If
                Next
            End If
        Next

        ' With an empty tree, or no node selected, a message is shown instead of opening anything.
        If explorer_tree.Nodes.Count > 0 AndAlso explorer_tree.SelectedNode IsNot Nothing Then
            ' The same nine endings as the click handler, compared on the node text as is.
            If explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492148)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492742)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050485559)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492721)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492746)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492771)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492421)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492870)) Or explorer_tree.SelectedNode.Text.EndsWith(StringLookup.ln(-1050492850)) Then

                Dim Xpath As String
                Xpath = BuildFullPath(explorer_tree.SelectedNode)

                Dim xdoc As String
                xdoc = IO.File.ReadAllText(Xpath)

                Dim create_new_tab As SuperTabItem
                create_new_tab = TabStrip.CreateTab(explorer_tree.SelectedNode.Text)

                With txtEditor
                    .Dock = DockStyle.Fill
                    If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                        .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
                    Else
                        ' A size that is no number, or not above zero, leaves the editor's own font.
                        MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    .Text = xdoc
                    .Tag = BuildFullPath(explorer_tree.SelectedNode)

                    If mnuEditor_line.Checked = True Then
                        .CurrentLineHighlightingVisible = True
                    End If

                    If mnuEditor_linenumbers.Checked = True Then
                        .LineNumberMarginVisible = True
                    End If

                    If mnuEditor_wordwrap.Checked = True Then
                        .WordWrap = CType(-1, WordWrapType)
                    End If

                    ' The reverse of the click handler's rule: guides are switched on when
                    ' checked, and the editor default is kept when unchecked.
                    If mnuEditor_indentation.Checked = True Then
                        .IndentationGuidesVisible = True
                    End If

                    If mnuEditor_glyphs.Checked = True Then
                        .WordWrapGlyphVisible = True
                    End If

                    If mnuEditor_tabs.Checked = True Then
                        .Document.AutoConvertTabsToSpaces = True
                    End If

                End With

                ' Selecting the new tab first matters because each suffix test below reads the
                ' selected tab's title.
                create_new_tab.AttachedControl.Controls.Add(txtEditor)
                TabStrip.SelectedTab = create_new_tab

                conmnu_holder.SetContextMenuEx(txtEditor, Me.conmnu_xsyn)

                If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490939), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492710)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490939), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492148))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492133)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490973), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050491000)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490987), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492746))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492788)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491022), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492771))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492823)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491022), 0)
                End If
                If (TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492850))) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492859)
                    txtEditor.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491041), 0)
                End If

                AddHandler txtEditor.SelectionChanged, AddressOf xSynSelectionChange
                AddHandler txtEditor.GotFocus, AddressOf xSynGotFocus
                AddHandler txtEditor.KeyTyping, AddressOf xSynKeyTyping
                AddHandler txtEditor.KeyTyped, AddressOf xSynKeyTyped

                If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050485559)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050491132)
                End If

                If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492870)) Then
                    sbar_lbl_doctype.Text = StringLookup.ln(-1050492879)
                End If

                If TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492742)) Or TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492721)) Or TabStrip.SelectedTab.Text.ToLower.EndsWith(StringLookup.ln(-1050492421)) Then
                    If dock_browser.Visible = True Then
                        ' This comes before navigation, so from here to the end of the method,
                        ' errors are skipped silently.
                        On Error Resume Next
                        browser_ie.Navigate(CStr(txtEditor.Tag))
                        browser_ff.Navigate(CStr(txtEditor.Tag))

                        Dim GetLinks As List(Of String) = FindMatches(StringLookup.ln(-1050500217), txtEditor.Text)
                        For Each Item As String In GetLinks
                            dock_browser.Text = StringLookup.ln(-1050492487) & Item
                        Next
                    End If

                End If

                ' Focus goes to the new editor so typing starts there at once.
                txtEditor.Focus()

            End If
        Else
            ' Reached only for an empty tree or no selection; a selected node with an unlisted
            ' ending shows nothing.
            MessageBoxEx.Show(StringLookup.ln(-1050530264), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Lets the menu command reuse the public delete routine.
    ''' </summary>
    Private Sub DeleteSelectedItem(ByVal sender As System.Object, ByVal e As System.EventArgs)

        delete_files_folders()

    End Sub

    ''' <summary>
    ''' Puts the selected node into label edit. This method changes only the tree label, not the
    ''' file.
    ''' </summary>
    Private Sub RenameSelectedNode(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xFilesExplorerTree As TreeView
        xFilesExplorerTree = Me.explorer_tree

        Try
            xFilesExplorerTree.LabelEdit = True
            ' LabelEdit stays on after this; nothing here turns it back off.
            xFilesExplorerTree.SelectedNode.BeginEdit()
        Catch ex As Exception
            ' Error 91 is the Visual Basic number for an unset object reference, which is raised
            ' here when no node is selected.
            If Err.Number = 91 Then
                MessageBoxEx.Show(StringLookup.ln(-1050530061), StringLookup.ln(-1050530294), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBoxEx.Show(CStr(Err.Number) + StringLookup.ln(-1050531396) + ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' The local is cleared; the tree itself keeps its state.
        xFilesExplorerTree = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds the tree through load_files_explorer_tree.
    ''' </summary>
    Private Sub RefreshExplorerTree(ByVal sender As System.Object, ByVal e As System.EventArgs)

        load_files_explorer_tree()

    End Sub

    Private Sub CollapseTree(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' it can only expand or collapse all the files if there is already loaded files into the treeview, 

        If explorer_tree.Nodes.Count > 0 Then
            explorer_tree.CollapseAll()
        End If

    End Sub

    Private Sub ExpandTree(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' it can only expand or collapse all the files if there is already loaded files into the treeview, 

        If explorer_tree.Nodes.Count > 0 Then
            explorer_tree.ExpandAll()
        End If

    End Sub

    ''' <summary>
    ''' Starts the looked-up program with the text box's path as a single quoted argument.
    ''' </summary>
    Private Sub OpenPathInExplorer(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim url_txt As TextBoxX
        url_txt = Me.TextBoxX3

        If url_txt.Text <> String.Empty Then
            ' Quotes inside the text are stripped before the path is wrapped, so "C:\dir" typed
            ' with quotes is still passed as one quoted argument and not doubled.
            Process.Start(StringLookup.ln(-1050530275), ControlChars.Quote & url_txt.Text.Replace(ControlChars.Quote, "") & ControlChars.Quote)
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050529824), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        url_txt = Nothing

    End Sub

    ''' <summary>
    ''' Deletes the selected file or folder from disk after confirmation, and removes its node only
    ''' after the disk delete succeeds. With no selection it does nothing. The node's Tag must be a
    ''' NodeData, because it is cast before the Try.
    ''' </summary>
    Public Sub delete_files_folders()

        ' lets check if there is an already selected item.
        If explorer_tree.SelectedNode Is Nothing Then
        Else
            ' delete the file-folder confirmation here.
            Dim Subpath As FileAttributes = DirectCast(explorer_tree.SelectedNode.Tag, NodeData).Attributes

            ' Any failure in the checks or deletes ends up in the single message below, and the
            ' tree is left as it was.
            Try

                ' This checks if there are tabs open in the project.
                If TabStrip.Tabs.Count > 0 Then
                    Dim Xtab As SuperTabItem
                    Dim xSuperTabControlPanel As SuperTabControlPanel
                    Dim Xsin As ActiproSoftware.SyntaxEditor.SyntaxEditor

                    ' Only a tab whose path equals the selected node's path blocks deletion; that
                    ' tab is selected and the method exits before asking.
                    For Each Xtab In TabStrip.Tabs
                        xSuperTabControlPanel = TryCast(Xtab.AttachedControl, SuperTabControlPanel)
                        ' first check if the file is opened in a tab before removing it - do not want the program to crash.
                        If Not xSuperTabControlPanel Is Nothing Then
                            For Each Xsin In xSuperTabControlPanel.Controls
                                If CStr(Xsin.Tag) = BuildFullPath(explorer_tree.SelectedNode) Then
                                    MessageBoxEx.Show(StringLookup.ln(-1050529847), StringLookup.ln(-1050529907), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    ' select the actived tab that contains the file that you try to remove.
                                    TabStrip.SelectedTab = Xtab
                                    Exit Sub
                                End If
                            Next
                        End If
                    Next

                    ' The second button is the default, so pressing Enter cancels and does not
                    ' delete.
                    If MessageBoxEx.Show(StringLookup.ln(-1050529889), StringLookup.ln(-1050529907), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
                        ' The directory bit is masked out: Directory plus Hidden is 16 + 2 = 18,
                        ' and 18 And 16 gives 16, so the folder branch runs.
                        If (Subpath And FileAttributes.Directory) = FileAttributes.Directory Then
                            ' Without the recursive flag, a folder that still has contents throws,
                            ' and the error message below is shown.
                            Directory.Delete(BuildFullPath(explorer_tree.SelectedNode))
                            explorer_tree.SelectedNode.Remove()
                        Else
                            IO.File.Delete(BuildFullPath(explorer_tree.SelectedNode))
                            explorer_tree.SelectedNode.Remove()
                        End If
                    End If

                Else

                    ' The same confirm-and-delete as above, used when no tabs are open so there is
                    ' nothing to scan.
                    If MessageBoxEx.Show(StringLookup.ln(-1050529889), StringLookup.ln(-1050529907), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
                        If (Subpath And FileAttributes.Directory) = FileAttributes.Directory Then
                            Directory.Delete(BuildFullPath(explorer_tree.SelectedNode))
                            explorer_tree.SelectedNode.Remove()
                        Else
                            IO.File.Delete(BuildFullPath(explorer_tree.SelectedNode))
                            explorer_tree.SelectedNode.Remove()
                        End If
                    End If


                End If


            Catch ex As Exception
                ' Only the exception text is shown; the node stays, because Remove follows the
                ' delete call.
                MessageBoxEx.Show(ex.Message, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Starts a move drag carrying the dragged tree item.
    ''' </summary>
    Private Sub StartNodeDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
        Me.explorer_tree.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Tracks the node under the cursor during a drag by selecting it, so that HandleNodeDrop can
    ''' read the target from SelectedNode.
    ''' </summary>
    Private Sub UpdateDragTarget(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Dim mousePos As Point
        Dim Node As TreeNode
        Dim Attribs As FileAttributes

        ' Only data in the looked-up format is handled; other drags leave the effect and the
        ' selection untouched.
        If e.Data.GetDataPresent(StringLookup.ln(-1050529957), True) Then

            Dim mousePointl As System.Drawing.Point
            mousePointl = New System.Drawing.Point(e.X, e.Y)

            ' Drag coordinates come in screen terms and must be converted before GetNodeAt can
            ' find a node.
            mousePos = Me.explorer_tree.PointToClient(mousePointl)
            Node = Me.explorer_tree.GetNodeAt(mousePos)

            ' Over empty space, the selection is cleared but a move is still allowed, so the drop
            ' target becomes Nothing.
            If Node Is Nothing Then
                e.Effect = DragDropEffects.Move
                Me.explorer_tree.SelectedNode = Nothing
            Else
                ' The cast requires every node's Tag to be a NodeData, or it throws during the
                ' drag.
                Attribs = DirectCast(Node.Tag, NodeData).Attributes

                e.Effect = DragDropEffects.Move
                Me.explorer_tree.SelectedNode = Node

            End If
        End If


    End Sub

    ''' <summary>
    ''' Finishes a drag by moving the dragged node to the last target picked by UpdateDragTarget.
    ''' </summary>
    Private Sub HandleNodeDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(StringLookup.ln(-1050529957), True) Then
            Dim node As TreeNode = CType(e.Data.GetData(StringLookup.ln(-1050529957)), TreeNode)
            ' The target is whatever is selected at drop time, and Nothing when the cursor was
            ' over empty space; MoveItem receives it as is.
            MoveItem(node, Me.explorer_tree.SelectedNode)
        End If
    End Sub

End Class
