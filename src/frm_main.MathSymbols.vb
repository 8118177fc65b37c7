Imports ActiproSoftware.Shared
Imports ActiproSoftware.SyntaxEditor
Imports Webstract.definitor
Imports Webstract.helper
Imports DevComponents.AdvTree
Imports Webstract.languagehelper
Imports Webstract.classbrowser
Imports DevComponents.DotNetBar.Controls

Imports System.Data.SqlServerCe
Imports System.Xml.Linq

Imports MySql.Data.MySqlClient

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form


  ''' <summary>
  ''' Builds one root group under character_tree with 37 category nodes beneath it. Every category carries
  ''' two extra cells, so one call adds 1 + 37 nodes and 74 cells. Nothing here clears character_tree
  ''' first, so calling this again adds a second, duplicate root group.
  ''' </summary>
  Public Sub add_math_symbols()
    ' subcell and supercell start as Nothing, but every block assigns a New Cell to both before
    ' reading them. The initial Nothing is therefore never dereferenced, and between blocks the
    ' variables hold only the latest pair.
    Dim subcell As Cell = Nothing
    Dim supercell As Cell = Nothing

    ' boog is assigned once and never replaced, so all 37 boog.Nodes.Add calls below attach to
    ' this same root. It is a local variable, so once the method returns the group can be reached
    ' only through character_tree.Nodes.
    Dim boog As Node = Nothing

    ' boog is the single parent of every category created below.
    boog = New Node(StringLookup.ln(-1050536463))
    ' Images are taken by fixed index from imagelist_menu: 0 for the root, 1 for the sub cell, 2
    ' for the super cell and 3 for every category. The list must hold at least four images, or the
    ' indexer throws ArgumentOutOfRangeException at the first missing index.
    boog.Image = Me.imagelist_menu.Images.Item(0)
    ' The root goes into character_tree before any children exist. Every later node hangs under boog, so
    ' character_tree itself gets exactly one new top-level entry per call.
    Me.character_tree.Nodes.Add(boog)

    ' boog is already in character_tree by now, and no Try surrounds the lines below. An exception
    ' from any later step, such as an image index the list lacks, leaves the root in the tree
    ' holding only the categories added before it.
    Dim functree As Node = Nothing 'Boomstructuur

    ' Each category follows the same pattern: create the node, give it image 3, and add it under
    ' boog. Its two cells are filled in after the node is already in the tree.
    functree = New Node(StringLookup.ln(-1050536521))
    ' The icon is set before the Add, so the node already carries it when it joins boog. Index 3
    ' is shared by all 37 categories, so the rows differ only by their text.
    functree.Image = Me.imagelist_menu.Images.Item(3)
    ' Categories are shown in the order they are added to boog. To put a new category somewhere in
    ' the middle, insert its block at that point rather than appending it at the end.
    boog.Nodes.Add(functree)

    ' Each category gets two new Cell objects. Reassigning the variables without New would add the
    ' same cell instances to a second node as well.
    subcell = New Cell
    ' Neither new cell belongs to a node at this point. Each one is attached only by its own
    ' Cells.Add further down.
    supercell = New Cell

    ' The sub cell always shows image 1 and the super cell always shows image 2. The icon marks
    ' the column, not the category, so all 37 rows use the same pair.
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    ' Each block repeats the literal indexes 1 and 2 instead of reading a shared value. Changing a
    ' column's icon therefore means editing that index in all 37 blocks.
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    ' Every label comes from StringLookup.ln by a fixed id, and each id is used only once. The
    ' three ids of a block belong together, so move or copy a block as a whole to keep a
    ' category's name and its two cell texts matched.
    subcell.Text = StringLookup.ln(-1050536576)
    ' Cells follow the node's own text in the order they are added. The sub cell must go in before
    ' the super cell so the two columns line up with their icons on every row.
    functree.Cells.Add(subcell)
    ' Each cell gets its Text before its own Cells.Add. Here the super cell is filled while the
    ' sub cell is already attached to the node.
    supercell.Text = StringLookup.ln(-1050536559)
    ' After this Add, the first category holds both extra cells, boog.Nodes.Count is 1, and
    ' StringLookup.ln has been called four times.
    functree.Cells.Add(supercell)

    ' From here on, each block repeats the first category exactly, changing only the three string
    ' ids. functree and both cell variables are overwritten every time, so after a block ends,
    ' only the tree still holds that block's objects.
    functree = New Node(StringLookup.ln(-1050536607))
    ' This is the second category. The reassignment drops only the local reference to the first
    ' node, which stays reachable through boog.Nodes(0).
    functree.Image = Me.imagelist_menu.Images.Item(3)
    ' After this line boog.Nodes.Count is 2, matching the number of blocks started so far.
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050536590)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050536627)
    functree.Cells.Add(supercell)

    ' This is the third category, boog.Nodes(2). When its block ends, six extra cells have been
    ' added across the three rows.
    functree = New Node(StringLookup.ln(-1050536610))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050536661)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050536645)
    functree.Cells.Add(supercell)

    ' This is the fourth category. StringLookup.ln has been called 1 + 3 × 3 = 10 times before
    ' this line.
    functree = New Node(StringLookup.ln(-1050536651))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050536698)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050536682)
    functree.Cells.Add(supercell)

    ' This is the fifth category. Its ids lie in a different numeric range from the previous
    ' block's, but row order comes only from the order of these blocks, never from the id values.
    functree = New Node(StringLookup.ln(-1050539296))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050539267)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539315)
    functree.Cells.Add(supercell)

    ' This is the sixth category. boog.Nodes.Count becomes 6 at the Add below.
    functree = New Node(StringLookup.ln(-1050539297))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050539352)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539333)
    functree.Cells.Add(supercell)

    ' This is the seventh category. Fourteen extra cells exist under boog once this block ends.
    functree = New Node(StringLookup.ln(-1050539340))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell

    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050539391)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539375)
    functree.Cells.Add(supercell)

    ' This is the eighth category, boog.Nodes(7), because the node collection counts from zero.
    functree = New Node(StringLookup.ln(-1050539421))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)
    subcell.Text = StringLookup.ln(-1050539396)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539447)
    functree.Cells.Add(supercell)

    ' This is the ninth category, boog.Nodes(8). To find the block for a given row, count the New
    ' Node lines from the top of the method.
    functree = New Node(StringLookup.ln(-1050539452))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539439)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539488)
    functree.Cells.Add(supercell)

    ' This is the tenth category. StringLookup.ln has been called 1 + 9 × 3 = 28 times before this
    ' line and reaches 31 by the end of the block.
    functree = New Node(StringLookup.ln(-1050539459))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539506)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539496)
    functree.Cells.Add(supercell)

    ' This is the eleventh category. Its node id and its cell ids fall in different numeric
    ' ranges, so the ids alone do not show which texts belong together; the block boundaries do.
    functree = New Node(StringLookup.ln(-1050539500))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539039)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539023)
    functree.Cells.Add(supercell)

    ' This is the twelfth category. Twenty-four extra cells have been added once it ends.
    functree = New Node(StringLookup.ln(-1050539069))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539044)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539091)
    functree.Cells.Add(supercell)

    ' This is the thirteenth category, boog.Nodes(12).
    functree = New Node(StringLookup.ln(-1050539076))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539127)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539111)
    functree.Cells.Add(supercell)

    ' This is the fourteenth category. The Add below runs before its cells exist, so for a moment
    ' the row holds only its own text.
    functree = New Node(StringLookup.ln(-1050539155))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539138)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539191)
    functree.Cells.Add(supercell)

    ' This is the fifteenth category. StringLookup.ln calls reach 1 + 15 × 3 = 46 by the end of
    ' this block.
    functree = New Node(StringLookup.ln(-1050539183))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539230)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539214)
    functree.Cells.Add(supercell)

    ' This is the sixteenth category, boog.Nodes(15). Thirty-two extra cells exist when its block
    ' ends.
    functree = New Node(StringLookup.ln(-1050539261))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539236)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539794)
    functree.Cells.Add(supercell)

    ' This is the seventeenth category. Within it, the node id and the sub cell id lie just three
    ' apart, yet they still fetch separate labels.
    functree = New Node(StringLookup.ln(-1050539784))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539787)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539833)
    functree.Cells.Add(supercell)

    ' This is the eighteenth category, boog.Nodes(17).
    functree = New Node(StringLookup.ln(-1050539821))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539860)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539847)
    functree.Cells.Add(supercell)

    ' This is the nineteenth category, the middle one: eighteen blocks come before it and eighteen
    ' after it.
    functree = New Node(StringLookup.ln(-1050539852))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539903)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539885)
    functree.Cells.Add(supercell)

    ' This is the twentieth category. boog.Nodes.Count becomes 20 at the Add below.
    functree = New Node(StringLookup.ln(-1050539921))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539912)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539958)
    functree.Cells.Add(supercell)

    ' This is the twenty-first category. Forty-two extra cells are in place after its block.
    functree = New Node(StringLookup.ln(-1050539962))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539949)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539987)
    functree.Cells.Add(supercell)

    ' This is the twenty-second category, boog.Nodes(21).
    functree = New Node(StringLookup.ln(-1050539982))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050540017)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050540004)
    functree.Cells.Add(supercell)

    ' This is the twenty-third category. StringLookup.ln has been called 1 + 22 × 3 = 67 times
    ' before this line.
    functree = New Node(StringLookup.ln(-1050539550))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539521)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539575)
    functree.Cells.Add(supercell)

    ' This is the twenty-fourth category. Only the three ids differ from the block above.
    functree = New Node(StringLookup.ln(-1050539556))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539607)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539592)
    functree.Cells.Add(supercell)

    ' This is the twenty-fifth category, boog.Nodes(24).
    functree = New Node(StringLookup.ln(-1050539635))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539618)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539666)
    functree.Cells.Add(supercell)

    ' This is the twenty-sixth category. Fifty-two extra cells exist once it ends.
    functree = New Node(StringLookup.ln(-1050539661))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539700)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539687)
    functree.Cells.Add(supercell)

    ' This is the twenty-seventh category.
    functree = New Node(StringLookup.ln(-1050539729))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050539720)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050539768)
    functree.Cells.Add(supercell)

    ' This is the twenty-eighth category. Its two cell ids come from a different range than its
    ' node id, so keep all three lines together when moving it.
    functree = New Node(StringLookup.ln(-1050539745))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538264)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538267)
    functree.Cells.Add(supercell)

    ' This is the twenty-ninth category, boog.Nodes(28).
    functree = New Node(StringLookup.ln(-1050538289))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538280)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538283)
    functree.Cells.Add(supercell)

    ' This is the thirtieth category. Sixty extra cells have been added after its block.
    functree = New Node(StringLookup.ln(-1050538318))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538353)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538343)
    functree.Cells.Add(supercell)

    ' This is the thirty-first category.
    functree = New Node(StringLookup.ln(-1050538385))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538376)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538422)
    functree.Cells.Add(supercell)

    ' This is the thirty-second category, boog.Nodes(31).
    functree = New Node(StringLookup.ln(-1050538402))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538453)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538438)
    functree.Cells.Add(supercell)

    ' This is the thirty-third category. Its super cell id lies in a different range from its sub
    ' cell id, which is why the block, not the numbers, ties them together.
    functree = New Node(StringLookup.ln(-1050538494))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538465)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538002)
    functree.Cells.Add(supercell)

    ' This is the thirty-fourth category.
    functree = New Node(StringLookup.ln(-1050537996))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538047)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538031)
    functree.Cells.Add(supercell)

    ' This is the thirty-fifth category. StringLookup.ln calls reach 1 + 35 × 3 = 106 by the end
    ' of this block.
    functree = New Node(StringLookup.ln(-1050538054))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538057)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538108)
    functree.Cells.Add(supercell)

    ' This is the thirty-sixth category, boog.Nodes(35). One block remains after it.
    functree = New Node(StringLookup.ln(-1050538135))
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538118)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538123)
    functree.Cells.Add(supercell)

    ' This is the last of the 37 categories. A new category added after it becomes the final row
    ' under boog.
    functree = New Node(StringLookup.ln(-1050538145))
    ' The Add below makes boog.Nodes.Count 37.
    functree.Image = Me.imagelist_menu.Images.Item(3)
    boog.Nodes.Add(functree)

    subcell = New Cell
    supercell = New Cell
    subcell.Images.Image = Me.imagelist_menu.Images.Item(1)
    supercell.Images.Image = Me.imagelist_menu.Images.Item(2)

    subcell.Text = StringLookup.ln(-1050538200)
    functree.Cells.Add(subcell)
    supercell.Text = StringLookup.ln(-1050538181)
    ' After this Add the totals are reached: 38 nodes, 74 extra cells and 112 StringLookup.ln
    ' calls. Nothing afterwards touches character_tree.
    functree.Cells.Add(supercell)


  End Sub
End Class
