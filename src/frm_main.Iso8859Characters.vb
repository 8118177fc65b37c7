' Fills the form's character_tree with one fixed group of rows, working on the form members
' character_tree and char_ast. add_iso8859_characters, the only method here, first creates a root
' node and attaches it to the tree. It then appends each row to that root. Every row is a node
' with its own icon and text, plus two extra cells that each have their own icon and text. Every
' text is the result of a StringLookup.ln call with a literal integer key. The method keeps no
' state of its own, and its only lasting effect is the nodes it leaves in character_tree.
Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Character Stuff"
    ''' <summary>
    ''' This builds one root group in character_tree and appends 62 character rows under it. Each row has the
    ''' node's own text plus a name cell and an entity cell, which is 3 lookups per row. With the
    ''' root's label that makes 62 × 3 + 1 = 187 lookups per call. Nothing is cleared first, so
    ''' calling this twice leaves two identical root groups side by side. char_ast.Images must
    ''' already hold at least four images, because indices 0 to 3 are all read here.
    ''' </summary>
    Public Sub add_iso8859_characters()
        ' Holds each row in turn. Every row block reassigns it, so once the method returns it
        ' refers only to the final row. All earlier rows are then reachable only through
        ' char_parent.Nodes.
        Dim char_parent As DevComponents.AdvTree.Node
        ' Reassigned at the top of each of the 62 row blocks. Its value before a block has no
        ' effect on that block, because every block starts by assigning a New node to it.
        Dim char_child As DevComponents.AdvTree.Node
        ' This variable and entity_cell get a New Cell in every row block instead of one instance
        ' being reused. Cell is a reference type, so this keeps each row's two cells as separate
        ' objects. Setting Text on one row's cell later therefore cannot change the cell of
        ' another row.
        Dim name_cell As DevComponents.AdvTree.Cell
        ' Always added after name_cell within a block, which fixes its position as the last of the
        ' row's cells.
        Dim entity_cell As DevComponents.AdvTree.Cell

        ' The root's label is the first StringLookup.ln call of the run. The root is built with
        ' New on every call, so its Nodes collection starts empty and the rows land at indexes 0
        ' to 61 in the order their blocks appear. If character_tree already held n top-level
        ' nodes, this root is appended after them at index n.
        char_parent = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535130))
        ' Index 0 is read only here, for the root. The row blocks always use 3 for the node icon,
        ' 1 for the name cell and 2 for the entity cell. This read happens before the root is
        ' attached, so if it throws, nothing has been added to character_tree yet. With exactly
        ' one image, this line succeeds and the root is attached, but the first row's read of
        ' index 3 throws, leaving an empty root group in the tree.
        char_parent.Image = char_ast.Images(0)
        ' The root is attached to character_tree before any children exist. Every later row goes into
        ' char_parent.Nodes, never into character_tree.Nodes, so all 62 rows sit under this single group
        ' rather than at the top level.
        character_tree.Nodes.Add(char_parent)

        ' Row at index 0 under the root. Each row block repeats the same steps: make a node from
        ' its key, give it icon 3, append it to char_parent, then create, fill and add a name cell
        ' and an entity cell. Inserting a block between two others moves every later row up by one
        ' index, and deleting a block moves them down.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535697))
        ' Icon index 3 for the row node itself. It is read once per row, 62 times per call, and
        ' every row shares the same icon.
        char_child.Image = char_ast.Images(3)
        ' The node goes into char_parent.Nodes before its cells exist. char_child still refers to
        ' that same node object, so the Cells.Add calls below attach to the row that is already
        ' under the root.
        char_parent.Nodes.Add(char_child)
        ' Both cells are created before either is filled. Each block does this afresh, so nothing
        ' set on the previous row's cells carries over.
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        ' In every row, the name cell uses icon index 1 and the entity cell uses index 2. Keeping
        ' that pairing when adding a row keeps the icons in each column consistent down the group.
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535707)
        ' Cells.Add appends, so the name cell comes right after the node's own text and ahead of
        ' the entity cell. Swapping the two Add calls in one block would swap those two columns
        ' for that row only, because each block fills only its own node.
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535734)
        ' After this first row, 1 + 3 = 4 StringLookup.ln calls have run and char_ast.Images has
        ' been read 4 times: once for the root and three times for the row.
        char_child.Cells.Add(entity_cell)

        ' Index 1. Every block makes three StringLookup.ln calls and three image reads, so after
        ' the block at index i the running count of each is 1 + 3 × (i + 1). Here that is 1 + 3 ×
        ' 2 = 7.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535766))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535776)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535759)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535791))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535825)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535809)
        char_child.Cells.Add(entity_cell)

        ' Index 3. After this block, 1 + 3 × 4 = 13 calls and 13 image reads have run, and
        ' char_parent.Nodes holds 4 rows.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535856))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535890)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535873)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535932))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535918)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535443)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535476))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535462)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535510)
        char_child.Cells.Add(entity_cell)

        ' Index 6. Each block allocates one Node and two Cell objects. After this block the method
        ' has created 1 + 7 = 8 nodes, counting the root, and 7 × 2 = 14 cells.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535502))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535544)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535528)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535569))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535579)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535606)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535599))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535633)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535620)
        char_child.Cells.Add(entity_cell)

        ' Index 9, the tenth row. After it, 1 + 3 × 10 = 31 calls have run.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535652))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534166)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534149)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534181))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534191)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534239)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534246))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534256)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534301)
        char_child.Cells.Add(entity_cell)

        ' Index 12, the first of three consecutive rows whose entity cells pass the same key to
        ' StringLookup.ln. Their node and name keys differ from each other.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534334))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534312)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' The same entity key is passed again at indexes 13 and 14. Each block makes its own call,
        ' so changing the key here affects only index 12, and the other two keep the original key.
        entity_cell.Text = StringLookup.ln(-1050534359)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534391))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534393)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Index 13 reuses the entity key of index 12. Only the entity cell shares that key; this
        ' row's node and name keys are its own.
        entity_cell.Text = StringLookup.ln(-1050534359)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534380))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050533918)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Third and last use of this entity key, at index 14. The next block passes a different
        ' entity key.
        entity_cell.Text = StringLookup.ln(-1050534359)
        char_child.Cells.Add(entity_cell)

        ' Index 15. After it, 1 + 3 × 16 = 49 calls have run, and 16 rows sit under the root.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050533902))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050533944)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050533925)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050533958))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050533968)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Index 17 passes this same entity key in the next block. As with indexes 12 to 14, each
        ' use is a separate call, so editing one leaves the other unchanged.
        entity_cell.Text = StringLookup.ln(-1050534014)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534035))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534021)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Index 17 reuses the entity key of index 16.
        entity_cell.Text = StringLookup.ln(-1050534014)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534072))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534074)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534057)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534089))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534131)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Index 19's entity key. Index 20 passes the same key in the next block.
        entity_cell.Text = StringLookup.ln(-1050534126)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534670))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534712)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' Index 20 reuses index 19's entity key. Across all 62 blocks, the entity keys repeat only
        ' at indexes 12 to 14, 16 and 17, and 19 and 20. Every other entity key appears once.
        entity_cell.Text = StringLookup.ln(-1050534126)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534696))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534698)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534745)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534772))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534758)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534763)
        char_child.Cells.Add(entity_cell)

        ' Index 23. After it, 1 + 3 × 24 = 73 calls have run, and 24 × 2 = 48 cells have been
        ' created.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534796))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534846)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534829)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534856))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534858)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534905)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534425))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534403)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534462)
        char_child.Cells.Add(entity_cell)

        ' Index 26. Row order under the root follows the order of the blocks, not the numeric
        ' order of the keys. Keys here are not sorted relative to earlier blocks, so moving a
        ' block moves its row.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534494))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534472)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534520)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534547))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534533)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534582)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534571))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050534621)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050534608)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050534640))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537234)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537218)
        char_child.Cells.Add(entity_cell)

        ' Index 30, the 31st row. After it, 31 of the 62 rows exist and 1 + 3 × 31 = 94 calls have
        ' run, just over half of the total.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537249))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537259)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537307)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537337))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537315)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537374)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537396))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537382)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537429)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537419))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537469)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537453)
        char_child.Cells.Add(entity_cell)

        ' Index 34. After it, 35 rows exist, 1 + 3 × 35 = 106 calls have run, and 1 + 35 = 36
        ' nodes have been created, counting the root.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536970))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537012)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536995)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537052))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537038)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537075)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537106))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537116)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537100)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537121))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537131)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537179)
        char_child.Cells.Add(entity_cell)

        ' Index 38. After it, 1 + 3 × 39 = 118 calls have run and 39 × 2 = 78 cells have been
        ' created.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537206))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537216)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537199)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537730))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537740)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537787)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537817))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537795)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537854)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537876))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537862)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537910)
        char_child.Cells.Add(entity_cell)

        ' Index 42. After it, 43 rows exist and 1 + 3 × 43 = 130 calls have run.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537943))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537945)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537930)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537965))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537495)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537474)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537512))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537514)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537561)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537599))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537569)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537617)
        char_child.Cells.Add(entity_cell)

        ' Index 46. After it, 47 rows exist and 1 + 3 × 47 = 142 calls have run.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537662))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537640)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537685)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050537676))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050537726)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050537700)
        char_child.Cells.Add(entity_cell)

        ' Index 48. Fourteen blocks remain, covering indexes 48 to 61, which account for the last
        ' 14 × 3 = 42 calls.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536199))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536201)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536252)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536273))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536283)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536310)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536300))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536350)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536333)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536355))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536405)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536389)
        char_child.Cells.Add(entity_cell)

        ' Index 52. After it, 1 + 3 × 53 = 160 calls have run.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536418))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536428)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535963)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050535988))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050535974)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050535979)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536010))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536052)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536035)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536092))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536078)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536125)
        char_child.Cells.Add(entity_cell)

        ' Index 56. After it, 1 + 3 × 57 = 172 calls have run, and 57 × 2 = 114 cells exist.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536147))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536133)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536184)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536726))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536736)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536720)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536745))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536787)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536772)
        char_child.Cells.Add(entity_cell)

        ' Index 59. After it, 1 + 3 × 60 = 181 calls have run, and two rows remain.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536807))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536809)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536860)
        char_child.Cells.Add(entity_cell)

        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536890))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536868)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        entity_cell.Text = StringLookup.ln(-1050536916)
        char_child.Cells.Add(entity_cell)

        ' Index 61, the last row. After its three calls the total is 1 + 3 × 62 = 187, with 63
        ' nodes and 124 cells created. The method sets no expansion, selection or sorting on the
        ' root or on any row, so how the new group is displayed is left to the tree's own
        ' settings.
        char_child = New DevComponents.AdvTree.Node(StringLookup.ln(-1050536945))
        char_child.Image = char_ast.Images(3)
        char_parent.Nodes.Add(char_child)
        name_cell = New DevComponents.AdvTree.Cell
        entity_cell = New DevComponents.AdvTree.Cell
        name_cell.Images.Image = char_ast.Images(1)
        name_cell.Text = StringLookup.ln(-1050536955)
        char_child.Cells.Add(name_cell)
        entity_cell.Images.Image = char_ast.Images(2)
        ' The last Cells.Add of the method. Nothing runs after it, so if a StringLookup.ln call or
        ' image read anywhere earlier throws, the root stays in character_tree holding only the
        ' rows appended up to that point.
        entity_cell.Text = StringLookup.ln(-1050536940)
        char_child.Cells.Add(entity_cell)

    End Sub

#End Region

End Class
