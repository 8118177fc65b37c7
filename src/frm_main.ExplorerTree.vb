' Runs the project file explorer tree. Folders load lazily: each unloaded folder holds a single
' placeholder child with no Tag, expanding swaps it for the real contents read from disk, and
' collapsing puts it back. Every real node carries a NodeData in its Tag, and the tree's own Tag
' holds the directory of the top level. Moving, renaming and deleting change the disk first and
' then bring the tree in line. Other handlers search the tree, show previews, set which context
' menu items are enabled, and handle keyboard shortcuts.
Imports System.IO
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Moves a file or folder on disk into target's folder, then moves its node to match. A Nothing
    ''' target means the top level of the tree.
    ''' </summary>
    Private Sub MoveItem(node As TreeNode, target As TreeNode)
        Dim data As NodeData = CType(node.Tag, NodeData)
        Dim sourcePath As String = BuildFullPath(node)
        Dim targetDir As String
        If target Is Nothing Then
            targetDir = CStr(explorer_tree.Tag)
        Else
            targetDir = BuildFullPath(target)
        End If
        ' The move goes ahead only if no file with the same item name already exists in the target
        ' folder. Otherwise nothing happens and nothing is shown.
        If Not File.Exists(Path.Combine(targetDir, data.ItemName)) Then
            Try
                ' The NodeData attributes decide whether Directory.Move or File.Move is used.
                If data.Attributes.HasFlag(FileAttributes.Directory) Then
                    Directory.Move(sourcePath, Path.Combine(targetDir, data.ItemName))
                Else
                    File.Move(sourcePath, Path.Combine(targetDir, data.ItemName))
                End If
            Catch ex As Exception
                ' A move that fails on disk is said, and the tree is left as the disk is.
                DevComponents.DotNetBar.MessageBoxEx.Show(ex.Message.ToString(), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' The tree is only changed after the move succeeds on disk. A top-level node has no
            ' Parent, so it is removed from the tree's own Nodes.
            explorer_tree.BeginUpdate()
            If node.Parent Is Nothing Then
                explorer_tree.Nodes.Remove(node)
            Else
                node.Parent.Nodes.Remove(node)
            End If
            If target Is Nothing Then
                explorer_tree.Nodes.Add(node)
                explorer_tree.SelectedNode = node
            ElseIf HasDummyChild(target) Then
                target.Expand()
                explorer_tree.SelectedNode = FindChildByItemName(target, data.ItemName)
            Else
                If Not target.IsExpanded Then target.Expand()
                target.Nodes.Add(node)
                explorer_tree.SelectedNode = node
            End If
            explorer_tree.SelectedNode.EnsureVisible()
            explorer_tree.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Detects an unloaded folder: exactly one child and that child has no Tag. A folder holding
    ''' one real item has a NodeData Tag, so it does not match.
    ''' </summary>
    Private Function HasDummyChild(node As TreeNode) As Boolean
        Return node.Nodes.Count = 1 AndAlso node.Nodes(0).Tag Is Nothing
    End Function

    ''' <summary>
    ''' Returns the first child whose NodeData item name equals itemName, or Nothing when none does.
    ''' </summary>
    Private Function FindChildByItemName(parent As TreeNode, itemName As String) As TreeNode
        For Each child As TreeNode In parent.Nodes
            Dim data As NodeData = CType(child.Tag, NodeData)
            If data.ItemName = itemName Then Return child
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Throws away the loaded children and puts the placeholder back, so the next expand reads the
    ''' folder from disk again. It also sets image index 0, where expanding sets 1.
    ''' </summary>
    Private Sub CollapseFolderNode(sender As Object, e As TreeViewCancelEventArgs)
        Me.Cursor = Cursors.WaitCursor
        explorer_tree.BeginUpdate()
        e.Node.Nodes.Clear()
        AddPlaceholderNode(e.Node)
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
        explorer_tree.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ExpandFolderTree(sender As Object, e As TreeViewCancelEventArgs)
        ' Only an unloaded folder is filled. A folder that is already loaded keeps its nodes, so
        ' it is not read from disk twice.
        If HasDummyChild(e.Node) Then
            Dim folderPath As String = BuildFullPath(e.Node)
            Me.Cursor = Cursors.WaitCursor
            explorer_tree.BeginUpdate()
            e.Node.Nodes.Clear()
            FillExplorerTree(folderPath, e.Node)
            explorer_tree.EndUpdate()
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' While btn_search is the form's AcceptButton, pressing Enter clicks it. DisableAcceptButton
    ''' clears this again.
    ''' </summary>
    Private Sub EnableAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = btn_search
    End Sub

    Private Sub DisableAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = Nothing
    End Sub

    Private Sub SearchNodeTree(sender As Object, e As EventArgs)
        Dim searchText As String
        Dim found As TreeNode
        ' A blank or all-space search shows a message and does not touch the tree.
        If Trim(explorer_txt_search.Text) = String.Empty Then
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050531453), StringLookup.ln(-1050531484), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            searchText = Trim(explorer_txt_search.Text)
            With explorer_tree
                ' Everything is expanded first so that folders still holding a placeholder get
                ' their contents before FindNodeByText walks the nodes.
                .ExpandAll()
                found = FindNodeByText(searchText, .Nodes)
                If found IsNot Nothing Then
                    .SelectedNode = found
                    .Focus()
                Else
                    DevComponents.DotNetBar.MessageBoxEx.Show(Trim(explorer_txt_search.Text) & StringLookup.ln(-1050531511), StringLookup.ln(-1050531484), MessageBoxButtons.OK)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search for the first node whose Text exactly equals searchText. A node that
    ''' matches is returned without looking into its children. Example: top nodes A (children B, C)
    ''' and D, searching "C": A fails, the recursion into A finds C, and D is never checked.
    ''' </summary>
    Private Function FindNodeByText(searchText As String, nodes As TreeNodeCollection) As TreeNode
        Dim result As TreeNode = Nothing
        For Each node As TreeNode In nodes
            If node.Text = searchText Then
                result = node
            ElseIf node.GetNodeCount(False) > 0 Then
                result = FindNodeByText(searchText, node.Nodes)
            End If
            If result IsNot Nothing Then Exit For
        Next
        Return result
    End Function

    Private Sub SelectAllText(sender As Object, e As EventArgs)
        explorer_txt_search.SelectAll()
    End Sub

    ''' <summary>
    ''' Chooses a preview from the lowercased name's ending. Seven endings use the image box and two
    ''' use the browser. Any other name clears the image, and points the browser at a fixed lookup
    ''' string if it is showing.
    ''' </summary>
    Private Sub ShowFilePreview(sender As Object, e As TreeNodeMouseClickEventArgs)
        Dim fileName As String = e.Node.Text.ToLower()
        If fileName.EndsWith(StringLookup.ln(-1050531489)) Or fileName.EndsWith(StringLookup.ln(-1050531542)) Or fileName.EndsWith(StringLookup.ln(-1050531551)) Or fileName.EndsWith(StringLookup.ln(-1050531524)) Or fileName.EndsWith(StringLookup.ln(-1050531573)) Or fileName.EndsWith(StringLookup.ln(-1050531577)) Or fileName.EndsWith(StringLookup.ln(-1050531566)) Then
            ' Image and browser previews are loaded only while the preview panel is expanded. The
            ' else branch clears them whether or not the panel is open.
            If pnl_preview.Expanded Then
                explorer_browser_preview.Visible = False
                With explorer_image_preview
                    .Visible = True
                    ' The picture shown before is released, so its file is no longer held open.
                    If .Image IsNot Nothing Then .Image.Dispose()
                    .Image = Image.FromFile(BuildFullPath(e.Node))
                End With
            End If
        ElseIf fileName.EndsWith(StringLookup.ln(-1050530071)) Or fileName.EndsWith(StringLookup.ln(-1050530076)) Then
            If pnl_preview.Expanded Then
                explorer_image_preview.Visible = False
                explorer_browser_preview.Visible = True
                explorer_browser_preview.Navigate(BuildFullPath(e.Node))
            End If
        Else
            If explorer_image_preview.Image IsNot Nothing Then explorer_image_preview.Image.Dispose()
            explorer_image_preview.Image = Nothing
            If explorer_browser_preview.Visible Then explorer_browser_preview.Navigate(StringLookup.ln(-1050492614))
            Exit Sub
        End If
        fileName = Nothing
    End Sub

    ''' <summary>
    ''' On a right click, selects the node under the mouse and sets the menu to suit it. Empty space
    ''' or an empty tree disables every item. A node enables them all. In both cases, new file and
    ''' new folder are allowed only when txt_project_path holds non-blank text.
    ''' </summary>
    Private Sub UpdateContextMenu(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            With explorer_tree
                If .Nodes.Count > 0 Then
                    .SelectedNode = .GetNodeAt(e.X, e.Y)
                    If .SelectedNode Is Nothing Then
                        disable_expl_mnu()
                        If Trim(txt_project_path.Text) <> String.Empty Then
                            mnu_expl_new_file.Enabled = True
                            mnu_expl_new_folder.Enabled = True
                        End If
                    Else
                        enable_expl_mnu()
                        If Trim(txt_project_path.Text) = String.Empty Then
                            mnu_expl_new_file.Enabled = False
                            mnu_expl_new_folder.Enabled = False
                        End If
                    End If
                Else
                    disable_expl_mnu()
                    If Trim(txt_project_path.Text) <> String.Empty Then
                        mnu_expl_new_file.Enabled = True
                        mnu_expl_new_folder.Enabled = True
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Turns on all eight explorer menu items; disable_expl_mnu below turns the same eight off.
    ''' </summary>
    Public Sub enable_expl_mnu()
        mnu_expl_open.Enabled = True
        mnu_expl_rename.Enabled = True
        mnu_expl_delete.Enabled = True
        mnu_expl_copy.Enabled = True
        mnu_expl_cut.Enabled = True
        mnu_expl_paste.Enabled = True
        mnu_expl_new_folder.Enabled = True
        mnu_expl_new_file.Enabled = True
    End Sub

    Public Sub disable_expl_mnu()
        mnu_expl_open.Enabled = False
        mnu_expl_rename.Enabled = False
        mnu_expl_delete.Enabled = False
        mnu_expl_copy.Enabled = False
        mnu_expl_cut.Enabled = False
        mnu_expl_paste.Enabled = False
        mnu_expl_new_folder.Enabled = False
        mnu_expl_new_file.Enabled = False
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the tree. F5 reloads it from disk. Alt with Down or Right expands
    ''' everything, and Alt with Up or Left collapses everything. F2 starts renaming the selected
    ''' node, and Delete hands off to delete_files_folders.
    ''' </summary>
    Private Sub HandleExplorerKeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyData
            Case Keys.F5
                load_files_explorer_tree()
            ' KeyData carries the modifiers too, so these cases match only when Alt alone is held
            ' with the arrow key.
            Case Keys.Alt Or Keys.Down
                With explorer_tree
                    If .Nodes.Count > 0 Then .ExpandAll()
                End With
            Case Keys.Alt Or Keys.Right
                With explorer_tree
                    If .Nodes.Count > 0 Then .ExpandAll()
                End With
            Case Keys.Alt Or Keys.Up
                With explorer_tree
                    If .Nodes.Count > 0 Then .CollapseAll()
                End With
            Case Keys.Alt Or Keys.Left
                With explorer_tree
                    If .Nodes.Count > 0 Then .CollapseAll()
                End With
            Case Keys.F2
                With explorer_tree
                    Try
                        ' Label editing is switched on only for this rename. CommitNodeRename
                        ' switches it off again after a rename, an empty label, or most failures.
                        .LabelEdit = True
                        .SelectedNode.BeginEdit()
                    Catch ex As Exception
                        ' One error number gets a fixed warning message. Any other error shows its
                        ' number followed by the exception message.
                        If Err.Number = 91 Then
                            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050530061), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            DevComponents.DotNetBar.MessageBoxEx.Show(CStr(Err.Number) & StringLookup.ln(-1050531396) & ex.Message.ToString(), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        End If
                    End Try
                End With
            Case Keys.Delete
                delete_files_folders()
        End Select
    End Sub

    ''' <summary>
    ''' Commits an in-place rename: checks the new label, renames the item on disk, updates any open
    ''' editor tab showing that file, and then reloads the whole tree.
    ''' </summary>
    Private Sub CommitNodeRename(sender As Object, e As System.Windows.Forms.NodeLabelEditEventArgs)
        ' e.Label is Nothing when the edit ends with the text unchanged or cancelled. A blank
        ' label is refused the same way, and label editing is turned off.
        If e.Label = Nothing OrElse e.Label.Trim().Length = 0 Then
            e.CancelEdit = True
            explorer_tree.LabelEdit = False
        ElseIf e.Label <> String.Empty Then
            Try
                ' The dot is allowed, so a name keeps its extension.
                Dim _notallow_Chars() As Char = {"~", "#", "%", "&", "*", "{", "}", "\", ":", "<", ">", "?", "/", "+", "|"}
                ' A label containing any listed character is refused before anything touches the
                ' disk. Label editing stays on in that case, so the user can edit again.
                If e.Label.IndexOfAny(_notallow_Chars) = -1 Then
                    Dim attr_folder As FileAttributes = DirectCast(explorer_tree.SelectedNode.Tag, NodeData).Attributes
                    If (attr_folder And FileAttributes.Directory) = FileAttributes.Directory Then
                        ' RenameDirectory and RenameFile take the old full path plus only the new
                        ' name, which is why e.Label is passed without a folder.
                        My.Computer.FileSystem.RenameDirectory(BuildFullPath(e.Node), e.Label) 'Old Directory Name, New Directory Name
                    Else
                        My.Computer.FileSystem.RenameFile(BuildFullPath(e.Node), e.Label) 'Old File Name, New File Name
                    End If
                    explorer_tree.LabelEdit = False
                    ' Each tab's panel is searched for an editor whose Tag equals this node's
                    ' path. When one matches, the tab text becomes the new label, the node's
                    ' NodeData is replaced with the new name, and the editor's Tag is set to the
                    ' path built again after that.
                    If TabStrip.Tabs.Count > 0 Then
                        For Each stitem As DevComponents.DotNetBar.SuperTabItem In TabStrip.Tabs
                            Dim stp As DevComponents.DotNetBar.SuperTabControlPanel = TryCast(stitem.AttachedControl, DevComponents.DotNetBar.SuperTabControlPanel)
                            If Not stp Is Nothing Then
                                For Each _code_edit As ActiproSoftware.SyntaxEditor.SyntaxEditor In stp.Controls
                                    If CStr(_code_edit.Tag) = BuildFullPath(e.Node) Then
                                        stitem.Text = e.Label
                                        'Changing the internal path of the file and save that in treeview node tag.
                                        Dim _dirname As String = BuildFullPath(e.Node)
                                        Dim _elabel As String = e.Label
                                        Dim _combine As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(_dirname), _elabel)
                                        e.Node.Tag = New NodeData(_elabel, DirectCast(e.Node.Tag, NodeData).Attributes)
                                        _code_edit.Tag = BuildFullPath(e.Node)
                                    End If
                                Next
                            End If
                        Next
                    End If
                    ' The tree is rebuilt from disk after every successful rename, whether or not
                    ' a tab matched.
                    load_files_explorer_tree()
                Else
                    e.CancelEdit = True
                    DevComponents.DotNetBar.MessageBoxEx.Show("A folder or file name cannot contain any of the following characters:" & Chr(13) & vbCrLf & "~ # % & * { } \ : < > ? / + |", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                ' Both branches report the exception and cancel the edit. Only for this one error
                ' number does label editing stay switched on. Every other error also turns it off.
                If (Err.Number = 57) Then
                    DevComponents.DotNetBar.MessageBoxEx.Show(ex.Message.ToString(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.CancelEdit = True
                    Exit Sub
                Else
                    DevComponents.DotNetBar.MessageBoxEx.Show(ex.Message.ToString(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.CancelEdit = True
                    explorer_tree.LabelEdit = False
                End If
            End Try
        End If
    End Sub

End Class
