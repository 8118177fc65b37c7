Imports DevComponents.AdvTree

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Builds the whole reference tree in one pass: one root added to character_tree, then 52 rows
    ''' (nLevel2 to nLevel53) under that root, each with two captioned cells. Nothing is cleared
    ''' first, so every call appends another root with its own full set of 52 rows.
    ''' </summary>
    Public Sub add_greek_letters()
        ' Row nodes, one per letter group. nLevel1, nLevel7 and nLevel31 are left out because they
        ' are declared with Dim where they are created. Adding any of them here would make a
        ' duplicate declaration, which does not compile.
        Dim nLevel2, nLevel3, nLevel4, nLevel5, nLevel6, nLevel8, nLevel9, nLevel10,
            nLevel11, nLevel12, nLevel13, nLevel14, nLevel15, nLevel16, nLevel17, nLevel18,
            nLevel19, nLevel20, nLevel21, nLevel22, nLevel23, nLevel24, nLevel25, nLevel26,
            nLevel27, nLevel28, nLevel29, nLevel30, nLevel32, nLevel33, nLevel34, nLevel35,
            nLevel36, nLevel37, nLevel38, nLevel39, nLevel40, nLevel41, nLevel42, nLevel43,
            nLevel44, nLevel45, nLevel46, nLevel47, nLevel48, nLevel49, nLevel50, nLevel51,
            nLevel52, nLevel53 As Node

        ' These variables hold Cell objects, not Node objects, whatever their names say. Two
        ' belong to each row: row nLevelk uses Node(2k-3) and Node(2k-2). For example, nLevel2
        ' uses Node1 and Node2, nLevel7 uses Node11 and Node12, and nLevel53 uses Node103 and
        ' Node104, which is 104 cells for 52 rows.
        Dim Node1, Node2, Node3, Node4, Node5, Node6, Node7, Node8, Node9, Node10,
            Node11, Node12, Node13, Node14, Node15, Node16, Node17, Node18, Node19, Node20,
            Node21, Node22, Node23, Node24, Node25, Node26, Node27, Node28, Node29, Node30,
            Node31, Node32, Node33, Node34, Node35, Node36, Node37, Node38, Node39, Node40,
            Node41, Node42, Node43, Node44, Node45, Node46, Node47, Node48, Node49, Node50,
            Node51, Node52, Node53, Node54, Node55, Node56, Node57, Node58, Node59, Node60,
            Node61, Node62, Node63, Node64, Node65, Node66, Node67, Node68, Node69, Node70,
            Node71, Node72, Node73, Node74, Node75, Node76, Node77, Node78, Node79, Node80,
            Node81, Node82, Node83, Node84, Node85, Node86, Node87, Node88, Node89, Node90,
            Node91, Node92, Node93, Node94, Node95, Node96, Node97, Node98, Node99, Node100,
            Node101, Node102, Node103, Node104 As Cell

        ' Root entry. Image index 0 is used only here, which marks it apart from the rows below
        ' it.
        Dim nLevel1 As Node = New Node(StringLookup.ln(-1050538228))
        ' Indexes 1 to 3 of imgl_main are read below, and index 0 is read here, so the image list
        ' must hold at least four images. If it is shorter, the indexer throws at this line,
        ' before the root is added, and character_tree is left unchanged by this call.
        nLevel1.Image = imgl_main.Images(0)
        ' Only the root is added to character_tree itself. Every row below is added to nLevel1.Nodes, so
        ' the tree has exactly one top-level entry per call.
        character_tree.Nodes.Add(nLevel1)

        ' Each row block follows the same pattern: create the node with its caption, give it image
        ' 3, add it under nLevel1, then build and add its two cells. The rows appear in the order
        ' these blocks run, so moving a block moves the row.
        nLevel2 = New Node(StringLookup.ln(-1050538813))
        ' This is the first read of image index 3. With an image list of exactly three images, the
        ' call throws here. By then nLevel1 is already in character_tree, so an empty root entry
        ' is left with no rows under it.
        nLevel2.Image = imgl_main.Images(3)
        ' The row is attached to the root before its cells are built. Cells are added to the node
        ' object itself, so they still show once the node is in the tree.
        nLevel1.Nodes.Add(nLevel2)

        ' The two cells of a row are both created before either is filled. The first always gets
        ' image 1 and the second image 2, so across all 52 rows the two image columns stay
        ' consistent.
        Node1 = New Cell()
        ' Every row gets two new Cell objects, and no cell variable is assigned twice, so no Cell
        ' object is given to more than one row. A new Cell has no text or image until the lines
        ' below set them.
        Node2 = New Cell()
        ' Image 1 marks the first of the paired forms and image 2 the second. Swapping the indexes
        ' here without doing the same in every other block would mix the columns from row to row.
        Node1.Images.Image = imgl_main.Images(1)
        ' Only the image index differs between the two image lines of a row. A row whose cells
        ' need other images is changed in this line and the one above, not in the Add calls.
        Node2.Images.Image = imgl_main.Images(2)
        ' The cell text is whatever StringLookup.ln returns for this integer key while the form
        ' loads. The method does not check that result before it is shown.
        Node1.Text = StringLookup.ln(-1050538788)
        ' Cells are added in the order the columns should read: the image-1 cell first, then the
        ' image-2 cell. Reversing the two Add calls swaps the columns for this row only.
        nLevel2.Cells.Add(Node1)
        ' Node2 is filled after Node1 is already attached. Node1 keeps its text because the row
        ' holds the same Cell object the variable refers to, so the text can be set either before
        ' or after Add.
        Node2.Text = StringLookup.ln(-1050538836)
        ' After this Add, nLevel1.Nodes.Count is 1. Each later block raises that count by one, and
        ' it reaches 52 after the last block.
        nLevel2.Cells.Add(Node2)

        ' nLevel3 becomes the second child of nLevel1, at index 1 of nLevel1.Nodes. In general,
        ' row nLevelk sits at index k-2. Its cells are Node3 and Node4, since 2 times 3 minus 3 is
        ' 3.
        nLevel3 = New Node(StringLookup.ln(-1050538818))
        nLevel3.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel3)

        ' Node3 and Node4 start as Nothing from the declaration list. If one of these New lines is
        ' deleted, that variable stays Nothing, and the next line that sets its image throws
        ' NullReferenceException during form load.
        Node3 = New Cell()
        Node4 = New Cell()
        Node3.Images.Image = imgl_main.Images(1)
        Node4.Images.Image = imgl_main.Images(2)
        Node3.Text = StringLookup.ln(-1050538869)
        nLevel3.Cells.Add(Node3)
        Node4.Text = StringLookup.ln(-1050538854)
        nLevel3.Cells.Add(Node4)

        ' nLevel4 is the third row, at index 2. Each row makes three StringLookup.ln calls, one
        ' for its caption and two for its cell texts. Counting the root, 1 + 3 times 3 = 10 calls
        ' have run once this block ends.
        nLevel4 = New Node(StringLookup.ln(-1050538857))
        nLevel4.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel4)

        Node5 = New Cell()
        Node6 = New Cell()
        Node5.Images.Image = imgl_main.Images(1)
        Node6.Images.Image = imgl_main.Images(2)
        Node5.Text = StringLookup.ln(-1050538912)
        nLevel4.Cells.Add(Node5)
        Node6.Text = StringLookup.ln(-1050538896)
        nLevel4.Cells.Add(Node6)

        ' nLevel5 is the fourth row, at index 3, and uses Node7 and Node8, because 2 times 5 minus
        ' 3 is 7.
        nLevel5 = New Node(StringLookup.ln(-1050538942))
        nLevel5.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel5)

        Node7 = New Cell()
        Node8 = New Cell()
        Node7.Images.Image = imgl_main.Images(1)
        Node8.Images.Image = imgl_main.Images(2)
        Node7.Text = StringLookup.ln(-1050538913)
        nLevel5.Cells.Add(Node7)
        Node8.Text = StringLookup.ln(-1050538961)
        nLevel5.Cells.Add(Node8)

        ' nLevel6 is the fifth row, at index 4, with Node9 and Node10. It is the last row built
        ' from a variable in the declaration list before the separately declared nLevel7.
        nLevel6 = New Node(StringLookup.ln(-1050538951))
        nLevel6.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel6)

        Node9 = New Cell()
        Node10 = New Cell()
        Node9.Images.Image = imgl_main.Images(1)
        Node10.Images.Image = imgl_main.Images(2)
        Node9.Text = StringLookup.ln(-1050538998)
        nLevel6.Cells.Add(Node9)
        Node10.Text = StringLookup.ln(-1050538984)
        nLevel6.Cells.Add(Node10)

        ' nLevel7 is declared here with its own Dim instead of in the list at the top. It is
        ' otherwise built like every other row.
        Dim nLevel7 As Node = New Node(StringLookup.ln(-1050538520))
        ' nLevel7 gets its Dim on the line above, so Visual Basic rejects any use of it earlier in
        ' the method. Any code that touches this row has to come after that declaration. It is the
        ' sixth row, at index 5.
        nLevel7.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel7)

        ' Node11 and Node12 still come from the shared declaration list. Only the row variable is
        ' declared locally, so the cell pattern holds unbroken here: 2 times 7 minus 3 is 11.
        Node11 = New Cell()
        Node12 = New Cell()
        Node11.Images.Image = imgl_main.Images(1)
        Node12.Images.Image = imgl_main.Images(2)
        Node11.Text = StringLookup.ln(-1050538523)
        nLevel7.Cells.Add(Node11)
        Node12.Text = StringLookup.ln(-1050538508)
        nLevel7.Cells.Add(Node12)

        nLevel8 = New Node(StringLookup.ln(-1050538559))
        nLevel8.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel8)

        Node13 = New Cell()
        Node14 = New Cell()
        Node13.Images.Image = imgl_main.Images(1)
        Node14.Images.Image = imgl_main.Images(2)
        Node13.Text = StringLookup.ln(-1050538542)
        nLevel8.Cells.Add(Node13)
        Node14.Text = StringLookup.ln(-1050538580)
        nLevel8.Cells.Add(Node14)

        ' nLevel9 is the eighth row, at index 7, with Node15 and Node16. The row icons all read
        ' index 3 when this method runs, so replacing that image in imgl_main beforehand changes
        ' the icon of all 52 rows at once.
        nLevel9 = New Node(StringLookup.ln(-1050538568))
        nLevel9.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel9)

        Node15 = New Cell()
        Node16 = New Cell()
        Node15.Images.Image = imgl_main.Images(1)
        Node16.Images.Image = imgl_main.Images(2)
        Node15.Text = StringLookup.ln(-1050538571)
        nLevel9.Cells.Add(Node15)
        Node16.Text = StringLookup.ln(-1050538619)
        nLevel9.Cells.Add(Node16)

        ' nLevel10 is the ninth row, at index 8. When its block ends, 9 rows and 18 added cells
        ' are under the root, and 28 StringLookup.ln calls have run.
        nLevel10 = New Node(StringLookup.ln(-1050538601))
        nLevel10.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel10)

        Node17 = New Cell()
        Node18 = New Cell()
        Node17.Images.Image = imgl_main.Images(1)
        Node18.Images.Image = imgl_main.Images(2)
        Node17.Text = StringLookup.ln(-1050538656)
        nLevel10.Cells.Add(Node17)
        Node18.Text = StringLookup.ln(-1050538637)
        nLevel10.Cells.Add(Node18)

        nLevel11 = New Node(StringLookup.ln(-1050538676))
        nLevel11.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel11)

        Node19 = New Cell()
        Node20 = New Cell()
        Node19.Images.Image = imgl_main.Images(1)
        Node20.Images.Image = imgl_main.Images(2)
        Node19.Text = StringLookup.ln(-1050538663)
        nLevel11.Cells.Add(Node19)
        Node20.Text = StringLookup.ln(-1050538711)
        nLevel11.Cells.Add(Node20)

        ' Each block writes its caption key and its two cell keys as separate literals, with no
        ' arithmetic linking them. Editing one row means editing its three keys in that block and
        ' nowhere else.
        nLevel12 = New Node(StringLookup.ln(-1050538693))
        nLevel12.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel12)

        Node21 = New Cell()
        Node22 = New Cell()
        Node21.Images.Image = imgl_main.Images(1)
        Node22.Images.Image = imgl_main.Images(2)
        Node21.Text = StringLookup.ln(-1050538700)
        nLevel12.Cells.Add(Node21)
        Node22.Text = StringLookup.ln(-1050538747)
        nLevel12.Cells.Add(Node22)

        ' nLevel13 is the twelfth row, at index 11, using Node23 and Node24, because 2 times 13
        ' minus 3 is 23.
        nLevel13 = New Node(StringLookup.ln(-1050538732))
        nLevel13.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel13)

        Node23 = New Cell()
        Node24 = New Cell()
        Node23.Images.Image = imgl_main.Images(1)
        Node24.Images.Image = imgl_main.Images(2)
        Node23.Text = StringLookup.ln(-1050541343)
        nLevel13.Cells.Add(Node23)
        Node24.Text = StringLookup.ln(-1050541326)
        nLevel13.Cells.Add(Node24)

        nLevel14 = New Node(StringLookup.ln(-1050541367))
        nLevel14.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel14)

        Node25 = New Cell()
        Node26 = New Cell()
        Node25.Images.Image = imgl_main.Images(1)
        Node26.Images.Image = imgl_main.Images(2)
        Node25.Text = StringLookup.ln(-1050541369)
        nLevel14.Cells.Add(Node25)
        Node26.Text = StringLookup.ln(-1050541360)
        nLevel14.Cells.Add(Node26)

        nLevel15 = New Node(StringLookup.ln(-1050541393))
        nLevel15.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel15)

        Node27 = New Cell()
        Node28 = New Cell()
        Node27.Images.Image = imgl_main.Images(1)
        Node28.Images.Image = imgl_main.Images(2)
        Node27.Text = StringLookup.ln(-1050541384)
        nLevel15.Cells.Add(Node27)
        Node28.Text = StringLookup.ln(-1050541387)
        nLevel15.Cells.Add(Node28)

        ' nLevel16 is the fifteenth row, at index 14, using Node29 and Node30. Its position comes
        ' from how many Add calls on nLevel1.Nodes ran before it, not from the number in its name.
        nLevel16 = New Node(StringLookup.ln(-1050541440))
        nLevel16.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel16)

        Node29 = New Cell()
        Node30 = New Cell()
        Node29.Images.Image = imgl_main.Images(1)
        Node30.Images.Image = imgl_main.Images(2)
        Node29.Text = StringLookup.ln(-1050541411)
        nLevel16.Cells.Add(Node29)
        Node30.Text = StringLookup.ln(-1050541469)
        nLevel16.Cells.Add(Node30)

        nLevel17 = New Node(StringLookup.ln(-1050541453))
        nLevel17.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel17)

        Node31 = New Cell()
        Node32 = New Cell()
        Node31.Images.Image = imgl_main.Images(1)
        Node32.Images.Image = imgl_main.Images(2)
        Node31.Text = StringLookup.ln(-1050541492)
        nLevel17.Cells.Add(Node31)
        Node32.Text = StringLookup.ln(-1050541479)
        nLevel17.Cells.Add(Node32)

        nLevel18 = New Node(StringLookup.ln(-1050541484))
        nLevel18.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel18)

        Node33 = New Cell()
        Node34 = New Cell()
        Node33.Images.Image = imgl_main.Images(1)
        Node34.Images.Image = imgl_main.Images(2)
        Node33.Text = StringLookup.ln(-1050541535)
        nLevel18.Cells.Add(Node33)
        Node34.Text = StringLookup.ln(-1050541517)
        nLevel18.Cells.Add(Node34)

        nLevel19 = New Node(StringLookup.ln(-1050541553))
        nLevel19.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel19)

        Node35 = New Cell()
        Node36 = New Cell()
        Node35.Images.Image = imgl_main.Images(1)
        Node36.Images.Image = imgl_main.Images(2)
        Node35.Text = StringLookup.ln(-1050541544)
        nLevel19.Cells.Add(Node35)
        Node36.Text = StringLookup.ln(-1050541080)
        nLevel19.Cells.Add(Node36)

        ' nLevel20 is the nineteenth row, at index 18, with Node37 and Node38. After this block
        ' there are 19 rows and 38 added cells, and 1 + 3 times 19 = 58 lookup calls have run.
        nLevel20 = New Node(StringLookup.ln(-1050541062))
        nLevel20.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel20)

        Node37 = New Cell()
        Node38 = New Cell()
        Node37.Images.Image = imgl_main.Images(1)
        Node38.Images.Image = imgl_main.Images(2)
        Node37.Text = StringLookup.ln(-1050541065)
        nLevel20.Cells.Add(Node37)
        Node38.Text = StringLookup.ln(-1050541119)
        nLevel20.Cells.Add(Node38)

        nLevel21 = New Node(StringLookup.ln(-1050541091))
        nLevel21.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel21)

        Node39 = New Cell()
        Node40 = New Cell()
        Node39.Images.Image = imgl_main.Images(1)
        Node40.Images.Image = imgl_main.Images(2)
        Node39.Text = StringLookup.ln(-1050541138)
        nLevel21.Cells.Add(Node39)
        Node40.Text = StringLookup.ln(-1050541124)
        nLevel21.Cells.Add(Node40)

        nLevel22 = New Node(StringLookup.ln(-1050541172))
        nLevel22.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel22)

        Node41 = New Cell()
        Node42 = New Cell()
        Node41.Images.Image = imgl_main.Images(1)
        Node42.Images.Image = imgl_main.Images(2)
        Node41.Text = StringLookup.ln(-1050541159)
        nLevel22.Cells.Add(Node41)
        Node42.Text = StringLookup.ln(-1050541205)
        nLevel22.Cells.Add(Node42)

        ' Nothing in this method catches exceptions. If a lookup call in this block throws, the
        ' method stops with nLevel23 already attached but missing the cells not yet added, and
        ' every later row is missing too.
        nLevel23 = New Node(StringLookup.ln(-1050541209))
        nLevel23.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel23)

        Node43 = New Cell()
        Node44 = New Cell()
        Node43.Images.Image = imgl_main.Images(1)
        Node44.Images.Image = imgl_main.Images(2)
        Node43.Text = StringLookup.ln(-1050541200)
        nLevel23.Cells.Add(Node43)
        Node44.Text = StringLookup.ln(-1050541246)
        nLevel23.Cells.Add(Node44)

        nLevel24 = New Node(StringLookup.ln(-1050541218))
        nLevel24.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel24)

        Node45 = New Cell()
        Node46 = New Cell()
        Node45.Images.Image = imgl_main.Images(1)
        Node46.Images.Image = imgl_main.Images(2)
        Node45.Text = StringLookup.ln(-1050541269)
        nLevel24.Cells.Add(Node45)
        Node46.Text = StringLookup.ln(-1050541275)
        nLevel24.Cells.Add(Node46)

        nLevel25 = New Node(StringLookup.ln(-1050541263))
        nLevel25.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel25)

        Node47 = New Cell()
        Node48 = New Cell()
        Node47.Images.Image = imgl_main.Images(1)
        Node48.Images.Image = imgl_main.Images(2)
        Node47.Text = StringLookup.ln(-1050541310)
        nLevel25.Cells.Add(Node47)
        Node48.Text = StringLookup.ln(-1050541294)
        nLevel25.Cells.Add(Node48)

        nLevel26 = New Node(StringLookup.ln(-1050541844))
        nLevel26.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel26)

        Node49 = New Cell()
        Node50 = New Cell()
        Node49.Images.Image = imgl_main.Images(1)
        Node50.Images.Image = imgl_main.Images(2)
        Node49.Text = StringLookup.ln(-1050541831)
        nLevel26.Cells.Add(Node49)
        Node50.Text = StringLookup.ln(-1050541879)
        nLevel26.Cells.Add(Node50)

        ' nLevel27 is the 26th row, at index 25, exactly half of the 52. Its cells, Node51 and
        ' Node52, are likewise the middle pair of the 104.
        nLevel27 = New Node(StringLookup.ln(-1050541861))
        nLevel27.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel27)

        Node51 = New Cell()
        Node52 = New Cell()
        Node51.Images.Image = imgl_main.Images(1)
        Node52.Images.Image = imgl_main.Images(2)
        Node51.Text = StringLookup.ln(-1050541868)
        nLevel27.Cells.Add(Node51)
        Node52.Text = StringLookup.ln(-1050541913)
        nLevel27.Cells.Add(Node52)

        nLevel28 = New Node(StringLookup.ln(-1050541904))
        nLevel28.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel28)

        Node53 = New Cell()
        Node54 = New Cell()
        Node53.Images.Image = imgl_main.Images(1)
        Node54.Images.Image = imgl_main.Images(2)
        Node53.Text = StringLookup.ln(-1050541939)
        nLevel28.Cells.Add(Node53)
        Node54.Text = StringLookup.ln(-1050541923)
        nLevel28.Cells.Add(Node54)

        ' nLevel29 is the 28th row, at index 27, using Node55 and Node56, because 2 times 29 minus
        ' 3 is 55.
        nLevel29 = New Node(StringLookup.ln(-1050541969))
        nLevel29.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel29)

        Node55 = New Cell()
        Node56 = New Cell()
        Node55.Images.Image = imgl_main.Images(1)
        Node56.Images.Image = imgl_main.Images(2)
        Node55.Text = StringLookup.ln(-1050541960)
        nLevel29.Cells.Add(Node55)
        Node56.Text = StringLookup.ln(-1050542008)
        nLevel29.Cells.Add(Node56)

        nLevel30 = New Node(StringLookup.ln(-1050541990))
        nLevel30.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel30)

        Node57 = New Cell()
        Node58 = New Cell()
        Node57.Images.Image = imgl_main.Images(1)
        Node58.Images.Image = imgl_main.Images(2)
        Node57.Text = StringLookup.ln(-1050541993)
        nLevel30.Cells.Add(Node57)
        Node58.Text = StringLookup.ln(-1050542043)
        nLevel30.Cells.Add(Node58)

        ' nLevel31 is declared here with its own Dim instead of in the list at the top. It is
        ' otherwise built like every other row.
        Dim nLevel31 As Node = New Node(StringLookup.ln(-1050542027))
        ' nLevel31 is the 30th row, at index 29, and its cells are Node59 and Node60. Because its
        ' Dim is the line above, it cannot be referenced anywhere higher in the method.
        nLevel31.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel31)

        Node59 = New Cell()
        Node60 = New Cell()
        Node59.Images.Image = imgl_main.Images(1)
        Node60.Images.Image = imgl_main.Images(2)
        Node59.Text = StringLookup.ln(-1050542074)
        nLevel31.Cells.Add(Node59)
        Node60.Text = StringLookup.ln(-1050542063)
        nLevel31.Cells.Add(Node60)

        nLevel32 = New Node(StringLookup.ln(-1050541598))
        nLevel32.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel32)

        Node61 = New Cell()
        Node62 = New Cell()
        Node61.Images.Image = imgl_main.Images(1)
        Node62.Images.Image = imgl_main.Images(2)
        Node61.Text = StringLookup.ln(-1050541569)
        nLevel32.Cells.Add(Node61)
        Node62.Text = StringLookup.ln(-1050541623)
        nLevel32.Cells.Add(Node62)

        nLevel33 = New Node(StringLookup.ln(-1050541627))
        nLevel33.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel33)

        Node63 = New Cell()
        Node64 = New Cell()
        Node63.Images.Image = imgl_main.Images(1)
        Node64.Images.Image = imgl_main.Images(2)
        Node63.Text = StringLookup.ln(-1050541610)
        nLevel33.Cells.Add(Node63)
        Node64.Text = StringLookup.ln(-1050541658)
        nLevel33.Cells.Add(Node64)

        nLevel34 = New Node(StringLookup.ln(-1050541648))
        nLevel34.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel34)

        Node65 = New Cell()
        Node66 = New Cell()
        Node65.Images.Image = imgl_main.Images(1)
        Node66.Images.Image = imgl_main.Images(2)
        Node65.Text = StringLookup.ln(-1050541683)
        nLevel34.Cells.Add(Node65)
        Node66.Text = StringLookup.ln(-1050541668)
        nLevel34.Cells.Add(Node66)

        ' nLevel35 is the 34th row, at index 33, using Node67 and Node68. After this block there
        ' are 34 rows and 68 added cells under the root.
        nLevel35 = New Node(StringLookup.ln(-1050541719))
        nLevel35.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel35)

        Node67 = New Cell()
        Node68 = New Cell()
        Node67.Images.Image = imgl_main.Images(1)
        Node68.Images.Image = imgl_main.Images(2)
        Node67.Text = StringLookup.ln(-1050541702)
        nLevel35.Cells.Add(Node67)
        Node68.Text = StringLookup.ln(-1050541750)
        nLevel35.Cells.Add(Node68)

        nLevel36 = New Node(StringLookup.ln(-1050541756))
        nLevel36.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel36)

        Node69 = New Cell()
        Node70 = New Cell()
        Node69.Images.Image = imgl_main.Images(1)
        Node70.Images.Image = imgl_main.Images(2)
        Node69.Text = StringLookup.ln(-1050541743)
        nLevel36.Cells.Add(Node69)
        Node70.Text = StringLookup.ln(-1050541786)
        nLevel36.Cells.Add(Node70)

        nLevel37 = New Node(StringLookup.ln(-1050541775))
        nLevel37.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel37)

        Node71 = New Cell()
        Node72 = New Cell()
        Node71.Images.Image = imgl_main.Images(1)
        Node72.Images.Image = imgl_main.Images(2)
        Node71.Text = StringLookup.ln(-1050541822)
        nLevel37.Cells.Add(Node71)
        Node72.Text = StringLookup.ln(-1050541793)
        nLevel37.Cells.Add(Node72)

        ' nLevel38 is the 37th row, at index 36, with Node73 and Node74, because 2 times 38 minus
        ' 3 is 73.
        nLevel38 = New Node(StringLookup.ln(-1050540310))
        nLevel38.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel38)

        Node73 = New Cell()
        Node74 = New Cell()
        Node73.Images.Image = imgl_main.Images(1)
        Node74.Images.Image = imgl_main.Images(2)
        Node73.Text = StringLookup.ln(-1050540313)
        nLevel38.Cells.Add(Node73)
        Node74.Text = StringLookup.ln(-1050540304)
        nLevel38.Cells.Add(Node74)

        nLevel39 = New Node(StringLookup.ln(-1050540337))
        nLevel39.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel39)

        Node75 = New Cell()
        Node76 = New Cell()
        Node75.Images.Image = imgl_main.Images(1)
        Node76.Images.Image = imgl_main.Images(2)
        Node75.Text = StringLookup.ln(-1050540328)
        nLevel39.Cells.Add(Node75)
        Node76.Text = StringLookup.ln(-1050540331)
        nLevel39.Cells.Add(Node76)

        nLevel40 = New Node(StringLookup.ln(-1050540384))
        nLevel40.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel40)

        Node77 = New Cell()
        Node78 = New Cell()
        Node77.Images.Image = imgl_main.Images(1)
        Node78.Images.Image = imgl_main.Images(2)
        Node77.Text = StringLookup.ln(-1050540355)
        nLevel40.Cells.Add(Node77)
        Node78.Text = StringLookup.ln(-1050540413)
        nLevel40.Cells.Add(Node78)

        ' nLevel41 is the 40th row, at index 39, using Node79 and Node80. Every row icon and cell
        ' image still comes from indexes 1 to 3, so the image list needs nothing new for rows this
        ' far down.
        nLevel41 = New Node(StringLookup.ln(-1050540397))
        nLevel41.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel41)

        Node79 = New Cell()
        Node80 = New Cell()
        Node79.Images.Image = imgl_main.Images(1)
        Node80.Images.Image = imgl_main.Images(2)
        Node79.Text = StringLookup.ln(-1050540436)
        nLevel41.Cells.Add(Node79)
        Node80.Text = StringLookup.ln(-1050540423)
        nLevel41.Cells.Add(Node80)

        nLevel42 = New Node(StringLookup.ln(-1050540428))
        nLevel42.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel42)

        Node81 = New Cell()
        Node82 = New Cell()
        Node81.Images.Image = imgl_main.Images(1)
        Node82.Images.Image = imgl_main.Images(2)
        Node81.Text = StringLookup.ln(-1050540479)
        nLevel42.Cells.Add(Node81)
        Node82.Text = StringLookup.ln(-1050540461)
        nLevel42.Cells.Add(Node82)

        ' nLevel43 is the 42nd row, at index 41, with Node83 and Node84. When this block ends, 1 +
        ' 3 times 42 = 127 lookup calls have run.
        nLevel43 = New Node(StringLookup.ln(-1050540497))
        nLevel43.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel43)

        Node83 = New Cell()
        Node84 = New Cell()
        Node83.Images.Image = imgl_main.Images(1)
        Node84.Images.Image = imgl_main.Images(2)
        Node83.Text = StringLookup.ln(-1050540488)
        nLevel43.Cells.Add(Node83)
        Node84.Text = StringLookup.ln(-1050540535)
        nLevel43.Cells.Add(Node84)

        nLevel44 = New Node(StringLookup.ln(-1050540520))
        nLevel44.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel44)

        Node85 = New Cell()
        Node86 = New Cell()
        Node85.Images.Image = imgl_main.Images(1)
        Node86.Images.Image = imgl_main.Images(2)
        Node85.Text = StringLookup.ln(-1050540523)
        nLevel44.Cells.Add(Node85)
        Node86.Text = StringLookup.ln(-1050540059)
        nLevel44.Cells.Add(Node86)

        nLevel45 = New Node(StringLookup.ln(-1050540041))
        nLevel45.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel45)

        Node87 = New Cell()
        Node88 = New Cell()
        Node87.Images.Image = imgl_main.Images(1)
        Node88.Images.Image = imgl_main.Images(2)
        Node87.Text = StringLookup.ln(-1050540096)
        nLevel45.Cells.Add(Node87)
        Node88.Text = StringLookup.ln(-1050540078)
        nLevel45.Cells.Add(Node88)

        ' nLevel46 is the 45th row, at index 44, using Node89 and Node90, because 2 times 46 minus
        ' 3 is 89.
        nLevel46 = New Node(StringLookup.ln(-1050540114))
        nLevel46.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel46)

        Node89 = New Cell()
        Node90 = New Cell()
        Node89.Images.Image = imgl_main.Images(1)
        Node90.Images.Image = imgl_main.Images(2)
        Node89.Text = StringLookup.ln(-1050540101)
        nLevel46.Cells.Add(Node89)
        Node90.Text = StringLookup.ln(-1050540151)
        nLevel46.Cells.Add(Node90)

        nLevel47 = New Node(StringLookup.ln(-1050540135))
        nLevel47.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel47)

        Node91 = New Cell()
        Node92 = New Cell()
        Node91.Images.Image = imgl_main.Images(1)
        Node92.Images.Image = imgl_main.Images(2)
        Node91.Text = StringLookup.ln(-1050540182)
        nLevel47.Cells.Add(Node91)
        Node92.Text = StringLookup.ln(-1050540188)
        nLevel47.Cells.Add(Node92)

        ' nLevel48 is the 47th row, at index 46, with Node93 and Node94.
        nLevel48 = New Node(StringLookup.ln(-1050540176))
        nLevel48.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel48)

        Node93 = New Cell()
        Node94 = New Cell()
        Node93.Images.Image = imgl_main.Images(1)
        Node94.Images.Image = imgl_main.Images(2)
        Node93.Text = StringLookup.ln(-1050540328)
        nLevel48.Cells.Add(Node93)
        Node94.Text = StringLookup.ln(-1050540331)
        nLevel48.Cells.Add(Node94)

        nLevel49 = New Node(StringLookup.ln(-1050540211))
        nLevel49.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel49)

        Node95 = New Cell()
        Node96 = New Cell()
        Node95.Images.Image = imgl_main.Images(1)
        Node96.Images.Image = imgl_main.Images(2)
        Node95.Text = StringLookup.ln(-1050540194)
        nLevel49.Cells.Add(Node95)
        Node96.Text = StringLookup.ln(-1050540248)
        nLevel49.Cells.Add(Node96)

        ' nLevel50 is the 49th row, at index 48, using Node97 and Node98. Three rows follow it.
        nLevel50 = New Node(StringLookup.ln(-1050540252))
        nLevel50.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel50)

        Node97 = New Cell()
        Node98 = New Cell()
        Node97.Images.Image = imgl_main.Images(1)
        Node98.Images.Image = imgl_main.Images(2)
        Node97.Text = StringLookup.ln(-1050540239)
        nLevel50.Cells.Add(Node97)
        Node98.Text = StringLookup.ln(-1050540287)
        nLevel50.Cells.Add(Node98)

        nLevel51 = New Node(StringLookup.ln(-1050540269))
        nLevel51.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel51)

        Node99 = New Cell()
        Node100 = New Cell()
        Node99.Images.Image = imgl_main.Images(1)
        Node100.Images.Image = imgl_main.Images(2)
        Node99.Text = StringLookup.ln(-1050540820)
        nLevel51.Cells.Add(Node99)
        Node100.Text = StringLookup.ln(-1050540813)
        nLevel51.Cells.Add(Node100)

        ' nLevel52 is the 51st row, at index 50, with Node101 and Node102, because 2 times 52
        ' minus 3 is 101.
        nLevel52 = New Node(StringLookup.ln(-1050540860))
        nLevel52.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel52)

        Node101 = New Cell()
        Node102 = New Cell()
        Node101.Images.Image = imgl_main.Images(1)
        Node102.Images.Image = imgl_main.Images(2)
        Node101.Text = StringLookup.ln(-1050540847)
        nLevel52.Cells.Add(Node101)
        Node102.Text = StringLookup.ln(-1050540895)
        nLevel52.Cells.Add(Node102)

        ' Last row, the 52nd child of nLevel1. A new group added after this block appears at the
        ' bottom of the list. It needs a new row variable and two new cell variables, either
        ' declared in the lists at the top or with Dim at the point of creation, but not both.
        nLevel53 = New Node(StringLookup.ln(-1050540920))
        ' Add always appends, and nothing here sorts the children. A row meant to sit elsewhere in
        ' the list has to be written as a block at that point in the method.
        nLevel53.Image = imgl_main.Images(3)
        nLevel1.Nodes.Add(nLevel53)

        ' Node103 and Node104 are the last cells declared. A further row needs Node105 and
        ' Node106, following the Node(2k-3) and Node(2k-2) pattern for nLevel54.
        Node103 = New Cell()
        ' Node104 is the last of the 104 cells, because 2 times 53 minus 2 is 104.
        Node104 = New Cell()
        Node103.Images.Image = imgl_main.Images(1)
        Node104.Images.Image = imgl_main.Images(2)
        Node103.Text = StringLookup.ln(-1050540923)
        nLevel53.Cells.Add(Node103)
        Node104.Text = StringLookup.ln(-1050540905)
        ' With this Add the method ends. There have been 157 StringLookup.ln calls in all (1 for
        ' the root and 3 for each of 52 rows), 53 nodes and 104 added cells. The local variables
        ' go out of scope, and character_tree keeps the objects it was given.
        nLevel53.Cells.Add(Node104)

    End Sub

End Class
