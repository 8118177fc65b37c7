''' <summary>
''' The references dock's three trees, built at start, and a double-clicked character row
''' inserted into the document. Row texts are hidden (placeholders); the characters appended
''' with ChrW show.
''' </summary>
Public Class ReferenceTests
    ''' <summary>
    ''' Gives the child count of each top-level node, in tree order, so one array states the size of
    ''' every group.
    ''' </summary>
    Private Shared Function Counts(nodes As DevComponents.AdvTree.NodeCollection) As Integer()
        Return nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(n) n.Nodes.Count).ToArray()
    End Function

    ''' <summary>Double-clicks a row: the press selects it, then the tree raises NodeDoubleClick.</summary>
    Private Shared Sub DoubleClick(tree As DevComponents.AdvTree.AdvTree, node As DevComponents.AdvTree.Node)
        ' Selecting first stands in for the mouse press, so a handler that reads SelectedNode sees
        ' this row.
        tree.SelectedNode = node
        ' Reads the delegate behind NodeDoubleClick from the tree's non-public instance field and
        ' calls it directly, so the handlers attached at start run without real mouse input.
        Dim raise = CType(GetType(DevComponents.AdvTree.AdvTree).GetField("NodeDoubleClickEvent", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(tree), [Delegate])
        raise.DynamicInvoke(tree, New DevComponents.AdvTree.TreeNodeMouseEventArgs(node))
        Running.Pump()
    End Sub

    <Fact>
    Public Sub TheThreeTreesAreBuiltAtStart()
        Dim form = Running.Start()
        Try
            Dim chars = form.character_tree
            Assert.Equal(3, chars.Columns.Count)
            ' Reserved, ISO-8859 symbols, ISO-8859 characters, maths, Greek, other entities.
            Assert.Equal({5, 34, 62, 37, 52, 50}, Counts(chars.Nodes))
            ' Each row under each group carries three cells, one per column.
            Assert.All(chars.Nodes.Cast(Of DevComponents.AdvTree.Node).SelectMany(Function(g) g.Nodes.Cast(Of DevComponents.AdvTree.Node)),
                       Sub(row) Assert.Equal(3, row.Cells.Count))
            ' Keeps last-group rows whose text is the placeholder followed by something more, so
            ' the bare placeholder row drops out; only the two curly quotes, ChrW(8220) then
            ' ChrW(8221), should remain.
            Dim quotes = chars.Nodes(5).Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(n) n.Text).Where(Function(t) t <> "k-1050535226" AndAlso t.StartsWith("k-1050535226"))
            Assert.Equal({"k-1050535226" & ChrW(8220), "k-1050535226" & ChrW(8221)}, quotes)
            Assert.Equal(2, form.dock_refer_isolang_tree.Columns.Count)
            Assert.Equal(140, form.dock_refer_isolang_tree.Nodes.Count)
            Assert.Equal(2, form.dock_refer_httpmess_tree.Columns.Count)
            Assert.Equal({2, 7, 8, 18, 6}, Counts(form.dock_refer_httpmess_tree.Nodes))
            Assert.Equal({"Characters", "HTTP messages", "ISO-639 languages"}, form.tab_refer_stab.Tabs.Cast(Of DevComponents.DotNetBar.SuperTabItem).Select(Function(t) t.Text))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickingACharacterRowInsertsItsCode()
        Dim form = Running.Start()
        Try
            Dim tree = form.character_tree
            Running.Boxes.Clear()
            ' With no document open, the double-click only shows the no-document message.
            DoubleClick(tree, tree.Nodes(0).Nodes(0))
            Assert.Equal("k-1050504047 | k-1050527107", Running.Boxes.Single())
            Running.Click(form.mnuFile_new)
            form.project_txt_file_name.Text = "page"
            form.project_cbo_file_extension.Text = ".html"
            form.project_btn_file_ok.PerformClick()
            Running.Pump()
            ' The editor is the first control of the new tab's attached control.
            Dim editor = CType(form.document_tab.SelectedTab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
            ' The two codes land one after the other with no separator, in click order, so each
            ' insert leaves the caret after its text.
            DoubleClick(tree, tree.Nodes(0).Nodes(0))
            DoubleClick(tree, tree.Nodes(5).Nodes(0))
            Assert.Equal("k-1050533723k-1050541046", editor.Text)
            ' A group row has no code and inserts nothing.
            DoubleClick(tree, tree.Nodes(5))
            Assert.Equal("k-1050533723k-1050541046", editor.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
