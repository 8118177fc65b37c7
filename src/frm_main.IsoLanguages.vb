Imports System.Data.SqlServerCe
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Docking
Imports DevComponents.DotNetBar.Ribbon
Imports ActiproSoftware.SyntaxEditor
Imports ActiproSoftware.SyntaxEditor.Commands
Imports System.Text.Encoding

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Nothing in this method clears dock_refer_isolang_tree before filling it. A second call appends another two
    ''' columns and another 140 rows after the first set, so run it once per tree or empty the
    ''' Columns and Nodes collections first.
    ''' </summary>
    Public Sub add_iso_language()
        ' The local alias and the form member refer to one AdvTree object, so every Columns.Add
        ' and Nodes.Add made through tree changes the dock_refer_isolang_tree control directly. If
        ' that member is Nothing, the first use of tree, the Columns.Add for the code column,
        ' throws NullReferenceException before any header or row is added.
        Dim tree As DevComponents.AdvTree.AdvTree = Me.dock_refer_isolang_tree

        ' The header captions, like every row's code and name below, come from fixed keys passed
        ' to StringLookup.ln. Changing what a column or row shows means changing which key is
        ' passed at that spot.
        Dim col_code As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050488074))
        ' The code column is added first, so it takes column index 0, the slot that shows each
        ' node's own text. The language column added next takes index 1. Swapping the two
        ' Columns.Add calls would put each header above the other column's cells in all 140 rows.
        tree.Columns.Add(col_code)
        ' The code column keeps a fixed width of 200, so it does not change when the window is
        ' resized. All remaining space goes to the language column.
        col_code.Width.Absolute = 200
        ' This header's caption also comes from a fixed lookup key. Unlike the code column, it
        ' gets no absolute width. Its size comes from the two settings applied after it joins the
        ' tree.
        Dim col_language As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050513269))
        ' On a tree with no columns before this call, this header ends at index 1 and
        ' Columns.Count becomes 2. A second call adds a fresh pair, which leaves 4 headers, with
        ' this caption repeated at index 3.
        tree.Columns.Add(col_language)
        ' StretchToFill together with AutoSize lets the name column size to its text and then
        ' widen to use the rest of the tree's width past the fixed code column.
        col_language.StretchToFill = True
        ' These two settings affect only the language header. The code column keeps the absolute
        ' 200 set above, whatever size the tree takes.
        col_language.Width.AutoSize = True

        ' The text given to the Node constructor fills the node's own first cell, which sits under
        ' the code column. The language name has to go in a second cell added to node1.Cells so
        ' that it lines up with the language column. Every row below keeps this same two-cell
        ' shape. A row without the added cell shows an empty name, and a third column would need a
        ' third cell added to every row.
        Dim node1 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513254))
        ' ImageList2 must hold at least five images, because every row uses index 3 for the code
        ' icon and index 4 for the name icon. With fewer images the Images indexer throws
        ' ArgumentOutOfRangeException on this first row, after both columns have already been
        ' added. The tree is then left with headers and no rows.
        node1.Image = Me.ImageList2.Images(3)
        ' Nodes.Add appends, so the rows appear in the order the blocks are written here. Nothing
        ' in this method sorts them by code or by name, so a new language goes where its block is
        ' placed.
        tree.Nodes.Add(node1)
        ' With exactly four images in ImageList2, index 3 above works, and node1 is already in
        ' tree.Nodes when index 4 is read for this cell. The tree then keeps one row that shows a
        ' code and no name. Each block makes its own Cell and adds it to one node only, so each
        ' row owns a separate name cell.
        Dim cell1 As New DevComponents.AdvTree.Cell
        ' The name cell gets its own icon, separate from the node's icon set just above, so the
        ' code and name columns each show an image.
        cell1.Images.Image = Me.ImageList2.Images(4)
        ' The name lookup runs after node1 has joined the tree. If it throws, node1 stays in the
        ' list with only its code, and the other 139 rows are never added.
        cell1.Text = StringLookup.ln(-1050513304)
        ' From here on the row is complete. Cell index 0 holds the code shown by the node itself
        ' and index 1 holds the language name, matching the order in which the two columns were
        ' added.
        node1.Cells.Add(cell1)

        ' Every later block repeats the steps of the first row with its own pair of keys. The key
        ' in the Node constructor is the code and the key on the cell is the name. Keep each pair
        ' inside one block when adding, removing or moving a row, or a code ends up beside the
        ' wrong language name.
        Dim node2 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513311))
        ' Each row sets image index 3 on the node, so all 140 code cells show the same icon. To
        ' give one row its own icon, change the index in that row's block, and make sure
        ' ImageList2 holds that index.
        node2.Image = Me.ImageList2.Images(3)
        ' On a tree that was empty, nodeN ends at index N minus 1 of tree.Nodes. For example,
        ' node2 ends at index 1 and node140 at index 139.
        tree.Nodes.Add(node2)
        ' Like every cellN, cell2 is added to its node only a few lines further on. In the
        ' meantime the row is already in the tree with a blank language column.
        Dim cell2 As New DevComponents.AdvTree.Cell
        ' node.Image and cell.Images.Image are separate properties: the first puts an icon in the
        ' code column and the second puts one in the language column. Swapping which one gets
        ' index 3 and which gets index 4 would swap the two icons in this row only.
        cell2.Images.Image = Me.ImageList2.Images(4)
        ' Each block calls StringLookup.ln twice, once for the code and once for the name. One run
        ' therefore makes 280 row lookups plus 2 for the headers, 282 in all.
        cell2.Text = StringLookup.ln(-1050513294)
        ' tree.Nodes holds the node object itself, so a cell added here after the node joined the
        ' tree still becomes part of that row.
        node2.Cells.Add(cell2)

        ' A lookup that throws stops the method partway, and everything added before it stays. If
        ' row 3's name lookup failed, rows 1 and 2 would be complete, row 3 would show only its
        ' code, and rows 4 to 140 would be absent.
        Dim node3 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513333))
        ' The icon is set before the node joins the tree, so the row carries it from the moment
        ' Nodes.Add runs. The code text was already fixed by the constructor.
        node3.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node3)
        Dim cell3 As New DevComponents.AdvTree.Cell
        cell3.Images.Image = Me.ImageList2.Images(4)
        ' The text and image are both set before Cells.Add, so the name cell reaches the row
        ' already filled in.
        cell3.Text = StringLookup.ln(-1050513319)
        node3.Cells.Add(cell3)

        ' Inserting a new block before this one shifts every later row down by one. node4 would
        ' move from index 3 to 4, node140 from 139 to 140, and the total would become 141.
        Dim node4 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513322))
        node4.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node4)
        Dim cell4 As New DevComponents.AdvTree.Cell
        cell4.Images.Image = Me.ImageList2.Images(4)
        cell4.Text = StringLookup.ln(-1050513369)
        node4.Cells.Add(cell4)

        ' The names node5 and cell5 are locals that nothing reads after this block, so renumbering
        ' the variables changes nothing on screen. Only the block order and the two keys decide
        ' what this row shows.
        Dim node5 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513348))
        node5.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node5)
        Dim cell5 As New DevComponents.AdvTree.Cell
        cell5.Images.Image = Me.ImageList2.Images(4)
        cell5.Text = StringLookup.ln(-1050513396)
        ' Every block adds exactly one cell, so each row ends with two cells, code then name. An
        ' extra cell in any block would have no column to show in, because only two headers exist.
        node5.Cells.Add(cell5)

        ' The code key and the name key of a row go to separate calls, and neither is computed
        ' from the other. When a row shows the wrong text, check each key on its own.
        Dim node6 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513403))
        node6.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node6)
        Dim cell6 As New DevComponents.AdvTree.Cell
        cell6.Images.Image = Me.ImageList2.Images(4)
        cell6.Text = StringLookup.ln(-1050513388)
        node6.Cells.Add(cell6)

        ' On a second call this row would appear again at index 146, that is 140 plus 6, because
        ' the new set is appended after the first 140 rows.
        Dim node7 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512915))
        node7.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node7)
        Dim cell7 As New DevComponents.AdvTree.Cell
        cell7.Images.Image = Me.ImageList2.Images(4)
        cell7.Text = StringLookup.ln(-1050512910)
        node7.Cells.Add(cell7)

        ' Every node is added directly to tree.Nodes, so all 140 rows are top-level siblings with
        ' no parent and no children. The list is flat.
        Dim node8 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512949))
        node8.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node8)
        Dim cell8 As New DevComponents.AdvTree.Cell
        cell8.Images.Image = Me.ImageList2.Images(4)
        cell8.Text = StringLookup.ln(-1050512936)
        node8.Cells.Add(cell8)

        ' No block reads anything another block set. Apart from their order the blocks are
        ' independent, so one can be removed whole without changing how the others are built.
        Dim node9 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512943))
        node9.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node9)
        Dim cell9 As New DevComponents.AdvTree.Cell
        cell9.Images.Image = Me.ImageList2.Images(4)
        cell9.Text = StringLookup.ln(-1050512992)
        node9.Cells.Add(cell9)

        ' By the end of this block the tree has gained ten rows since the method started, and each
        ' already holds both its cells. A later failure leaves these ten untouched.
        Dim node10 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512967))
        node10.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node10)
        Dim cell10 As New DevComponents.AdvTree.Cell
        cell10.Images.Image = Me.ImageList2.Images(4)
        cell10.Text = StringLookup.ln(-1050513011)
        node10.Cells.Add(cell10)

        ' If the code lookup in this constructor threw, the node would never be created or added.
        ' Rows 1 to 10 would be complete and row 11 would be missing entirely, not half-filled as
        ' after a failure on a name lookup.
        Dim node11 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512998))
        node11.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node11)
        Dim cell11 As New DevComponents.AdvTree.Cell
        cell11.Images.Image = Me.ImageList2.Images(4)
        cell11.Text = StringLookup.ln(-1050513046)
        node11.Cells.Add(cell11)

        ' Both keys pass straight through StringLookup.ln to the display. This method neither
        ' checks nor compares the returned text, so whatever that call gives back is exactly what
        ' the row shows.
        Dim node12 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513053))
        node12.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node12)
        Dim cell12 As New DevComponents.AdvTree.Cell
        cell12.Images.Image = Me.ImageList2.Images(4)
        cell12.Text = StringLookup.ln(-1050513038)
        node12.Cells.Add(cell12)

        Dim node13 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513077))
        node13.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node13)
        Dim cell13 As New DevComponents.AdvTree.Cell
        cell13.Images.Image = Me.ImageList2.Images(4)
        cell13.Text = StringLookup.ln(-1050513072)
        node13.Cells.Add(cell13)

        ' Nothing in this method compares a row's keys with those of earlier rows, so keeping
        ' codes distinct is left to whoever edits these blocks. Rows 1 and 29 already share a name
        ' key.
        Dim node14 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513111))
        node14.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node14)
        Dim cell14 As New DevComponents.AdvTree.Cell
        cell14.Images.Image = Me.ImageList2.Images(4)
        cell14.Text = StringLookup.ln(-1050513095)
        node14.Cells.Add(cell14)

        Dim node15 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513098))
        node15.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node15)
        Dim cell15 As New DevComponents.AdvTree.Cell
        cell15.Images.Image = Me.ImageList2.Images(4)
        cell15.Text = StringLookup.ln(-1050513151)
        node15.Cells.Add(cell15)

        ' A block is seven lines, from Dim nodeN through nodeN.Cells.Add. To move or delete a row,
        ' take all seven together so the node, its cell and both keys stay one unit.
        Dim node16 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513122))
        node16.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node16)
        Dim cell16 As New DevComponents.AdvTree.Cell
        cell16.Images.Image = Me.ImageList2.Images(4)
        cell16.Text = StringLookup.ln(-1050511634)
        node16.Cells.Add(cell16)

        ' Every block calls ImageList2.Images(3) again instead of reading it once into a variable,
        ' so each row goes back to the image list for its own icon.
        Dim node17 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511641))
        node17.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node17)
        Dim cell17 As New DevComponents.AdvTree.Cell
        cell17.Images.Image = Me.ImageList2.Images(4)
        cell17.Text = StringLookup.ln(-1050511626)
        node17.Cells.Add(cell17)

        ' Dropping only the Nodes.Add line of a block would leave a node that is built and given
        ' its cell but never shown, because nothing else here adds it to the tree.
        Dim node18 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511665))
        node18.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node18)
        Dim cell18 As New DevComponents.AdvTree.Cell
        cell18.Images.Image = Me.ImageList2.Images(4)
        cell18.Text = StringLookup.ln(-1050511651)
        node18.Cells.Add(cell18)

        Dim node19 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511702))
        node19.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node19)
        Dim cell19 As New DevComponents.AdvTree.Cell
        cell19.Images.Image = Me.ImageList2.Images(4)
        cell19.Text = StringLookup.ln(-1050511686)
        node19.Cells.Add(cell19)

        ' By the end of this block 20 rows are in place and 42 lookups have been made, 40 for rows
        ' plus the 2 header captions. The remaining 120 rows make the other 240.
        Dim node20 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511693))
        node20.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node20)
        Dim cell20 As New DevComponents.AdvTree.Cell
        cell20.Images.Image = Me.ImageList2.Images(4)
        cell20.Text = StringLookup.ln(-1050511728)
        node20.Cells.Add(cell20)

        Dim node21 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511767))
        node21.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node21)
        Dim cell21 As New DevComponents.AdvTree.Cell
        cell21.Images.Image = Me.ImageList2.Images(4)
        cell21.Text = StringLookup.ln(-1050511745)
        node21.Cells.Add(cell21)

        ' Dropping only the Cells.Add line of a block gives a row whose language column stays
        ' blank while its neighbours are filled, because the prepared cell never reaches the node.
        Dim node22 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511756))
        node22.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node22)
        Dim cell22 As New DevComponents.AdvTree.Cell
        cell22.Images.Image = Me.ImageList2.Images(4)
        cell22.Text = StringLookup.ln(-1050511804)
        node22.Cells.Add(cell22)

        Dim node23 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511779))
        node23.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node23)
        Dim cell23 As New DevComponents.AdvTree.Cell
        cell23.Images.Image = Me.ImageList2.Images(4)
        cell23.Text = StringLookup.ln(-1050511862)
        node23.Cells.Add(cell23)

        ' Row 24 is at index 23. A block inserted here would push it to index 24, and row 25's
        ' block would become the 26th row in the list.
        Dim node24 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511869))
        node24.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node24)
        Dim cell24 As New DevComponents.AdvTree.Cell
        cell24.Images.Image = Me.ImageList2.Images(4)
        cell24.Text = StringLookup.ln(-1050511856)
        node24.Cells.Add(cell24)

        ' To add a row by copying a block, rename every nodeN and cellN in the copy. Visual Basic
        ' rejects a second Dim of the same local in one method, and a missed rename on the last
        ' line would attach the new cell to the old row.
        Dim node25 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511383))
        node25.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node25)
        Dim cell25 As New DevComponents.AdvTree.Cell
        cell25.Images.Image = Me.ImageList2.Images(4)
        cell25.Text = StringLookup.ln(-1050498463)
        node25.Cells.Add(cell25)

        Dim node26 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511362))
        node26.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node26)
        Dim cell26 As New DevComponents.AdvTree.Cell
        cell26.Images.Image = Me.ImageList2.Images(4)
        cell26.Text = StringLookup.ln(-1050511416)
        node26.Cells.Add(cell26)

        ' Each cell gets only an image and text. Every other Cell property keeps the value a new
        ' Cell starts with, so styling a single name cell would mean setting more properties in
        ' its block.
        Dim node27 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511423))
        node27.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node27)
        Dim cell27 As New DevComponents.AdvTree.Cell
        cell27.Images.Image = Me.ImageList2.Images(4)
        cell27.Text = StringLookup.ln(-1050511408)
        node27.Cells.Add(cell27)

        Dim node28 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511447))
        node28.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node28)
        Dim cell28 As New DevComponents.AdvTree.Cell
        cell28.Images.Image = Me.ImageList2.Images(4)
        cell28.Text = StringLookup.ln(-1050511429)
        node28.Cells.Add(cell28)

        Dim node29 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511440))
        node29.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node29)
        Dim cell29 As New DevComponents.AdvTree.Cell
        ' This row uses the same name key as the first row (node1), so both rows show the same
        ' text in the language column. Only their codes tell them apart in the list.
        cell29.Images.Image = Me.ImageList2.Images(4)
        ' Because the key is shared, whatever StringLookup.ln returns for it shows in both row 1
        ' and row 29. To give one of them different text, pass a different key in that row's
        ' block.
        cell29.Text = StringLookup.ln(-1050513304)
        node29.Cells.Add(cell29)

        Dim node30 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511488))
        node30.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node30)
        Dim cell30 As New DevComponents.AdvTree.Cell
        cell30.Images.Image = Me.ImageList2.Images(4)
        cell30.Text = StringLookup.ln(-1050511466)
        node30.Cells.Add(cell30)

        ' Row 31 sits at index 30. Like every row, its position changes if any earlier block is
        ' added, removed or moved, so finding a row by its index depends on this block order.
        Dim node31 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511505))
        node31.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node31)
        Dim cell31 As New DevComponents.AdvTree.Cell
        cell31.Images.Image = Me.ImageList2.Images(4)
        cell31.Text = StringLookup.ln(-1050511492)
        node31.Cells.Add(cell31)

        Dim node32 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511499))
        node32.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node32)
        Dim cell32 As New DevComponents.AdvTree.Cell
        cell32.Images.Image = Me.ImageList2.Images(4)
        cell32.Text = StringLookup.ln(-1050511526)
        node32.Cells.Add(cell32)

        Dim node33 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511533))
        node33.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node33)
        Dim cell33 As New DevComponents.AdvTree.Cell
        cell33.Images.Image = Me.ImageList2.Images(4)
        cell33.Text = StringLookup.ln(-1050511571)
        node33.Cells.Add(cell33)

        ' Each block runs the same steps in the same order: the node is constructed with its code,
        ' given its icon and added to the tree, and then its name cell is built and attached.
        Dim node34 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511558))
        node34.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node34)
        Dim cell34 As New DevComponents.AdvTree.Cell
        cell34.Images.Image = Me.ImageList2.Images(4)
        cell34.Text = StringLookup.ln(-1050511561)
        node34.Cells.Add(cell34)

        Dim node35 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511604))
        node35.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node35)
        Dim cell35 As New DevComponents.AdvTree.Cell
        cell35.Images.Image = Me.ImageList2.Images(4)
        cell35.Text = StringLookup.ln(-1050511588)
        node35.Cells.Add(cell35)

        ' Rows 1 to 35 are already finished when this block begins, and no later block goes back
        ' and changes them.
        Dim node36 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511595))
        node36.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node36)
        Dim cell36 As New DevComponents.AdvTree.Cell
        cell36.Images.Image = Me.ImageList2.Images(4)
        cell36.Text = StringLookup.ln(-1050512156)
        node36.Cells.Add(cell36)

        Dim node37 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512131))
        node37.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node37)
        Dim cell37 As New DevComponents.AdvTree.Cell
        cell37.Images.Image = Me.ImageList2.Images(4)
        cell37.Text = StringLookup.ln(-1050512179)
        node37.Cells.Add(cell37)

        ' Nothing in this method selects, expands or scrolls to any row. It only adds them.
        Dim node38 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512166))
        node38.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node38)
        Dim cell38 As New DevComponents.AdvTree.Cell
        cell38.Images.Image = Me.ImageList2.Images(4)
        cell38.Text = StringLookup.ln(-1050512213)
        node38.Cells.Add(cell38)

        Dim node39 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512224))
        node39.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node39)
        Dim cell39 As New DevComponents.AdvTree.Cell
        cell39.Images.Image = Me.ImageList2.Images(4)
        cell39.Text = StringLookup.ln(-1050512242)
        node39.Cells.Add(cell39)

        Dim node40 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512249))
        node40.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node40)
        Dim cell40 As New DevComponents.AdvTree.Cell
        cell40.Images.Image = Me.ImageList2.Images(4)
        cell40.Text = StringLookup.ln(-1050512279)
        node40.Cells.Add(cell40)

        Dim node41 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512282))
        node41.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node41)
        Dim cell41 As New DevComponents.AdvTree.Cell
        cell41.Images.Image = Me.ImageList2.Images(4)
        cell41.Text = StringLookup.ln(-1050512265)
        node41.Cells.Add(cell41)

        ' On a tree that already holds 140 rows from a first call, this row lands at index 181,
        ' that is 140 plus 41.
        Dim node42 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512308))
        node42.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node42)
        Dim cell42 As New DevComponents.AdvTree.Cell
        cell42.Images.Image = Me.ImageList2.Images(4)
        cell42.Text = StringLookup.ln(-1050512289)
        node42.Cells.Add(cell42)

        Dim node43 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512300))
        node43.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node43)
        Dim cell43 As New DevComponents.AdvTree.Cell
        cell43.Images.Image = Me.ImageList2.Images(4)
        cell43.Text = StringLookup.ln(-1050512346)
        node43.Cells.Add(cell43)

        Dim node44 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512321))
        node44.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node44)
        Dim cell44 As New DevComponents.AdvTree.Cell
        cell44.Images.Image = Me.ImageList2.Images(4)
        cell44.Text = StringLookup.ln(-1050512381)
        node44.Cells.Add(cell44)

        Dim node45 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512360))
        node45.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node45)
        Dim cell45 As New DevComponents.AdvTree.Cell
        cell45.Images.Image = Me.ImageList2.Images(4)
        cell45.Text = StringLookup.ln(-1050511896)
        node45.Cells.Add(cell45)

        ' Each block leaves tree.Nodes.Count one higher than before it ran. After this block the
        ' count is 46 more than when the method started.
        Dim node46 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511903))
        node46.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node46)
        Dim cell46 As New DevComponents.AdvTree.Cell
        cell46.Images.Image = Me.ImageList2.Images(4)
        cell46.Text = StringLookup.ln(-1050511882)
        node46.Cells.Add(cell46)

        Dim node47 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511921))
        node47.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node47)
        Dim cell47 As New DevComponents.AdvTree.Cell
        cell47.Images.Image = Me.ImageList2.Images(4)
        cell47.Text = StringLookup.ln(-1050511911)
        node47.Cells.Add(cell47)

        Dim node48 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511914))
        node48.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node48)
        Dim cell48 As New DevComponents.AdvTree.Cell
        cell48.Images.Image = Me.ImageList2.Images(4)
        cell48.Text = StringLookup.ln(-1050511967)
        node48.Cells.Add(cell48)

        Dim node49 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511950))
        node49.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node49)
        Dim cell49 As New DevComponents.AdvTree.Cell
        cell49.Images.Image = Me.ImageList2.Images(4)
        cell49.Text = StringLookup.ln(-1050511988)
        node49.Cells.Add(cell49)

        Dim node50 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050511995))
        node50.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node50)
        Dim cell50 As New DevComponents.AdvTree.Cell
        cell50.Images.Image = Me.ImageList2.Images(4)
        cell50.Text = StringLookup.ln(-1050512021)
        node50.Cells.Add(cell50)

        ' A row's code is given only through the Node constructor, so changing the code means
        ' changing the key here. Editing the cell's text below changes only the language column.
        Dim node51 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512032))
        node51.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node51)
        Dim cell51 As New DevComponents.AdvTree.Cell
        cell51.Images.Image = Me.ImageList2.Images(4)
        cell51.Text = StringLookup.ln(-1050512010)
        node51.Cells.Add(cell51)

        Dim node52 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512049))
        node52.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node52)
        Dim cell52 As New DevComponents.AdvTree.Cell
        cell52.Images.Image = Me.ImageList2.Images(4)
        cell52.Text = StringLookup.ln(-1050512046)
        node52.Cells.Add(cell52)

        ' Removing this block alone makes node54 the 53rd row, at index 52. Every row after it
        ' moves up one, which ends with node140 at index 138 and a total of 139.
        Dim node53 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512081))
        node53.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node53)
        Dim cell53 As New DevComponents.AdvTree.Cell
        cell53.Images.Image = Me.ImageList2.Images(4)
        cell53.Text = StringLookup.ln(-1050512077)
        node53.Cells.Add(cell53)

        Dim node54 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512120))
        node54.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node54)
        Dim cell54 As New DevComponents.AdvTree.Cell
        cell54.Images.Image = Me.ImageList2.Images(4)
        cell54.Text = StringLookup.ln(-1050512100)
        node54.Cells.Add(cell54)

        Dim node55 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050512107))
        node55.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node55)
        Dim cell55 As New DevComponents.AdvTree.Cell
        cell55.Images.Image = Me.ImageList2.Images(4)
        cell55.Text = StringLookup.ln(-1050514693)
        node55.Cells.Add(cell55)

        ' A failure on this row's name lookup would leave 56 rows in the tree. Row 56 would have a
        ' code but no name, and rows 57 to 140 would be missing.
        Dim node56 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514704))
        node56.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node56)
        Dim cell56 As New DevComponents.AdvTree.Cell
        cell56.Images.Image = Me.ImageList2.Images(4)
        cell56.Text = StringLookup.ln(-1050514752)
        node56.Cells.Add(cell56)

        Dim node57 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514727))
        node57.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node57)
        Dim cell57 As New DevComponents.AdvTree.Cell
        cell57.Images.Image = Me.ImageList2.Images(4)
        cell57.Text = StringLookup.ln(-1050514773)
        node57.Cells.Add(cell57)

        Dim node58 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514784))
        node58.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node58)
        Dim cell58 As New DevComponents.AdvTree.Cell
        cell58.Images.Image = Me.ImageList2.Images(4)
        cell58.Text = StringLookup.ln(-1050514768)
        node58.Cells.Add(cell58)

        Dim node59 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514807))
        node59.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node59)
        Dim cell59 As New DevComponents.AdvTree.Cell
        cell59.Images.Image = Me.ImageList2.Images(4)
        cell59.Text = StringLookup.ln(-1050514786)
        node59.Cells.Add(cell59)

        Dim node60 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514793))
        node60.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node60)
        Dim cell60 As New DevComponents.AdvTree.Cell
        cell60.Images.Image = Me.ImageList2.Images(4)
        cell60.Text = StringLookup.ln(-1050514844)
        node60.Cells.Add(cell60)

        ' A block inserted here puts the new row at index 60, between the rows built by node60 and
        ' node61. Every block from node61 onward then moves down one index.
        Dim node61 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514819))
        node61.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node61)
        Dim cell61 As New DevComponents.AdvTree.Cell
        cell61.Images.Image = Me.ImageList2.Images(4)
        cell61.Text = StringLookup.ln(-1050514867)
        node61.Cells.Add(cell61)

        Dim node62 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514854))
        node62.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node62)
        Dim cell62 As New DevComponents.AdvTree.Cell
        cell62.Images.Image = Me.ImageList2.Images(4)
        cell62.Text = StringLookup.ln(-1050514901)
        node62.Cells.Add(cell62)

        Dim node63 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514912))
        node63.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node63)
        Dim cell63 As New DevComponents.AdvTree.Cell
        cell63.Images.Image = Me.ImageList2.Images(4)
        cell63.Text = StringLookup.ln(-1050514893)
        node63.Cells.Add(cell63)

        ' Moving this block to the top of the rows, just after the two headers, would make it row
        ' 1 at index 0 and push the old row 1 to index 1. Nothing else in the method would need to
        ' change.
        Dim node64 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514936))
        node64.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node64)
        Dim cell64 As New DevComponents.AdvTree.Cell
        cell64.Images.Image = Me.ImageList2.Images(4)
        cell64.Text = StringLookup.ln(-1050514923)
        node64.Cells.Add(cell64)

        Dim node65 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514462))
        node65.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node65)
        Dim cell65 As New DevComponents.AdvTree.Cell
        cell65.Images.Image = Me.ImageList2.Images(4)
        cell65.Text = StringLookup.ln(-1050514446)
        node65.Cells.Add(cell65)

        ' Each row reads ImageList2.Images twice, so the method reads that collection 280 times.
        ' Index 3 and index 4 are the only positions it uses.
        Dim node66 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514485))
        node66.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node66)
        Dim cell66 As New DevComponents.AdvTree.Cell
        cell66.Images.Image = Me.ImageList2.Images(4)
        cell66.Text = StringLookup.ln(-1050514477)
        node66.Cells.Add(cell66)

        Dim node67 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514520))
        node67.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node67)
        Dim cell67 As New DevComponents.AdvTree.Cell
        cell67.Images.Image = Me.ImageList2.Images(4)
        cell67.Text = StringLookup.ln(-1050514501)
        node67.Cells.Add(cell67)

        Dim node68 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514512))
        node68.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node68)
        Dim cell68 As New DevComponents.AdvTree.Cell
        cell68.Images.Image = Me.ImageList2.Images(4)
        cell68.Text = StringLookup.ln(-1050514560)
        node68.Cells.Add(cell68)

        Dim node69 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514535))
        node69.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node69)
        Dim cell69 As New DevComponents.AdvTree.Cell
        cell69.Images.Image = Me.ImageList2.Images(4)
        cell69.Text = StringLookup.ln(-1050514578)
        node69.Cells.Add(cell69)

        ' After this block exactly half the rows, 70 of 140, are in place. A failure in the next
        ' block would leave rows 1 to 70 complete.
        Dim node70 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514585))
        node70.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node70)
        Dim cell70 As New DevComponents.AdvTree.Cell
        cell70.Images.Image = Me.ImageList2.Images(4)
        cell70.Text = StringLookup.ln(-1050514575)
        node70.Cells.Add(cell70)

        Dim node71 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514610))
        node71.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node71)
        Dim cell71 As New DevComponents.AdvTree.Cell
        cell71.Images.Image = Me.ImageList2.Images(4)
        cell71.Text = StringLookup.ln(-1050514604)
        node71.Cells.Add(cell71)

        ' Row 72 is at index 71, just past the halfway point. Everything built by the earlier 71
        ' blocks is already final.
        Dim node72 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514643))
        node72.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node72)
        Dim cell72 As New DevComponents.AdvTree.Cell
        cell72.Images.Image = Me.ImageList2.Images(4)
        cell72.Text = StringLookup.ln(-1050498963)
        node72.Cells.Add(cell72)

        Dim node73 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514675))
        node73.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node73)
        Dim cell73 As New DevComponents.AdvTree.Cell
        cell73.Images.Image = Me.ImageList2.Images(4)
        cell73.Text = StringLookup.ln(-1050514659)
        node73.Cells.Add(cell73)

        ' The two icon indices are written as literals in every block. To change the icon for all
        ' rows, edit 140 node lines or 140 cell lines, because there is no single setting.
        Dim node74 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515222))
        node74.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node74)
        Dim cell74 As New DevComponents.AdvTree.Cell
        cell74.Images.Image = Me.ImageList2.Images(4)
        cell74.Text = StringLookup.ln(-1050515207)
        node74.Cells.Add(cell74)

        Dim node75 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515210))
        node75.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node75)
        Dim cell75 As New DevComponents.AdvTree.Cell
        cell75.Images.Image = Me.ImageList2.Images(4)
        cell75.Text = StringLookup.ln(-1050515259)
        node75.Cells.Add(cell75)

        ' Nodes are created, filled and added one at a time, with no list built first. No single
        ' place holds all 140 keys, so each key change is made in its own block.
        Dim node76 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515246))
        node76.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node76)
        Dim cell76 As New DevComponents.AdvTree.Cell
        cell76.Images.Image = Me.ImageList2.Images(4)
        cell76.Text = StringLookup.ln(-1050515293)
        node76.Cells.Add(cell76)

        Dim node77 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515272))
        node77.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node77)
        Dim cell77 As New DevComponents.AdvTree.Cell
        cell77.Images.Image = Me.ImageList2.Images(4)
        cell77.Text = StringLookup.ln(-1050515318)
        node77.Cells.Add(cell77)

        Dim node78 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515325))
        node78.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node78)
        Dim cell78 As New DevComponents.AdvTree.Cell
        cell78.Images.Image = Me.ImageList2.Images(4)
        cell78.Text = StringLookup.ln(-1050515311)
        node78.Cells.Add(cell78)

        Dim node79 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515346))
        node79.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node79)
        Dim cell79 As New DevComponents.AdvTree.Cell
        cell79.Images.Image = Me.ImageList2.Images(4)
        cell79.Text = StringLookup.ln(-1050515330)
        node79.Cells.Add(cell79)

        Dim node80 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515337))
        node80.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node80)
        Dim cell80 As New DevComponents.AdvTree.Cell
        cell80.Images.Image = Me.ImageList2.Images(4)
        cell80.Text = StringLookup.ln(-1050515391)
        node80.Cells.Add(cell80)

        ' node81 ends at index 80. A run that stops on its code lookup leaves exactly 80 complete
        ' rows. A run that stops on its name lookup leaves 81 rows, and the last one has no name.
        Dim node81 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515362))
        node81.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node81)
        Dim cell81 As New DevComponents.AdvTree.Cell
        cell81.Images.Image = Me.ImageList2.Images(4)
        cell81.Text = StringLookup.ln(-1050515410)
        node81.Cells.Add(cell81)

        Dim node82 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515417))
        node82.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node82)
        Dim cell82 As New DevComponents.AdvTree.Cell
        cell82.Images.Image = Me.ImageList2.Images(4)
        cell82.Text = StringLookup.ln(-1050515403)
        node82.Cells.Add(cell82)

        Dim node83 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515454))
        node83.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node83)
        Dim cell83 As New DevComponents.AdvTree.Cell
        cell83.Images.Image = Me.ImageList2.Images(4)
        cell83.Text = StringLookup.ln(-1050515440)
        node83.Cells.Add(cell83)

        ' Row 84 sits at index 83. Nothing in this block depends on earlier rows, so it builds the
        ' same way whether the tree started empty or not.
        Dim node84 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514967))
        node84.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node84)
        Dim cell84 As New DevComponents.AdvTree.Cell
        cell84.Images.Image = Me.ImageList2.Images(4)
        cell84.Text = StringLookup.ln(-1050514949)
        node84.Cells.Add(cell84)

        Dim node85 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514960))
        node85.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node85)
        Dim cell85 As New DevComponents.AdvTree.Cell
        cell85.Images.Image = Me.ImageList2.Images(4)
        cell85.Text = StringLookup.ln(-1050515005)
        node85.Cells.Add(cell85)

        ' Nothing uses the nodeN or cellN variables after the method ends. Once it returns, the
        ' rows can be reached only through tree.Nodes on the control.
        Dim node86 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514984))
        node86.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node86)
        Dim cell86 As New DevComponents.AdvTree.Cell
        cell86.Images.Image = Me.ImageList2.Images(4)
        cell86.Text = StringLookup.ln(-1050527102)
        node86.Cells.Add(cell86)

        Dim node87 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515026))
        node87.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node87)
        Dim cell87 As New DevComponents.AdvTree.Cell
        cell87.Images.Image = Me.ImageList2.Images(4)
        cell87.Text = StringLookup.ln(-1050515010)
        node87.Cells.Add(cell87)

        Dim node88 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515017))
        node88.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node88)
        Dim cell88 As New DevComponents.AdvTree.Cell
        cell88.Images.Image = Me.ImageList2.Images(4)
        cell88.Text = StringLookup.ln(-1050515071)
        node88.Cells.Add(cell88)

        Dim node89 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515042))
        node89.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node89)
        Dim cell89 As New DevComponents.AdvTree.Cell
        cell89.Images.Image = Me.ImageList2.Images(4)
        cell89.Text = StringLookup.ln(-1050515078)
        node89.Cells.Add(cell89)

        Dim node90 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515085))
        node90.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node90)
        Dim cell90 As New DevComponents.AdvTree.Cell
        cell90.Images.Image = Me.ImageList2.Images(4)
        cell90.Text = StringLookup.ln(-1050530921)
        node90.Cells.Add(cell90)

        ' To drop a language from the list, delete this whole block. Every later row then moves up
        ' one index and the total falls to 139.
        Dim node91 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515109))
        node91.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node91)
        Dim cell91 As New DevComponents.AdvTree.Cell
        cell91.Images.Image = Me.ImageList2.Images(4)
        cell91.Text = StringLookup.ln(-1050515158)
        node91.Cells.Add(cell91)

        Dim node92 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515165))
        node92.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node92)
        Dim cell92 As New DevComponents.AdvTree.Cell
        cell92.Images.Image = Me.ImageList2.Images(4)
        cell92.Text = StringLookup.ln(-1050533048)
        node92.Cells.Add(cell92)

        Dim node93 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515146))
        node93.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node93)
        Dim cell93 As New DevComponents.AdvTree.Cell
        cell93.Images.Image = Me.ImageList2.Images(4)
        cell93.Text = StringLookup.ln(-1050515194)
        node93.Cells.Add(cell93)

        Dim node94 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050515169))
        node94.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node94)
        Dim cell94 As New DevComponents.AdvTree.Cell
        cell94.Images.Image = Me.ImageList2.Images(4)
        cell94.Text = StringLookup.ln(-1050513681)
        node94.Cells.Add(cell94)

        Dim node95 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513692))
        node95.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node95)
        Dim cell95 As New DevComponents.AdvTree.Cell
        cell95.Images.Image = Me.ImageList2.Images(4)
        cell95.Text = StringLookup.ln(-1050531062)
        node95.Cells.Add(cell95)

        ' Both the node icon and the cell icon are read by position, not by name, so reordering
        ' the images inside ImageList2 changes the icons of every row at once.
        Dim node96 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513713))
        node96.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node96)
        Dim cell96 As New DevComponents.AdvTree.Cell
        cell96.Images.Image = Me.ImageList2.Images(4)
        cell96.Text = StringLookup.ln(-1050513700)
        node96.Cells.Add(cell96)

        Dim node97 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513707))
        node97.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node97)
        Dim cell97 As New DevComponents.AdvTree.Cell
        cell97.Images.Image = Me.ImageList2.Images(4)
        cell97.Text = StringLookup.ln(-1050513755)
        node97.Cells.Add(cell97)

        ' Before this block, 97 rows are complete, and the lookup count so far is 2 for the
        ' headers plus 194 for those rows.
        Dim node98 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513742))
        node98.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node98)
        Dim cell98 As New DevComponents.AdvTree.Cell
        cell98.Images.Image = Me.ImageList2.Images(4)
        cell98.Text = StringLookup.ln(-1050513779)
        node98.Cells.Add(cell98)

        Dim node99 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513766))
        node99.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node99)
        Dim cell99 As New DevComponents.AdvTree.Cell
        cell99.Images.Image = Me.ImageList2.Images(4)
        cell99.Text = StringLookup.ln(-1050513771)
        node99.Cells.Add(cell99)

        Dim node100 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513822))
        node100.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node100)
        Dim cell100 As New DevComponents.AdvTree.Cell
        cell100.Images.Image = Me.ImageList2.Images(4)
        cell100.Text = StringLookup.ln(-1050513805)
        node100.Cells.Add(cell100)

        ' Row 101 sits at index 100 of tree.Nodes on a tree that was empty. On a second call its
        ' copy lands at index 240.
        Dim node101 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513848))
        node101.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node101)
        Dim cell101 As New DevComponents.AdvTree.Cell
        cell101.Images.Image = Me.ImageList2.Images(4)
        cell101.Text = StringLookup.ln(-1050513832)
        node101.Cells.Add(cell101)

        ' The method takes no parameters and reads no data source, so every run builds these rows
        ' with the same keys. Anything that differs between runs can come only from what
        ' StringLookup.ln and ImageList2 return at that time.
        Dim node102 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513839))
        node102.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node102)
        Dim cell102 As New DevComponents.AdvTree.Cell
        cell102.Images.Image = Me.ImageList2.Images(4)
        cell102.Text = StringLookup.ln(-1050513864)
        node102.Cells.Add(cell102)

        Dim node103 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513871))
        node103.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node103)
        Dim cell103 As New DevComponents.AdvTree.Cell
        cell103.Images.Image = Me.ImageList2.Images(4)
        cell103.Text = StringLookup.ln(-1050513919)
        node103.Cells.Add(cell103)

        ' Within a block, adding the cell before the node joins the tree would give the same
        ' finished row, because the cell belongs to the node either way. Only the moment the row
        ' first appears would change.
        Dim node104 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513890))
        node104.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node104)
        Dim cell104 As New DevComponents.AdvTree.Cell
        cell104.Images.Image = Me.ImageList2.Images(4)
        cell104.Text = StringLookup.ln(-1050513425)
        node104.Cells.Add(cell104)

        Dim node105 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513436))
        node105.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node105)
        Dim cell105 As New DevComponents.AdvTree.Cell
        cell105.Images.Image = Me.ImageList2.Images(4)
        cell105.Text = StringLookup.ln(-1050513418)
        node105.Cells.Add(cell105)

        Dim node106 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513457))
        node106.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node106)
        Dim cell106 As New DevComponents.AdvTree.Cell
        cell106.Images.Image = Me.ImageList2.Images(4)
        cell106.Text = StringLookup.ln(-1050513442)
        node106.Cells.Add(cell106)

        Dim node107 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513449))
        node107.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node107)
        Dim cell107 As New DevComponents.AdvTree.Cell
        cell107.Images.Image = Me.ImageList2.Images(4)
        cell107.Text = StringLookup.ln(-1050513499)
        node107.Cells.Add(cell107)

        Dim node108 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513486))
        node108.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node108)
        Dim cell108 As New DevComponents.AdvTree.Cell
        cell108.Images.Image = Me.ImageList2.Images(4)
        cell108.Text = StringLookup.ln(-1050531635)
        node108.Cells.Add(cell108)

        Dim node109 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513534))
        node109.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node109)
        Dim cell109 As New DevComponents.AdvTree.Cell
        cell109.Images.Image = Me.ImageList2.Images(4)
        cell109.Text = StringLookup.ln(-1050513507)
        node109.Cells.Add(cell109)

        Dim node110 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513558))
        node110.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node110)
        Dim cell110 As New DevComponents.AdvTree.Cell
        cell110.Images.Image = Me.ImageList2.Images(4)
        cell110.Text = StringLookup.ln(-1050513544)
        node110.Cells.Add(cell110)

        ' Each Cell is created with the parameterless constructor and then filled. The node, by
        ' contrast, receives its text when it is constructed, which is why no block assigns node
        ' text separately.
        Dim node111 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513551))
        node111.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node111)
        Dim cell111 As New DevComponents.AdvTree.Cell
        cell111.Images.Image = Me.ImageList2.Images(4)
        cell111.Text = StringLookup.ln(-1050513600)
        node111.Cells.Add(cell111)

        Dim node112 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513575))
        node112.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node112)
        Dim cell112 As New DevComponents.AdvTree.Cell
        cell112.Images.Image = Me.ImageList2.Images(4)
        cell112.Text = StringLookup.ln(-1050513623)
        node112.Cells.Add(cell112)

        Dim node113 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513626))
        node113.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node113)
        Dim cell113 As New DevComponents.AdvTree.Cell
        cell113.Images.Image = Me.ImageList2.Images(4)
        cell113.Text = StringLookup.ln(-1050513612)
        node113.Cells.Add(cell113)

        Dim node114 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513651))
        node114.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node114)
        Dim cell114 As New DevComponents.AdvTree.Cell
        cell114.Images.Image = Me.ImageList2.Images(4)
        cell114.Text = StringLookup.ln(-1050514199)
        node114.Cells.Add(cell114)

        Dim node115 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514202))
        node115.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node115)
        Dim cell115 As New DevComponents.AdvTree.Cell
        cell115.Images.Image = Me.ImageList2.Images(4)
        cell115.Text = StringLookup.ln(-1050514186)
        node115.Cells.Add(cell115)

        ' Row 116 ends at index 115. Every block from here to the end still adds one node and one
        ' cell, so one run always adds 140 nodes, each with two cells, under 2 headers.
        Dim node116 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514225))
        node116.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node116)
        Dim cell116 As New DevComponents.AdvTree.Cell
        cell116.Images.Image = Me.ImageList2.Images(4)
        cell116.Text = StringLookup.ln(-1050514209)
        node116.Cells.Add(cell116)

        Dim node117 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514220))
        node117.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node117)
        Dim cell117 As New DevComponents.AdvTree.Cell
        cell117.Images.Image = Me.ImageList2.Images(4)
        cell117.Text = StringLookup.ln(-1050514266)
        node117.Cells.Add(cell117)

        ' As in every block, the icon is on the node before the node joins the tree, and the cell
        ' is complete before it joins the node. Each object is fully set up when it is attached.
        Dim node118 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514241))
        node118.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node118)
        Dim cell118 As New DevComponents.AdvTree.Cell
        cell118.Images.Image = Me.ImageList2.Images(4)
        cell118.Text = StringLookup.ln(-1050514295)
        node118.Cells.Add(cell118)

        ' The keys for this row are integer literals written in place, not held in any constant or
        ' table. Searching for a key finds only the blocks that pass it.
        Dim node119 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514298))
        node119.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node119)
        Dim cell119 As New DevComponents.AdvTree.Cell
        cell119.Images.Image = Me.ImageList2.Images(4)
        cell119.Text = StringLookup.ln(-1050500307)
        node119.Cells.Add(cell119)

        ' Row 120 sits at index 119, and twenty blocks remain after it. Each of them adds its row
        ' at the end, never in front of this one.
        Dim node120 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514288))
        node120.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node120)
        Dim cell120 As New DevComponents.AdvTree.Cell
        cell120.Images.Image = Me.ImageList2.Images(4)
        cell120.Text = StringLookup.ln(-1050514333)
        node120.Cells.Add(cell120)

        Dim node121 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514312))
        node121.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node121)
        Dim cell121 As New DevComponents.AdvTree.Cell
        cell121.Images.Image = Me.ImageList2.Images(4)
        cell121.Text = StringLookup.ln(-1050500116)
        node121.Cells.Add(cell121)

        Dim node122 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514315))
        node122.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node122)
        Dim cell122 As New DevComponents.AdvTree.Cell
        cell122.Images.Image = Me.ImageList2.Images(4)
        cell122.Text = StringLookup.ln(-1050514363)
        node122.Cells.Add(cell122)

        ' Row 123 lies between the two rows that share a name key, 122 and 124. The same name text
        ' therefore appears at indices 121 and 123, with this row's name between them.
        Dim node123 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514350))
        node123.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node123)
        Dim cell123 As New DevComponents.AdvTree.Cell
        cell123.Images.Image = Me.ImageList2.Images(4)
        cell123.Text = StringLookup.ln(-1050514397)
        node123.Cells.Add(cell123)

        Dim node124 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514376))
        node124.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node124)
        Dim cell124 As New DevComponents.AdvTree.Cell
        ' This row reuses the name key from node122, so those two rows show the same text in the
        ' language column. Only their codes tell them apart in the list.
        cell124.Images.Image = Me.ImageList2.Images(4)
        ' As with rows 1 and 29, both rows follow any change to what StringLookup.ln returns for
        ' this one key. A separate name for row 124 needs a key of its own here.
        cell124.Text = StringLookup.ln(-1050514363)
        node124.Cells.Add(cell124)

        Dim node125 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514422))
        node125.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node125)
        Dim cell125 As New DevComponents.AdvTree.Cell
        cell125.Images.Image = Me.ImageList2.Images(4)
        cell125.Text = StringLookup.ln(-1050514427)
        node125.Cells.Add(cell125)

        ' Row 126 is fifteen rows from the end. Removing any block after it changes only the rows
        ' that follow, never the indices of rows 1 to 126.
        Dim node126 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514414))
        node126.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node126)
        Dim cell126 As New DevComponents.AdvTree.Cell
        cell126.Images.Image = Me.ImageList2.Images(4)
        cell126.Text = StringLookup.ln(-1050500235)
        node126.Cells.Add(cell126)

        Dim node127 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513950))
        node127.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node127)
        Dim cell127 As New DevComponents.AdvTree.Cell
        cell127.Images.Image = Me.ImageList2.Images(4)
        cell127.Text = StringLookup.ln(-1050513934)
        node127.Cells.Add(cell127)

        Dim node128 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513973))
        node128.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node128)
        Dim cell128 As New DevComponents.AdvTree.Cell
        cell128.Images.Image = Me.ImageList2.Images(4)
        cell128.Text = StringLookup.ln(-1050513977)
        node128.Cells.Add(cell128)

        ' Row 129 lands at index 128, with eleven blocks left after it. A failure in this block
        ' would leave 128 complete rows.
        Dim node129 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050513956))
        node129.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node129)
        Dim cell129 As New DevComponents.AdvTree.Cell
        cell129.Images.Image = Me.ImageList2.Images(4)
        cell129.Text = StringLookup.ln(-1050514001)
        node129.Cells.Add(cell129)

        Dim node130 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514012))
        node130.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node130)
        Dim cell130 As New DevComponents.AdvTree.Cell
        cell130.Images.Image = Me.ImageList2.Images(4)
        cell130.Text = StringLookup.ln(-1050514038)
        node130.Cells.Add(cell130)

        ' The last ten blocks follow the same seven steps. None of them touches the columns, so
        ' the header layout set at the top holds for the whole list.
        Dim node131 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514045))
        node131.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node131)
        Dim cell131 As New DevComponents.AdvTree.Cell
        cell131.Images.Image = Me.ImageList2.Images(4)
        cell131.Text = StringLookup.ln(-1050514020)
        node131.Cells.Add(cell131)

        Dim node132 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514027))
        node132.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node132)
        Dim cell132 As New DevComponents.AdvTree.Cell
        cell132.Images.Image = Me.ImageList2.Images(4)
        cell132.Text = StringLookup.ln(-1050514073)
        node132.Cells.Add(cell132)

        Dim node133 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514052))
        node133.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node133)
        Dim cell133 As New DevComponents.AdvTree.Cell
        cell133.Images.Image = Me.ImageList2.Images(4)
        cell133.Text = StringLookup.ln(-1050514109)
        node133.Cells.Add(cell133)

        Dim node134 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514088))
        node134.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node134)
        Dim cell134 As New DevComponents.AdvTree.Cell
        cell134.Images.Image = Me.ImageList2.Images(4)
        cell134.Text = StringLookup.ln(-1050514136)
        node134.Cells.Add(cell134)

        Dim node135 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514143))
        node135.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node135)
        Dim cell135 As New DevComponents.AdvTree.Cell
        cell135.Images.Image = Me.ImageList2.Images(4)
        cell135.Text = StringLookup.ln(-1050514125)
        node135.Cells.Add(cell135)

        ' Row 136 is fifth from the end. A failure on its code lookup would leave 135 complete
        ' rows and nothing for rows 136 to 140.
        Dim node136 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514168))
        node136.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node136)
        Dim cell136 As New DevComponents.AdvTree.Cell
        cell136.Images.Image = Me.ImageList2.Images(4)
        cell136.Text = StringLookup.ln(-1050514150)
        node136.Cells.Add(cell136)

        Dim node137 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050514157))
        node137.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node137)
        Dim cell137 As New DevComponents.AdvTree.Cell
        cell137.Images.Image = Me.ImageList2.Images(4)
        cell137.Text = StringLookup.ln(-1050516755)
        node137.Cells.Add(cell137)

        ' Each block's two icons come from the same ImageList2 positions as row 1's. If the list
        ' held fewer than five images, row 1 would already have failed and this block would never
        ' run.
        Dim node138 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050516742))
        node138.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node138)
        Dim cell138 As New DevComponents.AdvTree.Cell
        cell138.Images.Image = Me.ImageList2.Images(4)
        cell138.Text = StringLookup.ln(-1050516790)
        node138.Cells.Add(cell138)

        ' The second-to-last row ends at index 138. On a second call its copy lands at index 278,
        ' just before the copy of row 140.
        Dim node139 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050516793))
        node139.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node139)
        Dim cell139 As New DevComponents.AdvTree.Cell
        cell139.Images.Image = Me.ImageList2.Images(4)
        cell139.Text = StringLookup.ln(-1050516778)
        node139.Cells.Add(cell139)

        ' This is the last of 140 fixed rows. The row count comes only from the blocks written in
        ' this method, not from any data source, so a new language needs a new block here.
        Dim node140 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050516817))
        ' node140 ends at index 139 of tree.Nodes on a tree that was empty, which brings
        ' Nodes.Count to 140. On a tree that already held a first set, it lands at index 279.
        node140.Image = Me.ImageList2.Images(3)
        tree.Nodes.Add(node140)
        Dim cell140 As New DevComponents.AdvTree.Cell
        cell140.Images.Image = Me.ImageList2.Images(4)
        ' This is the last lookup the method makes, the 282nd counting the two header captions.
        cell140.Text = StringLookup.ln(-1050516808)
        ' This Cells.Add is the last change made to the tree. After it, every row added by this
        ' run carries exactly two cells, its code and its name.
        node140.Cells.Add(cell140)

        ' Clearing the local alias drops only this reference. The control held by
        ' dock_refer_isolang_tree keeps its columns and all 140 rows, because the form member
        ' still refers to it.
        tree = Nothing
    End Sub

End Class
