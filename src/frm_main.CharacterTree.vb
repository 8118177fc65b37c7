' Builds a tree of insertable entries and switches the ruler units. add_reserved_characters fills
' the AdvTree with one group node holding five entries, shown in the three columns that
' create_columnheaders_charactertree adds. InsertSelectedCharacter then writes the trimmed text of
' the clicked entry's first extra cell into the SyntaxEditor controls of the selected tab. Each
' scale handler first calls clear_ruler_conmnu, then checks one menu item and sets both rulers. It
' then rewrites the first matching element of the settings XML file, so the unit is kept in that
' file.
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports DevComponents.Editors
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports System.Data.OleDb
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar.Rendering
Imports Lyquidity.UtilityLibrary.Controls
Imports System.Threading.Thread
Imports Skybound.Gecko

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' InsertSelectedCharacter writes into the SyntaxEditor controls attached to this control's
    ''' selected tab, and refuses to insert when it has no tabs.
    ''' </summary>
    Friend WithEvents TabStrip As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents RulerInchesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RulerInchesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents RulerCMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RulerCMToolStripMenuItem1 As ToolStripMenuItem
    ''' <summary>
    ''' The scale handlers always set this ruler and VRuler1 to the same unit, so the two rulers
    ''' stay in step.
    ''' </summary>
    Friend WithEvents Ruler1 As RulerControl
    Friend WithEvents VRuler1 As RulerControl
    ''' <summary>
    ''' This is an AdvTree with three columns; its rows are the group node and entries built by
    ''' add_reserved_characters.
    ''' </summary>
    Friend WithEvents DataGridView8 As DevComponents.AdvTree.AdvTree
    ''' <summary>
    ''' Images are taken by index: 0 for the group node, 3 for each entry, and 1 and 2 for an
    ''' entry's two cells, so the list must hold at least four images.
    ''' </summary>
    Friend WithEvents ImageList5 As ImageList

    ''' <summary>
    ''' Checks the CM menu item, puts both rulers in centimetre scale and stores the choice in the
    ''' settings file.
    ''' </summary>
    Private Sub SetMetricScale(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clear_ruler_conmnu()
        RulerCMToolStripMenuItem.Checked = True
        Ruler1.ScaleMode = enumScaleMode.smCentimetres
        VRuler1.ScaleMode = enumScaleMode.smCentimetres

        ' The whole settings file is loaded and saved again on every change. Only the first child
        ' element with the looked-up name is rewritten, so the file must already contain one, or
        ' indexing q(0) throws.
        Dim xdoc = XElement.Load(_settingsFilePath)
        Dim q As IEnumerable(Of XElement) = From element In xdoc.Elements(StringLookup.ln(-1050532974)) Select element

        q(0).SetValue(StringLookup.ln(-1050533006))

        xdoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same as SetMetricScale, but checks the inches item, uses inch scale and stores a different
    ''' value.
    ''' </summary>
    Private Sub SetImperialScale(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clear_ruler_conmnu()
        RulerInchesToolStripMenuItem.Checked = True

        Ruler1.ScaleMode = enumScaleMode.smInches
        VRuler1.ScaleMode = enumScaleMode.smInches

        Dim xdoc = XElement.Load(_settingsFilePath)
        Dim q As IEnumerable(Of XElement) = From element In xdoc.Elements(StringLookup.ln(-1050532974)) Select element

        ' The same element that SetMetricScale overwrites is overwritten here, with the inch
        ' value.
        q(0).SetValue(StringLookup.ln(-1050533048))

        xdoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Unchecks all the ruler unit items so that only the one checked by the caller stays checked
    ''' afterwards.
    ''' </summary>
    Public Sub clear_ruler_conmnu()
        ' Unchecks both inch/cm pairs and the two other unit items, so a caller must set its own
        ' item's Checked after this call, not before.
        conmnu_px_web_docs.Checked = False
        conmnu_mm_wdocs.Checked = False
        RulerInchesToolStripMenuItem1.Checked = False
        RulerCMToolStripMenuItem1.Checked = False
        RulerCMToolStripMenuItem.Checked = False
        RulerInchesToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Handles a mouse event on a tree node. The checks run in order, so the tab-text test wins
    ''' even when there are no tabs, and text is inserted only when both earlier tests pass.
    ''' </summary>
    Private Sub InsertSelectedCharacter(ByVal sender As System.Object, ByVal e As DevComponents.AdvTree.TreeNodeMouseEventArgs)
        If TabStrip.Text.ToLower = StringLookup.ln(-1050492538) Then
            MessageBoxEx.Show(StringLookup.ln(-1050533055), StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf DataGridView8.SelectedNode.Cells.Count > 1 Then
            ' A group row has no code cell and inserts nothing. Every SyntaxEditor on the selected
            ' tab gets the text. Any other control type here fails the For Each cast.
            For Each sett As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                ' Cells(0) is the node's own text, so Cells(1) is the first cell added in
                ' add_reserved_characters. An entry row holds three cells and the group node one.
                ' A cell text of "  ab " is inserted as "ab".
                Dim v As String = Trim(DataGridView8.SelectedNode.Cells(1).Text)
                ' Assigning SelectedText replaces any selection in the editor's active view, or
                ' inserts at the caret when nothing is selected.
                sett.SelectedView.SelectedText = v
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds the three column headers for the node text and the two added cells. Each call appends
    ''' three more columns, so calling it twice gives six.
    ''' </summary>
    Public Sub create_columnheaders_charactertree()
        With DataGridView8
            Dim MyColumn1 As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050533066))
            .Columns.Add(MyColumn1)
            ' The first two columns are fixed at 150 pixels and the third stretches to fill the
            ' rest, so a tree about 500 pixels wide leaves roughly 200 for it.
            MyColumn1.Width.Absolute = 150
            Dim MyColumn2 As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050533107))
            .Columns.Add(MyColumn2)
            MyColumn2.Width.Absolute = 150
            Dim MyColumn3 As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050533090))
            .Columns.Add(MyColumn3)
            MyColumn3.StretchToFill = True
            MyColumn3.Width.AutoSize = True
        End With
    End Sub

    ''' <summary>
    ''' Builds one group node with five child entries, each an image plus two cells whose texts come
    ''' from the lookup table. Every call adds another full copy of the group.
    ''' </summary>
    Public Sub add_reserved_characters()
        Dim NodeSpace As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533652))
        NodeSpace.Image = ImageList5.Images(0)
        DataGridView8.Nodes.Add(NodeSpace)

        Dim NodeSpaceHamster As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533713))
        NodeSpaceHamster.Image = ImageList5.Images(3)
        NodeSpace.Nodes.Add(NodeSpaceHamster)

        ' The first cell, with image 1, carries the text that InsertSelectedCharacter inserts. The
        ' second, with image 2, fills the third column.
        Dim ColumnCellMouse As New DevComponents.AdvTree.Cell
        Dim ColumnCellStructure As New DevComponents.AdvTree.Cell
        ColumnCellMouse.Images.Image = ImageList5.Images(1)
        ColumnCellStructure.Images.Image = ImageList5.Images(2)
        ColumnCellMouse.Text = StringLookup.ln(-1050533723)
        ' Cells are added in this order so the insert text stays at index 1 and the second cell at
        ' index 2.
        NodeSpaceHamster.Cells.Add(ColumnCellMouse)

        ColumnCellStructure.Text = StringLookup.ln(-1050533705)
        NodeSpaceHamster.Cells.Add(ColumnCellStructure)

        ' The next entries repeat the same pattern: a node with image 3 under NodeSpace, then its
        ' insert-text cell and its second cell.
        Dim NodeSpaceHamster1 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533755))
        NodeSpaceHamster1.Image = ImageList5.Images(3)
        NodeSpace.Nodes.Add(NodeSpaceHamster1)

        Dim ColumnCellMouse1 As New DevComponents.AdvTree.Cell
        Dim ColumnCellStructure1 As New DevComponents.AdvTree.Cell
        ColumnCellMouse1.Images.Image = ImageList5.Images(1)
        ColumnCellStructure1.Images.Image = ImageList5.Images(2)
        ColumnCellMouse1.Text = StringLookup.ln(-1050533741)
        NodeSpaceHamster1.Cells.Add(ColumnCellMouse1)

        ColumnCellStructure1.Text = StringLookup.ln(-1050533790)
        NodeSpaceHamster1.Cells.Add(ColumnCellStructure1)

        Dim NodeSpaceHamster2 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533797))
        NodeSpaceHamster2.Image = ImageList5.Images(3)
        NodeSpace.Nodes.Add(NodeSpaceHamster2)

        Dim ColumnCellMouse2 As New DevComponents.AdvTree.Cell
        Dim ColumnCellStructure2 As New DevComponents.AdvTree.Cell
        ColumnCellMouse2.Images.Image = ImageList5.Images(1)
        ColumnCellStructure2.Images.Image = ImageList5.Images(2)
        ColumnCellMouse2.Text = StringLookup.ln(-1050533807)
        NodeSpaceHamster2.Cells.Add(ColumnCellMouse2)

        ColumnCellStructure2.Text = StringLookup.ln(-1050533854)
        NodeSpaceHamster2.Cells.Add(ColumnCellStructure2)

        Dim NodeSpaceHamster3 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533833))
        NodeSpaceHamster3.Image = ImageList5.Images(3)
        NodeSpace.Nodes.Add(NodeSpaceHamster3)

        Dim ColumnCellMouse3 As New DevComponents.AdvTree.Cell
        Dim ColumnCellStructure3 As New DevComponents.AdvTree.Cell
        ColumnCellMouse3.Images.Image = ImageList5.Images(1)
        ColumnCellStructure3.Images.Image = ImageList5.Images(2)
        ColumnCellMouse3.Text = StringLookup.ln(-1050533875)
        NodeSpaceHamster3.Cells.Add(ColumnCellMouse3)

        ColumnCellStructure3.Text = StringLookup.ln(-1050533858)
        NodeSpaceHamster3.Cells.Add(ColumnCellStructure3)

        ' This fifth entry is the last, leaving NodeSpace with five children.
        Dim NodeSpaceHamster4 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050533396))
        NodeSpaceHamster4.Image = ImageList5.Images(3)
        NodeSpace.Nodes.Add(NodeSpaceHamster4)

        Dim ColumnCellMouse4 As New DevComponents.AdvTree.Cell
        Dim ColumnCellStructure4 As New DevComponents.AdvTree.Cell
        ColumnCellMouse4.Images.Image = ImageList5.Images(1)
        ColumnCellStructure4.Images.Image = ImageList5.Images(2)
        ColumnCellMouse4.Text = StringLookup.ln(-1050533382)
        NodeSpaceHamster4.Cells.Add(ColumnCellMouse4)

        ColumnCellStructure4.Text = StringLookup.ln(-1050533387)
        NodeSpaceHamster4.Cells.Add(ColumnCellStructure4)


    End Sub


End Class
