Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form
    ''' <summary>
    ''' Builds one group of the entity tree: a root node under character_tree and one child per entry.
    ''' Each child shows its name as node text, then a cell tagged with image 1 and a cell tagged
    ''' with image 2. ImageList2 must hold at least four images, because indices 0 to 3 are read.
    ''' Nothing here clears character_tree, so each call adds another root with the same children.
    ''' </summary>
    Sub add_other_entities()

        ' A new Node object is made on each call and nothing looks for an earlier root, so a call
        ' never updates an existing group. One complete call attaches this root plus 50 entry
        ' children, and a second call adds another root and 50 more, 100 entry nodes in all. The
        ' root's text comes from a key that no entry below uses.
        Dim __root1 As New DevComponents.AdvTree.Node(StringLookup.ln(-1050540955))
        ' If ImageList2 is empty, this throws before the root is attached, so nothing is added. A
        ' list of one to three images gets past this line, then throws at the first entry after
        ' the root is already in the tree. That leaves an empty group visible.
        __root1.Image = Me.ImageList2.Images.Item(0)
        ' The root is in the tree from here on. A failure in any later step leaves the group
        ' partly filled, with only the entries added before it.
        Me.character_tree.Nodes.Add(__root1)


        ' Every Dim in this Sub shares one procedure scope, so each entry needs a node name and
        ' two cell names of its own. Reusing a name such as _N7 or __c2 in a new block stops the
        ' build. Visual Basic names ignore case, so a new __CA would clash with __ca further down.
        Dim _N7 As DevComponents.AdvTree.Node

        ' Every entry repeats this pattern. Build the node, give it image 3, attach it to the
        ' root, then fill in its two cells.
        _N7 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540999))
        ' Image 3 marks an entry and image 0 marks the group root. Swapping either index makes
        ' entries and the root look alike.
        _N7.Image = Me.ImageList2.Images.Item(3)
        ' _N7 is the first child, at index 0 of __root1.Nodes. It is attached before its cells
        ' exist, so both of its cells join a node that is already in the tree.
        __root1.Nodes.Add(_N7)


        ' Each entry builds two new Cell objects, and no Cell is added to more than one node here.
        ' Editing one block's cell therefore changes only that row.
        Dim __c2 As New DevComponents.AdvTree.Cell
        Dim __c12 As New DevComponents.AdvTree.Cell

        ' The Item(3) read above has already shown that ImageList2 holds at least four images. The
        ' Item(1) and Item(2) reads in this block cannot then be out of range.
        __c2.Images.Image = Me.ImageList2.Images.Item(1)
        ' Every entry uses image 1 for its first code cell and image 2 for its second. A new entry
        ' must keep this pairing, or its image tags no longer match the columns the other rows
        ' use.
        __c12.Images.Image = Me.ImageList2.Images.Item(2)

        ' This entry draws on three separate keys, one for the node text and one for each code
        ' cell. Changing one of them leaves the other two texts as they are.
        __c2.Text = StringLookup.ln(-1050541046)

        ' The order of the two Cells.Add calls fixes the column order, so the image 1 cell comes
        ' before the image 2 cell.
        _N7.Cells.Add(__c2)

        __c12.Text = StringLookup.ln(-1050541029)
        ' Adding this cell after __c2 puts it in the next column. Swapping the two Add calls swaps
        ' the columns for this row only, out of line with every other row.
        _N7.Cells.Add(__c12)




        ' The second entry repeats the first block's shape exactly: declare the node, construct it
        ' with its text, set Image to item 3, attach it to __root1, then create, tag, fill and add
        ' two cells. A new entry copied from any block needs fresh local names.
        Dim _N30 As DevComponents.AdvTree.Node
        _N30 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540569))
        _N30.Image = Me.ImageList2.Images.Item(3)
        ' Nothing here sorts the children, so rows show in the order of these Nodes.Add calls. A
        ' new entry appears wherever its block is placed.
        __root1.Nodes.Add(_N30)


        ' The numbers in cell names play no part in layout. __c6 becomes the first code cell only
        ' because it is added to _N30 before __c26.
        Dim __c6 As New DevComponents.AdvTree.Cell
        Dim __c26 As New DevComponents.AdvTree.Cell

        __c6.Images.Image = Me.ImageList2.Images.Item(1)
        __c26.Images.Image = Me.ImageList2.Images.Item(2)

        __c6.Text = StringLookup.ln(-1050540560)

        ' _N30 sits at index 1 under the root, so after this block the root holds two children,
        ' each with both code cells filled.
        _N30.Cells.Add(__c6)

        __c26.Text = StringLookup.ln(-1050540608)
        _N30.Cells.Add(__c26)


        ' _N43 follows at index 2. Node names are not in step with position, because the suffix
        ' numbers jump and later restart. To find a row's index, count the Nodes.Add calls, not
        ' the names.
        Dim _N43 As DevComponents.AdvTree.Node
        _N43 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540626))
        _N43.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N43)


        Dim __c31 As New DevComponents.AdvTree.Cell
        Dim __c32 As New DevComponents.AdvTree.Cell

        __c31.Images.Image = Me.ImageList2.Images.Item(1)
        __c32.Images.Image = Me.ImageList2.Images.Item(2)

        __c31.Text = StringLookup.ln(-1050540613)

        _N43.Cells.Add(__c31)

        __c32.Text = StringLookup.ln(-1050540664)
        _N43.Cells.Add(__c32)


        Dim _N54 As DevComponents.AdvTree.Node
        _N54 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540651))
        _N54.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N54)


        Dim __c35 As New DevComponents.AdvTree.Cell
        Dim __c36 As New DevComponents.AdvTree.Cell

        __c35.Images.Image = Me.ImageList2.Images.Item(1)
        __c36.Images.Image = Me.ImageList2.Images.Item(2)

        __c35.Text = StringLookup.ln(-1050540698)

        _N54.Cells.Add(__c35)

        __c36.Text = StringLookup.ln(-1050540681)
        _N54.Cells.Add(__c36)


        Dim _N56 As DevComponents.AdvTree.Node
        _N56 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540718))
        _N56.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N56)


        Dim __c46 As New DevComponents.AdvTree.Cell
        Dim __c47 As New DevComponents.AdvTree.Cell

        __c46.Images.Image = Me.ImageList2.Images.Item(1)
        __c47.Images.Image = Me.ImageList2.Images.Item(2)

        __c46.Text = StringLookup.ln(-1050540753)

        _N56.Cells.Add(__c46)

        __c47.Text = StringLookup.ln(-1050540738)
        _N56.Cells.Add(__c47)


        Dim _N66 As DevComponents.AdvTree.Node
        _N66 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050540775))
        _N66.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N66)


        ' Here __c57 is the first code cell and __c48 the second, even though 48 is the lower
        ' number, because __c57 is the one added to _N66 first.
        Dim __c57 As New DevComponents.AdvTree.Cell
        Dim __c48 As New DevComponents.AdvTree.Cell

        __c57.Images.Image = Me.ImageList2.Images.Item(1)
        __c48.Images.Image = Me.ImageList2.Images.Item(2)

        __c57.Text = StringLookup.ln(-1050510614)

        _N66.Cells.Add(__c57)

        __c48.Text = StringLookup.ln(-1050510619)
        _N66.Cells.Add(__c48)


        ' _N68 at index 6 and _N86 at index 7 are the last two rows before the run of seven
        ' entries that share one node text.
        Dim _N68 As DevComponents.AdvTree.Node
        _N68 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510647))
        _N68.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N68)


        Dim __c49 As New DevComponents.AdvTree.Cell
        Dim __c50 As New DevComponents.AdvTree.Cell

        __c49.Images.Image = Me.ImageList2.Images.Item(1)
        __c50.Images.Image = Me.ImageList2.Images.Item(2)

        __c49.Text = StringLookup.ln(-1050510630)

        _N68.Cells.Add(__c49)

        __c50.Text = StringLookup.ln(-1050510635)
        _N68.Cells.Add(__c50)


        Dim _N86 As DevComponents.AdvTree.Node
        _N86 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510717))
        _N86.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N86)


        Dim __c70 As New DevComponents.AdvTree.Cell
        Dim __c71 As New DevComponents.AdvTree.Cell

        __c70.Images.Image = Me.ImageList2.Images.Item(1)
        __c71.Images.Image = Me.ImageList2.Images.Item(2)

        __c70.Text = StringLookup.ln(-1050510692)

        _N86.Cells.Add(__c70)

        __c71.Text = StringLookup.ln(-1050510740)
        _N86.Cells.Add(__c71)


        Dim _N91 As DevComponents.AdvTree.Node
        ' This key is also used for the next six entries, so seven rows in a row get the same node
        ' text and differ only in their cells. Changing what this key looks up changes all seven,
        ' and also the two entries further down that append a character to it.
        _N91 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        ' _N91 is the ninth child, at index 8. The seven same-text entries fill indexes 8 through
        ' 14 in one unbroken run.
        _N91.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N91)


        Dim __c74 As New DevComponents.AdvTree.Cell
        Dim __c75 As New DevComponents.AdvTree.Cell

        __c74.Images.Image = Me.ImageList2.Images.Item(1)
        __c75.Images.Image = Me.ImageList2.Images.Item(2)

        __c74.Text = StringLookup.ln(-1050510736)

        ' The node text repeats, so the two cell texts added here are what set this row apart from
        ' the next six. Each of the seven uses two cell keys found nowhere else in the run.
        _N91.Cells.Add(__c74)

        __c75.Text = StringLookup.ln(-1050510781)
        _N91.Cells.Add(__c75)


        Dim _N104 As DevComponents.AdvTree.Node
        ' Second of the seven entries that share the lookup key above. This row's name cannot be
        ' told apart from its neighbours, only its cells.
        _N104 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N104.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N104)


        Dim __c92 As New DevComponents.AdvTree.Cell
        Dim __c93 As New DevComponents.AdvTree.Cell

        __c92.Images.Image = Me.ImageList2.Images.Item(1)
        __c93.Images.Image = Me.ImageList2.Images.Item(2)

        __c92.Text = StringLookup.ln(-1050510768)

        _N104.Cells.Add(__c92)

        __c93.Text = StringLookup.ln(-1050510813)
        _N104.Cells.Add(__c93)


        Dim _N111 As DevComponents.AdvTree.Node
        ' Third of the seven, at index 10. Its block matches the other six except for the local
        ' names and the two cell keys.
        _N111 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N111.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N111)


        Dim __c102 As New DevComponents.AdvTree.Cell
        Dim __c103 As New DevComponents.AdvTree.Cell

        __c102.Images.Image = Me.ImageList2.Images.Item(1)
        __c103.Images.Image = Me.ImageList2.Images.Item(2)

        __c102.Text = StringLookup.ln(-1050510800)

        _N111.Cells.Add(__c102)

        __c103.Text = StringLookup.ln(-1050510847)
        _N111.Cells.Add(__c103)


        Dim _N123 As DevComponents.AdvTree.Node
        ' Fourth of the seven, at index 11, halfway through the run from index 8 to index 14.
        _N123 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N123.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N123)


        Dim __c116 As New DevComponents.AdvTree.Cell
        Dim __c117 As New DevComponents.AdvTree.Cell

        __c116.Images.Image = Me.ImageList2.Images.Item(1)
        __c117.Images.Image = Me.ImageList2.Images.Item(2)

        __c116.Text = StringLookup.ln(-1050510828)

        _N123.Cells.Add(__c116)

        __c117.Text = StringLookup.ln(-1050510361)
        _N123.Cells.Add(__c117)


        Dim _N129 As DevComponents.AdvTree.Node
        ' Fifth of the seven, at index 12. Its cells __c119 and __c120 are added in the usual
        ' order, first then second.
        _N129 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N129.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N129)


        Dim __c119 As New DevComponents.AdvTree.Cell
        Dim __c120 As New DevComponents.AdvTree.Cell

        __c119.Images.Image = Me.ImageList2.Images.Item(1)
        __c120.Images.Image = Me.ImageList2.Images.Item(2)

        __c119.Text = StringLookup.ln(-1050510399)

        _N129.Cells.Add(__c119)

        __c120.Text = StringLookup.ln(-1050510381)
        _N129.Cells.Add(__c120)


        Dim _N137 As DevComponents.AdvTree.Node
        ' Sixth of the seven, at index 13, one before the last of the run at index 14.
        _N137 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N137.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N137)


        Dim __c127 As New DevComponents.AdvTree.Cell
        Dim __c128 As New DevComponents.AdvTree.Cell

        __c127.Images.Image = Me.ImageList2.Images.Item(1)
        __c128.Images.Image = Me.ImageList2.Images.Item(2)

        __c127.Text = StringLookup.ln(-1050510407)

        _N137.Cells.Add(__c127)

        __c128.Text = StringLookup.ln(-1050510453)
        _N137.Cells.Add(__c128)


        Dim _N146 As DevComponents.AdvTree.Node
        ' Last of the seven entries that share this lookup key. The next entry returns to its own
        ' key.
        _N146 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226))
        _N146.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N146)


        Dim __c136 As New DevComponents.AdvTree.Cell
        Dim __c137 As New DevComponents.AdvTree.Cell

        __c136.Images.Image = Me.ImageList2.Images.Item(1)
        __c137.Images.Image = Me.ImageList2.Images.Item(2)

        __c136.Text = StringLookup.ln(-1050510442)

        _N146.Cells.Add(__c136)

        __c137.Text = StringLookup.ln(-1050510496)
        _N146.Cells.Add(__c137)


        Dim _N148 As DevComponents.AdvTree.Node
        _N148 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510513))
        _N148.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N148)


        Dim __c138 As New DevComponents.AdvTree.Cell
        Dim __c139 As New DevComponents.AdvTree.Cell

        __c138.Images.Image = Me.ImageList2.Images.Item(1)
        __c139.Images.Image = Me.ImageList2.Images.Item(2)

        __c138.Text = StringLookup.ln(-1050510504)

        _N148.Cells.Add(__c138)

        __c139.Text = StringLookup.ln(-1050510552)
        _N148.Cells.Add(__c139)


        Dim _N150 As DevComponents.AdvTree.Node
        _N150 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510536))
        _N150.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N150)


        Dim __c140 As New DevComponents.AdvTree.Cell
        Dim __c141 As New DevComponents.AdvTree.Cell

        __c140.Images.Image = Me.ImageList2.Images.Item(1)
        __c141.Images.Image = Me.ImageList2.Images.Item(2)

        __c140.Text = StringLookup.ln(-1050510539)

        _N150.Cells.Add(__c140)

        __c141.Text = StringLookup.ln(-1050510587)
        _N150.Cells.Add(__c141)


        Dim _N152 As DevComponents.AdvTree.Node
        _N152 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510571))
        _N152.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N152)


        Dim __c142 As New DevComponents.AdvTree.Cell
        Dim __c143 As New DevComponents.AdvTree.Cell

        __c142.Images.Image = Me.ImageList2.Images.Item(1)
        __c143.Images.Image = Me.ImageList2.Images.Item(2)

        __c142.Text = StringLookup.ln(-1050511130)

        _N152.Cells.Add(__c142)

        __c143.Text = StringLookup.ln(-1050511114)
        _N152.Cells.Add(__c143)


        Dim _N155 As DevComponents.AdvTree.Node
        _N155 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050511147))
        _N155.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N155)


        ' __c145 is declared and added first, so it holds the first code cell and __c144 holds the
        ' second. The numbering is also reversed in the next three entries, and in none of them
        ' does that reverse the columns.
        Dim __c145 As New DevComponents.AdvTree.Cell
        Dim __c144 As New DevComponents.AdvTree.Cell

        __c145.Images.Image = Me.ImageList2.Images.Item(1)
        __c144.Images.Image = Me.ImageList2.Images.Item(2)

        __c145.Text = StringLookup.ln(-1050511194)

        _N155.Cells.Add(__c145)

        __c144.Text = StringLookup.ln(-1050511178)
        _N155.Cells.Add(__c144)


        Dim _N158 As DevComponents.AdvTree.Node
        _N158 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050511254))
        _N158.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N158)


        Dim __c147 As New DevComponents.AdvTree.Cell
        Dim __c146 As New DevComponents.AdvTree.Cell

        __c147.Images.Image = Me.ImageList2.Images.Item(1)
        __c146.Images.Image = Me.ImageList2.Images.Item(2)

        __c147.Text = StringLookup.ln(-1050511257)

        _N158.Cells.Add(__c147)

        __c146.Text = StringLookup.ln(-1050511241)
        _N158.Cells.Add(__c146)


        Dim _N164 As DevComponents.AdvTree.Node
        ' Same lookup as the seven rows above, with one character appended, so this row's text
        ' differs from theirs. ChrW takes a value from -32768 to 65535 and throws outside that
        ' range.
        _N164 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226) + ChrW(8220))
        ' _N164 is at index 20 and _N166 at index 21. Nine children in all, at indexes 8 to 14
        ' plus 20 and 21, take their text from this same base string.
        _N164.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N164)


        Dim __c150 As New DevComponents.AdvTree.Cell
        Dim __c149 As New DevComponents.AdvTree.Cell

        __c150.Images.Image = Me.ImageList2.Images.Item(1)
        __c149.Images.Image = Me.ImageList2.Images.Item(2)

        __c150.Text = StringLookup.ln(-1050511317)

        _N164.Cells.Add(__c150)

        __c149.Text = StringLookup.ln(-1050511301)
        _N164.Cells.Add(__c149)


        Dim _N166 As DevComponents.AdvTree.Node
        ' Same lookup with a different appended character, so this row's text differs from both
        ' the seven plain rows and the row above.
        _N166 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535226) + ChrW(8221))
        ' The appended ChrW values differ by one, 8220 above and 8221 here, so the two node texts
        ' end in different characters.
        _N166.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N166)


        Dim __c151 As New DevComponents.AdvTree.Cell
        ' __c122 is this row's second code cell, while __c123 to __c128 belong to other blocks.
        ' The names are not grouped by row, so check the Cells.Add target before editing a cell by
        ' name.
        Dim __c122 As New DevComponents.AdvTree.Cell

        __c151.Images.Image = Me.ImageList2.Images.Item(1)
        __c122.Images.Image = Me.ImageList2.Images.Item(2)

        __c151.Text = StringLookup.ln(-1050511330)

        _N166.Cells.Add(__c151)

        __c122.Text = StringLookup.ln(-1050510866)
        _N166.Cells.Add(__c122)


        Dim _N167 As DevComponents.AdvTree.Node
        _N167 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510910))
        _N167.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N167)


        Dim __c123 As New DevComponents.AdvTree.Cell
        Dim __c124 As New DevComponents.AdvTree.Cell

        __c123.Images.Image = Me.ImageList2.Images.Item(1)
        __c124.Images.Image = Me.ImageList2.Images.Item(2)

        __c123.Text = StringLookup.ln(-1050510881)

        _N167.Cells.Add(__c123)

        __c124.Text = StringLookup.ln(-1050510929)
        _N167.Cells.Add(__c124)


        Dim _N169 As DevComponents.AdvTree.Node
        ' _N169 sits at index 23, and the next two blocks put _N170 at index 24 and _N174 at index
        ' 25.
        _N169 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510973))
        _N169.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N169)


        Dim __c125 As New DevComponents.AdvTree.Cell
        Dim __c126 As New DevComponents.AdvTree.Cell

        __c125.Images.Image = Me.ImageList2.Images.Item(1)
        __c126.Images.Image = Me.ImageList2.Images.Item(2)

        __c125.Text = StringLookup.ln(-1050510948)

        _N169.Cells.Add(__c125)

        __c126.Text = StringLookup.ln(-1050510995)
        _N169.Cells.Add(__c126)


        Dim _N170 As DevComponents.AdvTree.Node
        _N170 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510980))
        _N170.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N170)


        Dim __c152 As New DevComponents.AdvTree.Cell
        Dim __c153 As New DevComponents.AdvTree.Cell

        __c152.Images.Image = Me.ImageList2.Images.Item(1)
        __c153.Images.Image = Me.ImageList2.Images.Item(2)

        __c152.Text = StringLookup.ln(-1050511031)

        _N170.Cells.Add(__c152)

        __c153.Text = StringLookup.ln(-1050511010)
        _N170.Cells.Add(__c153)


        Dim _N174 As DevComponents.AdvTree.Node
        _N174 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050511072))
        _N174.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N174)


        Dim __c131 As New DevComponents.AdvTree.Cell
        Dim __c134 As New DevComponents.AdvTree.Cell

        __c131.Images.Image = Me.ImageList2.Images.Item(1)
        __c134.Images.Image = Me.ImageList2.Images.Item(2)

        __c131.Text = StringLookup.ln(-1050511043)

        _N174.Cells.Add(__c131)

        __c134.Text = StringLookup.ln(-1050511092)
        _N174.Cells.Add(__c134)


        Dim _N195 As DevComponents.AdvTree.Node
        _N195 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050511073))
        _N195.Image = Me.ImageList2.Images.Item(3)
        ' _N195 is at index 26 and carries the highest node number in this Sub, yet the later
        ' blocks still append after it.
        __root1.Nodes.Add(_N195)


        Dim __c154 As New DevComponents.AdvTree.Cell
        Dim __c155 As New DevComponents.AdvTree.Cell

        __c154.Images.Image = Me.ImageList2.Images.Item(1)
        __c155.Images.Image = Me.ImageList2.Images.Item(2)

        __c154.Text = StringLookup.ln(-1050509592)

        _N195.Cells.Add(__c154)

        __c155.Text = StringLookup.ln(-1050509575)
        _N195.Cells.Add(__c155)


        ' Names restart at _N8 here, but this node is appended at index 27. _N8 is a different
        ' local from _N7 and _N7_m, which sit at index 0 and index 48.
        Dim _N8 As DevComponents.AdvTree.Node
        _N8 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509627))
        _N8.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N8)


        ' __c2Y is a separate variable from __c2 in the first entry. The trailing letter is all
        ' that keeps the two apart in the shared scope, so dropping it stops the build.
        Dim __c2Y As New DevComponents.AdvTree.Cell
        Dim __c1m As New DevComponents.AdvTree.Cell

        __c2Y.Images.Image = Me.ImageList2.Images.Item(1)
        __c1m.Images.Image = Me.ImageList2.Images.Item(2)

        __c2Y.Text = StringLookup.ln(-1050509610)

        _N8.Cells.Add(__c2Y)

        __c1m.Text = StringLookup.ln(-1050509657)
        _N8.Cells.Add(__c1m)


        Dim _N11 As DevComponents.AdvTree.Node
        ' _N11 is at index 28. The later _N11Y at index 41 is a different node, told apart only by
        ' its suffix.
        _N11 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509643))
        _N11.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N11)


        Dim __c7m As New DevComponents.AdvTree.Cell
        Dim __c1N As New DevComponents.AdvTree.Cell

        __c7m.Images.Image = Me.ImageList2.Images.Item(1)
        __c1N.Images.Image = Me.ImageList2.Images.Item(2)

        __c7m.Text = StringLookup.ln(-1050509690)

        _N11.Cells.Add(__c7m)

        __c1N.Text = StringLookup.ln(-1050509674)
        _N11.Cells.Add(__c1N)


        Dim _N13 As DevComponents.AdvTree.Node
        _N13 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509722))
        _N13.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N13)


        ' __c3m and __c4 pair a suffixed name with a plain one. The suffix plays no part in which
        ' column the cell lands in.
        Dim __c3m As New DevComponents.AdvTree.Cell
        Dim __c4 As New DevComponents.AdvTree.Cell

        __c3m.Images.Image = Me.ImageList2.Images.Item(1)
        __c4.Images.Image = Me.ImageList2.Images.Item(2)

        __c3m.Text = StringLookup.ln(-1050509709)

        _N13.Cells.Add(__c3m)

        __c4.Text = StringLookup.ln(-1050509757)
        _N13.Cells.Add(__c4)


        Dim _N14 As DevComponents.AdvTree.Node
        _N14 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509741))
        _N14.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N14)


        Dim __c5 As New DevComponents.AdvTree.Cell
        ' __c6m cannot be named __c6, because __c6 already holds _N30's first code cell. Here it
        ' is this row's second code cell, added after __c5.
        Dim __c6m As New DevComponents.AdvTree.Cell

        __c5.Images.Image = Me.ImageList2.Images.Item(1)
        __c6m.Images.Image = Me.ImageList2.Images.Item(2)

        __c5.Text = StringLookup.ln(-1050509780)

        _N14.Cells.Add(__c5)

        __c6m.Text = StringLookup.ln(-1050509763)
        _N14.Cells.Add(__c6m)


        Dim _N15 As DevComponents.AdvTree.Node
        _N15 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509807))
        _N15.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N15)


        Dim __c7 As New DevComponents.AdvTree.Cell
        Dim __c8 As New DevComponents.AdvTree.Cell

        __c7.Images.Image = Me.ImageList2.Images.Item(1)
        __c8.Images.Image = Me.ImageList2.Images.Item(2)

        ' __c7 and __c8 are plain names, while __c7m and __c8m appear in other blocks. The m
        ' suffix only separates the variables and marks no change in role.
        __c7.Text = StringLookup.ln(-1050509342)

        _N15.Cells.Add(__c7)

        __c8.Text = StringLookup.ln(-1050509325)
        _N15.Cells.Add(__c8)


        Dim _N16 As DevComponents.AdvTree.Node
        _N16 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509356))
        _N16.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N16)


        Dim __c9 As New DevComponents.AdvTree.Cell
        Dim __c10 As New DevComponents.AdvTree.Cell

        __c9.Images.Image = Me.ImageList2.Images.Item(1)
        __c10.Images.Image = Me.ImageList2.Images.Item(2)

        __c9.Text = StringLookup.ln(-1050509407)

        _N16.Cells.Add(__c9)

        __c10.Text = StringLookup.ln(-1050509391)
        _N16.Cells.Add(__c10)


        Dim _N17 As DevComponents.AdvTree.Node
        _N17 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509434))
        _N17.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N17)


        ' __c20 is declared first and takes the first code cell, and __c13 comes second. The
        ' numbers again run against the column order, and only the Add order counts.
        Dim __c20 As New DevComponents.AdvTree.Cell
        Dim __c13 As New DevComponents.AdvTree.Cell

        __c20.Images.Image = Me.ImageList2.Images.Item(1)
        __c13.Images.Image = Me.ImageList2.Images.Item(2)

        __c20.Text = StringLookup.ln(-1050509421)

        _N17.Cells.Add(__c20)

        __c13.Text = StringLookup.ln(-1050509470)
        _N17.Cells.Add(__c13)


        Dim _N18 As DevComponents.AdvTree.Node
        _N18 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509441))
        _N18.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N18)


        Dim __c14 As New DevComponents.AdvTree.Cell
        Dim __c15 As New DevComponents.AdvTree.Cell

        __c14.Images.Image = Me.ImageList2.Images.Item(1)
        __c15.Images.Image = Me.ImageList2.Images.Item(2)

        __c14.Text = StringLookup.ln(-1050509496)

        _N18.Cells.Add(__c14)

        __c15.Text = StringLookup.ln(-1050509480)
        _N18.Cells.Add(__c15)


        Dim _N19 As DevComponents.AdvTree.Node
        ' _N19 at index 35 and _N20 at index 36 close the stretch _N13 to _N20. Unlike the names
        ' before them, these are attached in number order.
        _N19 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509522))
        _N19.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N19)


        Dim __c16 As New DevComponents.AdvTree.Cell
        Dim __c17 As New DevComponents.AdvTree.Cell

        __c16.Images.Image = Me.ImageList2.Images.Item(1)
        __c17.Images.Image = Me.ImageList2.Images.Item(2)

        __c16.Text = StringLookup.ln(-1050509509)

        _N19.Cells.Add(__c16)

        __c17.Text = StringLookup.ln(-1050509558)
        _N19.Cells.Add(__c17)


        Dim _N20 As DevComponents.AdvTree.Node
        _N20 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509543))
        _N20.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N20)


        ' __c19 here and __c19Y in a later block are two different cells. Removing the Y there
        ' would clash with this declaration.
        Dim __c18 As New DevComponents.AdvTree.Cell
        Dim __c19 As New DevComponents.AdvTree.Cell

        __c18.Images.Image = Me.ImageList2.Images.Item(1)
        __c19.Images.Image = Me.ImageList2.Images.Item(2)

        __c18.Text = StringLookup.ln(-1050510102)

        _N20.Cells.Add(__c18)

        __c19.Text = StringLookup.ln(-1050510107)
        _N20.Cells.Add(__c19)


        Dim _N28 As DevComponents.AdvTree.Node
        _N28 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510134))
        _N28.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N28)


        ' Letter names such as __ca and __cb work like the numbered ones. Case is ignored, so any
        ' new name must differ from all existing names even when compared without regard to case.
        Dim __ca As New DevComponents.AdvTree.Cell
        Dim __cb As New DevComponents.AdvTree.Cell

        __ca.Images.Image = Me.ImageList2.Images.Item(1)
        __cb.Images.Image = Me.ImageList2.Images.Item(2)

        __ca.Text = StringLookup.ln(-1050510137)

        _N28.Cells.Add(__ca)

        __cb.Text = StringLookup.ln(-1050510122)
        _N28.Cells.Add(__cb)


        Dim _N31 As DevComponents.AdvTree.Node
        _N31 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510150))
        _N31.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N31)


        Dim __cc As New DevComponents.AdvTree.Cell
        Dim __cd As New DevComponents.AdvTree.Cell

        __cc.Images.Image = Me.ImageList2.Images.Item(1)
        __cd.Images.Image = Me.ImageList2.Images.Item(2)

        __cc.Text = StringLookup.ln(-1050510153)

        _N31.Cells.Add(__cc)

        __cd.Text = StringLookup.ln(-1050510202)
        _N31.Cells.Add(__cd)


        ' _N4 is the 40th child, at index 39, despite its low number.
        Dim _N4 As DevComponents.AdvTree.Node
        _N4 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510187))
        _N4.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N4)


        Dim __ce As New DevComponents.AdvTree.Cell
        Dim __cf As New DevComponents.AdvTree.Cell

        __ce.Images.Image = Me.ImageList2.Images.Item(1)
        __cf.Images.Image = Me.ImageList2.Images.Item(2)

        __ce.Text = StringLookup.ln(-1050510234)

        _N4.Cells.Add(__ce)

        __cf.Text = StringLookup.ln(-1050510223)
        _N4.Cells.Add(__cf)


        Dim _N9 As DevComponents.AdvTree.Node
        _N9 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510293))
        _N9.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N9)


        ' __cAc3 and __cAc4 become the first and second code cells of _N9 at index 40, in that
        ' order.
        Dim __cAc3 As New DevComponents.AdvTree.Cell
        Dim __cAc4 As New DevComponents.AdvTree.Cell

        __cAc3.Images.Image = Me.ImageList2.Images.Item(1)
        __cAc4.Images.Image = Me.ImageList2.Images.Item(2)

        __cAc3.Text = StringLookup.ln(-1050510300)

        _N9.Cells.Add(__cAc3)

        __cAc4.Text = StringLookup.ln(-1050510284)
        _N9.Cells.Add(__cAc4)


        Dim _N11Y As DevComponents.AdvTree.Node
        _N11Y = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510314))
        _N11Y.Image = Me.ImageList2.Images.Item(3)
        ' _N11Y is attached at index 41 and is a separate node from _N11 at index 28.
        __root1.Nodes.Add(_N11Y)


        Dim __c21 As New DevComponents.AdvTree.Cell
        Dim __c19Y As New DevComponents.AdvTree.Cell

        __c21.Images.Image = Me.ImageList2.Images.Item(1)
        __c19Y.Images.Image = Me.ImageList2.Images.Item(2)

        __c21.Text = StringLookup.ln(-1050509853)

        _N11Y.Cells.Add(__c21)

        __c19Y.Text = StringLookup.ln(-1050509837)
        _N11Y.Cells.Add(__c19Y)


        Dim _N23 As DevComponents.AdvTree.Node
        _N23 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509884))
        _N23.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N23)


        Dim __c27 As New DevComponents.AdvTree.Cell
        Dim __c29 As New DevComponents.AdvTree.Cell

        __c27.Images.Image = Me.ImageList2.Images.Item(1)
        __c29.Images.Image = Me.ImageList2.Images.Item(2)

        __c27.Text = StringLookup.ln(-1050509871)

        _N23.Cells.Add(__c27)

        __c29.Text = StringLookup.ln(-1050509919)
        _N23.Cells.Add(__c29)


        Dim _N26 As DevComponents.AdvTree.Node
        _N26 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509941))
        _N26.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N26)


        Dim __c30 As New DevComponents.AdvTree.Cell
        Dim __c33 As New DevComponents.AdvTree.Cell

        __c30.Images.Image = Me.ImageList2.Images.Item(1)
        __c33.Images.Image = Me.ImageList2.Images.Item(2)

        __c30.Text = StringLookup.ln(-1050509948)

        _N26.Cells.Add(__c30)

        __c33.Text = StringLookup.ln(-1050509931)
        _N26.Cells.Add(__c33)


        Dim _N27 As DevComponents.AdvTree.Node
        _N27 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050509960))
        _N27.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N27)


        Dim __c2AA As New DevComponents.AdvTree.Cell
        Dim __c4m As New DevComponents.AdvTree.Cell

        ' __c2AA becomes the first code cell of _N27 at index 44. Its name matches none of __c2,
        ' __c2Y or __ca when case is ignored, so it can share the scope with them.
        __c2AA.Images.Image = Me.ImageList2.Images.Item(1)
        __c4m.Images.Image = Me.ImageList2.Images.Item(2)

        __c2AA.Text = StringLookup.ln(-1050509963)

        _N27.Cells.Add(__c2AA)

        __c4m.Text = StringLookup.ln(-1050509990)
        _N27.Cells.Add(__c4m)


        Dim _N29 As DevComponents.AdvTree.Node
        _N29 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510034))
        _N29.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N29)


        Dim __c37 As New DevComponents.AdvTree.Cell
        Dim __c38 As New DevComponents.AdvTree.Cell

        __c37.Images.Image = Me.ImageList2.Images.Item(1)
        __c38.Images.Image = Me.ImageList2.Images.Item(2)

        __c37.Text = StringLookup.ln(-1050510021)

        _N29.Cells.Add(__c37)

        __c38.Text = StringLookup.ln(-1050510027)
        _N29.Cells.Add(__c38)


        Dim _N32 As DevComponents.AdvTree.Node
        _N32 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050510075))
        _N32.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N32)


        ' __c9m and __cN become the first and second code cells of _N32 at index 46.
        Dim __c9m As New DevComponents.AdvTree.Cell
        Dim __cN As New DevComponents.AdvTree.Cell

        __c9m.Images.Image = Me.ImageList2.Images.Item(1)
        __cN.Images.Image = Me.ImageList2.Images.Item(2)

        ' This pair of lines has no blank line before the Add, but the order is unchanged: set the
        ' text, then add the cell.
        __c9m.Text = StringLookup.ln(-1050510058)
        _N32.Cells.Add(__c9m)

        __cN.Text = StringLookup.ln(-1050512665)
        _N32.Cells.Add(__cN)


        Dim _N80 As DevComponents.AdvTree.Node
        _N80 = New DevComponents.AdvTree.Node(StringLookup.ln(-1050512655))
        _N80.Image = Me.ImageList2.Images.Item(3)
        ' _N80 at index 47 is the third-to-last child, and only _N7_m and _N7_S follow it.
        __root1.Nodes.Add(_N80)


        Dim __c71m As New DevComponents.AdvTree.Cell
        Dim __cKc As New DevComponents.AdvTree.Cell

        __c71m.Images.Image = Me.ImageList2.Images.Item(1)
        __cKc.Images.Image = Me.ImageList2.Images.Item(2)

        __c71m.Text = StringLookup.ln(-1050512702)

        _N80.Cells.Add(__c71m)

        __cKc.Text = StringLookup.ln(-1050512686)
        _N80.Cells.Add(__cKc)


        Dim _N7_m As DevComponents.AdvTree.Node
        ' _N7_m is a separate node from _N7 at index 0 and is appended at index 48.
        _N7_m = New DevComponents.AdvTree.Node(StringLookup.ln(-1050512721))
        _N7_m.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N7_m)


        Dim __c8m As New DevComponents.AdvTree.Cell
        Dim __c9Ny As New DevComponents.AdvTree.Cell

        __c8m.Images.Image = Me.ImageList2.Images.Item(1)
        __c9Ny.Images.Image = Me.ImageList2.Images.Item(2)

        __c8m.Text = StringLookup.ln(-1050512712)

        _N7_m.Cells.Add(__c8m)

        __c9Ny.Text = StringLookup.ln(-1050512759)
        _N7_m.Cells.Add(__c9Ny)


        Dim _N7_S As DevComponents.AdvTree.Node
        _N7_S = New DevComponents.AdvTree.Node(StringLookup.ln(-1050512741))
        ' _N7_S, at index 49, is the final child, so a full call leaves 50 nodes directly under
        ' __root1.
        _N7_S.Image = Me.ImageList2.Images.Item(3)
        __root1.Nodes.Add(_N7_S)


        Dim __c11 As New DevComponents.AdvTree.Cell
        Dim __c13Y As New DevComponents.AdvTree.Cell

        __c11.Images.Image = Me.ImageList2.Images.Item(1)
        __c13Y.Images.Image = Me.ImageList2.Images.Item(2)

        ' __c11 takes the first code cell and __c13Y the second. __c13Y stays separate from __c13
        ' in the _N17 block only through its Y.
        __c11.Text = StringLookup.ln(-1050512748)

        _N7_S.Cells.Add(__c11)

        __c13Y.Text = StringLookup.ln(-1050512796)
        ' The last entry of the group. Nothing runs after it, so when this line completes, the
        ' root holds every child.
        _N7_S.Cells.Add(__c13Y)

    End Sub

End Class
