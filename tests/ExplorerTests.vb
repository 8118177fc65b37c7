Imports System.Reflection

''' <summary>
''' The file explorer of the project folder and the file operations from its tree.
''' The suffixes that open, preview and move files are hidden strings, so the files carry the
''' placeholder suffixes (k-1050485559 opens without a language file, k-1050531489 previews as an
''' image, k-1050530071 as a page, k-1050529957 is the drag data's format).
''' </summary>
Public Class ExplorerTests
    ''' <summary>
    ''' Each test gets a folder with a fresh GUID-based name, because xUnit makes a new class
    ''' instance for every test.
    ''' </summary>
    Private ReadOnly _root As String = Path.Combine(Path.GetTempPath(), "site" & Guid.NewGuid().ToString("N"))

    ''' <summary>A project folder: css/style.css, img/logo (a picture), empty/, page, home page, notes.txt.</summary>
    Private Function Start() As frm_main
        Directory.CreateDirectory(Path.Combine(_root, "css"))
        Directory.CreateDirectory(Path.Combine(_root, "img"))
        Directory.CreateDirectory(Path.Combine(_root, "empty"))
        File.WriteAllText(Path.Combine(_root, "css", "style.css"), "body{}")
        ' The 4 by 4 bitmap is saved as PNG; the preview test checks this size.
        Using b As New Bitmap(4, 4)
            b.Save(Path.Combine(_root, "img", "logo.k-1050531489"), Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Path.Combine(_root, "page.k-1050485559"), "<p>page</p>")
        File.WriteAllText(Path.Combine(_root, "home.k-1050530071"), "<p>home</p>")
        File.WriteAllText(Path.Combine(_root, "notes.txt"), "notes")
        Dim form = Running.Start()
        ' Message boxes from starting up are cleared, so tests can assert Single or Empty on boxes
        ' from their own actions.
        Running.Boxes.Clear()
        form.project_txt_project_path.Text = _root
        ' The tree is loaded from the project path only when refresh runs.
        Running.Click(form.conmnu_expl_refresh)
        Return form
    End Function

    ''' <summary>
    ''' This is a depth-first search in tree order that returns the first node with the text, or
    ''' Nothing. It only sees nodes already loaded, so children of collapsed folders are not found.
    ''' </summary>
    Private Shared Function Find(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim inner = Find(n.Nodes, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the direct children's texts are returned, in tree order.
    ''' </summary>
    Private Shared Function Names(nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    Private Shared Sub DoubleClick(form As frm_main, text As String)
        ' If Find returns Nothing, the event arguments carry a Nothing node.
        Running.Raise(form.explorer_tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(Find(form.explorer_tree.Nodes, text), MouseButtons.Left, 2, 0, 0))
    End Sub

    Private Shared Sub Key(form As frm_main, k As Keys)
        Running.Raise(form.explorer_tree, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Private Shared Function TabTexts(form As frm_main) As String()
        Return form.document_tab.Tabs.Cast(Of DevComponents.DotNetBar.SuperTabItem).Select(Function(t) t.Text).ToArray()
    End Function

    Private Sub Finish(form As frm_main)
        Running.Close(form)
        ' The whole folder is deleted recursively, including anything the test moved or created
        ' inside it.
        Directory.Delete(_root, True)
    End Sub

    <Fact>
    Public Sub ShowsTheProjectFolderFoldersFirstEachLoadedWhenExpanded()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            ' The first three nodes must be the folders and the rest the files; the order within
            ' each group is not checked, because both sides are sorted.
            Assert.Equal({"css", "empty", "img"}, Names(tree.Nodes).Take(3).OrderBy(Function(s) s).ToArray())
            Assert.Equal({"home.k-1050530071", "notes.txt", "page.k-1050485559"}, Names(tree.Nodes).Skip(3).OrderBy(Function(s) s).ToArray())
            Dim css = Find(tree.Nodes, "css")
            ' An unexpanded folder holds a single child with empty text, so it can be expanded
            ' before its contents are read.
            Assert.Equal({""}, Names(css.Nodes))
            ' Image 0 marks a closed folder and image 1 an open one.
            Assert.Equal(0, css.ImageIndex)
            ' Hidden: the icon map's keys are placeholders, so every file takes the fallback image.
            Assert.Equal(15, Find(tree.Nodes, "notes.txt").ImageIndex)
            ' Expanding replaces the empty child with the real contents, and collapsing puts back
            ' the single empty child.
            css.Expand()
            Assert.Equal({"style.css"}, Names(css.Nodes))
            Assert.Equal(1, css.ImageIndex)
            css.Collapse()
            Assert.Equal({""}, Names(css.Nodes))
            Assert.Equal(0, css.ImageIndex)
            ' A folder with no contents expands to no children at all.
            Find(tree.Nodes, "empty").Expand()
            Assert.Empty(Find(tree.Nodes, "empty").Nodes)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub RefreshExpandAndCollapseAllFromTheMenuAndTheKeys()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            ' Expand-all loads the contents of every folder.
            Running.Click(form.conmnu_expl_expand)
            Assert.Equal({"style.css"}, Names(Find(tree.Nodes, "css").Nodes))
            Assert.Equal({"logo.k-1050531489"}, Names(Find(tree.Nodes, "img").Nodes))
            Running.Click(form.conmnu_expl_collapse)
            Assert.Equal({""}, Names(Find(tree.Nodes, "img").Nodes))
            ' Alt+Down and Alt+Right leave folders expanded, while Alt+Left and Alt+Up leave them
            ' collapsed; the test checks one folder per key.
            Key(form, Keys.Alt Or Keys.Down)
            Assert.True(Find(tree.Nodes, "img").IsExpanded)
            Key(form, Keys.Alt Or Keys.Left)
            Assert.False(Find(tree.Nodes, "img").IsExpanded)
            Key(form, Keys.Alt Or Keys.Right)
            Assert.True(Find(tree.Nodes, "css").IsExpanded)
            Key(form, Keys.Alt Or Keys.Up)
            Assert.False(Find(tree.Nodes, "css").IsExpanded)
            ' A file written after loading appears only once F5 reloads the tree.
            File.WriteAllText(Path.Combine(_root, "new.txt"), "")
            Key(form, Keys.F5)
            Assert.NotNull(Find(tree.Nodes, "new.txt"))
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub SearchSelectsTheNodeNamedInTheExplorerSearchBox()
        Dim form = Start()
        Try
            Dim box = form.explorer_txt_search
            ' The tree panel must lie below the projects combo.
            Assert.True(form.explorer_panel_tree.Top >= form.project_cbo_projects.Bottom)
            ' Entering the box makes the search button the form's AcceptButton, and leaving it
            ' clears AcceptButton again.
            Running.Raise(box, "OnEnter", EventArgs.Empty)
            Assert.Same(form.explorer_search_btn, form.AcceptButton)
            box.Text = "logo.k-1050531489"
            ' A click in the box selects all of its text.
            Running.Raise(box, "OnClick", EventArgs.Empty)
            Assert.Equal(box.Text.Length, box.SelectionLength)
            ' The other search box holds a different name, which shows that the explorer search
            ' reads only its own box.
            form.search_txt_search.Text = "notes.txt"
            Running.Raise(form.explorer_search_btn, "OnClick", EventArgs.Empty)
            ' img was never expanded, so the search reaches files in folders not yet loaded into
            ' the tree.
            Assert.Equal("logo.k-1050531489", form.explorer_tree.SelectedNode.Text)
            Assert.Empty(Running.Boxes)
            box.Text = "missing.css"
            Running.Raise(form.explorer_search_btn, "OnClick", EventArgs.Empty)
            ' The message is the title, " | ", the name, then a looked-up text.
            Assert.Equal("k-1050531484 | missing.cssk-1050531511", Running.Boxes.Last())
            ' A name made only of blanks counts as empty and gives a different message that
            ' carries no name.
            box.Text = "  "
            Running.Raise(form.explorer_search_btn, "OnClick", EventArgs.Empty)
            Assert.Equal("k-1050531484 | k-1050531453", Running.Boxes.Last())
            Running.Raise(box, "OnLeave", EventArgs.Empty)
            Assert.Null(form.AcceptButton)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheContextMenuOffersWhatTheClickedPlaceAllows()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            Dim node = Find(tree.Nodes, "notes.txt")
            ' A right mouse up two pixels inside the node selects it before the menu items are
            ' enabled.
            Running.Raise(tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0))
            Assert.Same(node, tree.SelectedNode)
            Assert.True(form.conmnu_expl_open.Enabled And form.conmnu_expl_rename.Enabled And form.conmnu_expl_delete.Enabled And form.conmnu_expl_file.Enabled)
            ' A point near the bottom of the tree hits no node, which clears the selection so that
            ' only new file and new folder stay enabled.
            Running.Raise(tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, tree.Height - 5, 0))
            Assert.Null(tree.SelectedNode)
            Assert.False(form.conmnu_expl_open.Enabled Or form.conmnu_expl_rename.Enabled Or form.conmnu_expl_delete.Enabled)
            Assert.True(form.conmnu_expl_file.Enabled And form.conmnu_expl_folder.Enabled)
            ' With no project path, a node can still be opened, but new file and new folder are
            ' disabled.
            form.project_txt_project_path.Text = ""
            Running.Raise(tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0))
            Assert.True(form.conmnu_expl_open.Enabled)
            Assert.False(form.conmnu_expl_file.Enabled Or form.conmnu_expl_folder.Enabled)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub AMissingFolderShowsThePathPanelAndAFoundOneTheTreeAgain()
        Dim form = Start()
        Try
            ' The path names a folder that does not exist.
            form.project_txt_project_path.Text = _root & "-gone"
            Running.Click(form.conmnu_expl_refresh)
            Assert.StartsWith("k-1050504047 | ", Running.Boxes.Single())
            Assert.True(form.project_split_new.Expanded And form.project_group_project.Visible)
            Assert.False(form.project_group_file.Visible Or form.project_txt_project_name.Enabled)
            Assert.Equal("k-1050531423", form.ExplorerMessageLabel.Text)
            ' The whole path text is selected so that it can be typed over.
            Assert.Equal(form.project_txt_project_path.TextLength, form.project_txt_project_path.SelectionLength)
            Assert.True(form.project_btn_project_oksave.Enabled)
            Assert.Empty(form.explorer_tree.Nodes)
            form.project_txt_project_path.Text = _root
            Running.Click(form.conmnu_expl_refresh)
            Assert.True(form.explorer_tree.Visible)
            ' Six nodes: the three folders and the three files.
            Assert.Equal(6, form.explorer_tree.Nodes.Count)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickOpensAFileInOneTabAndTheMenuOpensTheSelectedOne()
        Dim form = Start()
        Try
            ' Double-clicking the same file twice still leaves only one tab.
            DoubleClick(form, "page.k-1050485559")
            DoubleClick(form, "page.k-1050485559")
            Assert.Equal({"page.k-1050485559"}, TabTexts(form))
            Dim editor = form.document_tab.SelectedTab.AttachedControl.Controls.OfType(Of ActiproSoftware.SyntaxEditor.SyntaxEditor).Single()
            Assert.Equal("<p>page</p>", editor.Text)
            ' The editor's Tag holds the full path, and loading the file does not mark the
            ' document modified.
            Assert.Equal(Path.Combine(_root, "page.k-1050485559"), CStr(editor.Tag))
            Assert.False(editor.Document.Modified)
            ' A .txt file opens no tab.
            DoubleClick(form, "notes.txt")
            Assert.Single(TabTexts(form))
            ' The file is written after the tree was loaded, so a refresh is needed before its
            ' node exists.
            File.WriteAllText(Path.Combine(_root, "other.k-1050492870"), "x")
            Running.Click(form.conmnu_expl_refresh)
            form.explorer_tree.SelectedNode = Find(form.explorer_tree.Nodes, "other.k-1050492870")
            Running.Click(form.conmnu_expl_open)
            ' Opening from the menu twice also reuses the existing tab.
            Running.Click(form.conmnu_expl_open)
            Assert.Equal({"page.k-1050485559", "other.k-1050492870"}, TabTexts(form))
            ' With no node selected, Open says so and opens nothing.
            form.explorer_tree.SelectedNode = Nothing
            Running.Click(form.conmnu_expl_open)
            Assert.Equal("k-1050504047 | k-1050530264", Running.Boxes.Last())
            Assert.Equal(2, TabTexts(form).Length)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheOpenPreviewShowsAnImageOrAPageAndClearsForOtherFiles()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            ' img is expanded so that the logo node is loaded and Find can reach it.
            Find(tree.Nodes, "img").Expand()
            Dim click = Sub(text As String) Running.Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(Find(tree.Nodes, text), MouseButtons.Left, 1, 0, 0))
            ' While the image split is collapsed, clicking a picture loads no preview.
            click("logo.k-1050531489")
            Assert.Null(form.explorer_image_preview.Image)
            form.explorer_split_image.Expanded = True
            click("logo.k-1050531489")
            Assert.True(form.explorer_image_preview.Visible And Not form.explorer_browser_preview.Visible)
            Assert.Equal(New Size(4, 4), form.explorer_image_preview.Image.Size)
            ' The picture shown before is released when the next one is shown.
            Dim shown = form.explorer_image_preview.Image
            ' Reading Width of a disposed System.Drawing image throws ArgumentException, which is
            ' how the release is observed.
            click("logo.k-1050531489")
            Assert.Throws(Of ArgumentException)(Function() shown.Width)
            click("home.k-1050530071")
            Assert.True(form.explorer_browser_preview.Visible And Not form.explorer_image_preview.Visible)
            ' A page is previewed by navigating the browser to the file's path.
            Assert.Equal(Path.Combine(_root, "home.k-1050530071"), form.explorer_browser_preview.Document.Url.LocalPath)
            click("notes.txt")
            ' Any other file clears the image preview.
            Assert.Null(form.explorer_image_preview.Image)
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub RenameRenamesOnDiskRetitlesTheOpenTabAndRefusesListedCharacters()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            DoubleClick(form, "page.k-1050485559")
            ' The rename menu item starts the label edit. The text is then typed into the tree's
            ' visible edit box, and EndEdit(False) commits it rather than cancelling it.
            Dim rename = Sub(text As String, label As String)
                             tree.SelectedNode = Find(tree.Nodes, text)
                             Running.Click(form.conmnu_expl_rename)
                             tree.Controls.OfType(Of TextBox).Single(Function(b) b.Visible).Text = label
                             tree.SelectedNode.EndEdit(False)
                             Running.Pump()
                         End Sub
            ' The file is renamed on disk, and the open tab takes the new title and the new path
            ' in its editor's Tag.
            rename("page.k-1050485559", "aboutk-1050485559")
            Assert.True(File.Exists(Path.Combine(_root, "aboutk-1050485559")))
            Assert.False(File.Exists(Path.Combine(_root, "page.k-1050485559")))
            Assert.Equal({"aboutk-1050485559"}, TabTexts(form))
            Assert.Equal(Path.Combine(_root, "aboutk-1050485559"), CStr(form.document_tab.SelectedTab.AttachedControl.Controls(0).Tag))
            Assert.NotNull(Find(tree.Nodes, "aboutk-1050485559"))
            ' Label editing is switched off again once the edit ends.
            Assert.False(tree.LabelEdit)
            Assert.Empty(Running.Boxes)
            ' Folders are renamed on disk too.
            rename("css", "styles")
            Assert.True(Directory.Exists(Path.Combine(_root, "styles")))
            ' A name keeps its extension; a listed character is refused.
            rename("notes.txt", "notes.md")
            Assert.True(File.Exists(Path.Combine(_root, "notes.md")))
            rename("notes.md", "notes?")
            ' A refused name gives one message box and leaves the file under its old name.
            Assert.Contains("cannot contain", Running.Boxes.Single())
            Assert.True(File.Exists(Path.Combine(_root, "notes.md")))
            tree.SelectedNode = Nothing
            ' F2 with no node selected shows a message instead of starting an edit.
            Key(form, Keys.F2)
            Assert.Equal("k-1050504047 | k-1050530061", Running.Boxes.Last())
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAsksRefusesAnOpenFileAndDeletesFilesAndEmptyFolders()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            DoubleClick(form, "page.k-1050485559")
            ' A file open in a tab is refused with a single message box and stays on disk.
            tree.SelectedNode = Find(tree.Nodes, "page.k-1050485559")
            Running.Click(form.conmnu_expl_delete)
            Assert.Equal("k-1050529907 | k-1050529847", Running.Boxes.Single())
            Assert.True(File.Exists(Path.Combine(_root, "page.k-1050485559")))
            tree.SelectedNode = Find(tree.Nodes, "notes.txt")
            ' The queued Cancel answers the first confirmation. The second Delete has no answer
            ' queued, so it goes ahead and removes the file and its node.
            Running.Answers.Enqueue(DialogResult.Cancel)
            Key(form, Keys.Delete)
            Assert.Equal("k-1050529907 | k-1050529889", Running.Boxes.Last())
            Assert.True(File.Exists(Path.Combine(_root, "notes.txt")))
            Key(form, Keys.Delete)
            Assert.False(File.Exists(Path.Combine(_root, "notes.txt")))
            Assert.Null(Find(tree.Nodes, "notes.txt"))
            ' Deleting a folder that still holds files gives an error box and keeps the folder.
            tree.SelectedNode = Find(tree.Nodes, "css")
            Running.Click(form.conmnu_expl_delete)
            Assert.StartsWith("k-1050504047 | ", Running.Boxes.Last())
            Assert.True(Directory.Exists(Path.Combine(_root, "css")))
            ' An empty folder is deleted, and its node is removed.
            tree.SelectedNode = Find(tree.Nodes, "empty")
            Running.Click(form.conmnu_expl_delete)
            Assert.False(Directory.Exists(Path.Combine(_root, "empty")))
            Assert.Null(Find(tree.Nodes, "empty"))
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub DraggingAFileOntoAFolderMovesItUnlessTheNameIsTaken()
        Dim form = Start()
        Try
            Dim tree = form.explorer_tree
            ' The drop point is two pixels inside the target node, converted to screen coordinates
            ' as DragEventArgs expects them. The node travels under the "k-1050529957" format, and
            ' OnDragOver must change the effect from None to Move before the drop.
            Dim drag = Sub(text As String, onto As String, data As DataObject)
                           Dim target = Find(tree.Nodes, onto).Bounds
                           Dim p = tree.PointToScreen(New Point(target.X + 2, target.Y + 2))
                           data.SetData("k-1050529957", Find(tree.Nodes, text))
                           Dim e As New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.None)
                           Running.Raise(tree, "OnDragOver", e)
                           Assert.Equal(DragDropEffects.Move, e.Effect)
                           Running.Raise(tree, "OnDragDrop", e)
                       End Sub
            drag("notes.txt", "css", New DataObject())
            Assert.True(File.Exists(Path.Combine(_root, "css", "notes.txt")))
            ' After the move, the selected node lies inside css.
            Assert.Same(Find(tree.Nodes, "css"), tree.SelectedNode.Parent)
            ' css now holds a file with the same name. Collapsing css makes its contents load
            ' again, so the clash is seen.
            File.WriteAllText(Path.Combine(_root, "css", "page.k-1050485559"), "other")
            Find(tree.Nodes, "css").Collapse()
            drag("page.k-1050485559", "css", New DataObject())
            ' The clashing move is refused: the original keeps its content, and its node stays at
            ' the root.
            Assert.Equal("<p>page</p>", File.ReadAllText(Path.Combine(_root, "page.k-1050485559")))
            Assert.Null(Find(tree.Nodes, "page.k-1050485559").Parent)
            ' Hidden: a drag started by the tree carries the node under its type name, not under
            ' the placeholder format that the drop reads, so nothing moves.
            Running.Raise(tree, "OnDragDrop", New DragEventArgs(New DataObject(Find(tree.Nodes, "home.k-1050530071")), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
            Assert.True(File.Exists(Path.Combine(_root, "home.k-1050530071")))
            ' A folder whose name the target folder already holds stays where it is, and the error is said.
            Directory.CreateDirectory(Path.Combine(_root, "css", "empty"))
            Find(tree.Nodes, "css").Collapse()
            ' The folder clash is refused too, just like the file clash.
            drag("empty", "css", New DataObject())
            Assert.True(Directory.Exists(Path.Combine(_root, "empty")))
            Assert.Contains("empty", Names(tree.Nodes))
            Assert.StartsWith("k-1050504047 | ", Running.Boxes.Last())
        Finally
            Finish(form)
        End Try
    End Sub

    <Fact>
    Public Sub OpenLocationRefusesAnEmptyProjectPath()
        Dim form = Start()
        Try
            ' Open Location with an empty project path shows exactly one message box.
            form.project_txt_project_path.Text = ""
            Running.Click(form.conmnu_expl_openlocation)
            Assert.Equal("k-1050504047 | k-1050529824", Running.Boxes.Single())
        Finally
            Finish(form)
        End Try
    End Sub
End Class
