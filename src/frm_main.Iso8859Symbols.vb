' Fills the character_tree control on frm_main with one top-level category whose children are a
' fixed set of rows. All text comes from StringLookup.ln and all images come from img_expressions.
' The single method runs straight through with no loops or branches. It creates the category node,
' attaches it to the tree, then creates and attaches each row in turn, so the order of the blocks
' is the order in which rows are added. Every row has the same shape: a node image plus two text
' cells, each with its own image. Nothing is returned or stored outside the tree control.
Imports Skybound.Gecko
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports MySql.Data.MySqlClient

Partial Public Class frm_main
    Inherits Office2007Form

#Region "ISO-8859-1 Symbols"

    ''' <summary>
    ''' Builds one top-level category in character_tree and fills it with one child entry per symbol.
    ''' Nothing checks for an existing category, so each call appends another full copy to the
    ''' panel. img_expressions must hold at least four images (indices 0 to 3). Otherwise the first
    ''' out-of-range index throws, and anything already added stays in the panel.
    ''' </summary>
    Public Sub add_iso8859_symbols()

        ' create a new category
        Dim iso_cat As New Node(StringLookup.ln(-1050533412))
        ' Image 0 is used only for the category node. Rows use image 3 and their two cells use
        ' images 1 and 2, so each of the four indices has a fixed role throughout the method.
        iso_cat.Image = img_expressions.Images(0)
        ' The category is attached to character_tree before any children exist. Each later Nodes.Add
        ' therefore lands in a tree that is already attached, and a failure part way through
        ' leaves a partly filled category behind.
        character_tree.Nodes.Add(iso_cat)

        ' Each row below repeats one pattern: a node whose own text comes from StringLookup.ln,
        ' given image 3, added to iso_cat, and then two cells appended. The row is added to
        ' iso_cat before its cells are filled, so a failure while building a cell leaves an
        ' attached row with fewer cells than the others.
        Dim sword1 As New Node(StringLookup.ln(-1050533498))
        sword1.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(sword1)
        ' Both cells are created first, then filled and appended one at a time. The first appended
        ' cell always carries image 1 and the second image 2, and every row keeps that column
        ' order.
        Dim swc1 As New Cell
        Dim swc2 As New Cell
        swc1.Images.Image = img_expressions.Images(1)
        ' Each row makes three StringLookup.ln calls: one for the node and one for each cell. With
        ' 34 rows plus the category, one run makes 1 + 34 × 3 = 103 calls and adds 34 nodes and 68
        ' cells.
        swc1.Text = StringLookup.ln(-1050533476)
        sword1.Cells.Add(swc1)
        swc2.Images.Image = img_expressions.Images(2)
        swc2.Text = StringLookup.ln(-1050533524)
        sword1.Cells.Add(swc2)



        ' The node is nsb1 while its cells are nbs1 and nbs2. Only the Cells.Add target on each
        ' line ties a cell to its row, so keep that target correct when renaming or copying a
        ' block.
        Dim nsb1 As New Node(StringLookup.ln(-1050533568))
        nsb1.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(nsb1)
        Dim nbs1 As New Cell
        Dim nbs2 As New Cell
        nbs1.Images.Image = img_expressions.Images(1)
        nbs1.Text = StringLookup.ln(-1050533538)
        nsb1.Cells.Add(nbs1)
        nbs2.Images.Image = img_expressions.Images(2)
        nbs2.Text = StringLookup.ln(-1050533586)
        nsb1.Cells.Add(nbs2)

        ' From here on the blocks differ only in variable names and StringLookup.ln arguments. The
        ' images, the parent node and the order of the Add calls match the first row.
        Dim iexclamation As New Node(StringLookup.ln(-1050533629))
        iexclamation.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(iexclamation)
        Dim iexcl As New Cell
        Dim iexcl2 As New Cell
        iexcl.Images.Image = img_expressions.Images(1)
        iexcl.Text = StringLookup.ln(-1050533607)
        iexclamation.Cells.Add(iexcl)
        iexcl2.Images.Image = img_expressions.Images(2)
        iexcl2.Text = StringLookup.ln(-1050532114)
        iexclamation.Cells.Add(iexcl2)


        ' Each block declares its own locals in the same Sub scope. A copied block therefore needs
        ' fresh names, because reusing a Dim name in one scope is a compile error, not a silent
        ' overwrite.
        Dim cents As New Node(StringLookup.ln(-1050532150))
        cents.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(cents)
        Dim cent As New Cell
        Dim cent2 As New Cell
        cent.Images.Image = img_expressions.Images(1)
        cent.Text = StringLookup.ln(-1050532160)
        cents.Cells.Add(cent)
        cent2.Images.Image = img_expressions.Images(2)
        cent2.Text = StringLookup.ln(-1050532143)
        cents.Cells.Add(cent2)

        ' A row's position depends only on where its block sits in the Sub. pounds is the fifth
        ' child of iso_cat because four iso_cat.Nodes.Add calls run before it.
        Dim pounds As New Node(StringLookup.ln(-1050532186))
        pounds.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(pounds)
        Dim pound As New Cell
        Dim pound2 As New Cell
        pound.Images.Image = img_expressions.Images(1)
        pound.Text = StringLookup.ln(-1050532164)
        pounds.Cells.Add(pound)
        pound2.Images.Image = img_expressions.Images(2)
        pound2.Text = StringLookup.ln(-1050532209)
        pounds.Cells.Add(pound2)

        ' The cells currency and currency2 do not share the node's name curren. As in every block,
        ' only the curren.Cells.Add calls bind them to this row.
        Dim curren As New Node(StringLookup.ln(-1050532200))
        curren.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(curren)
        Dim currency As New Cell
        Dim currency2 As New Cell
        currency.Images.Image = img_expressions.Images(1)
        currency.Text = StringLookup.ln(-1050532202)
        curren.Cells.Add(currency)
        currency2.Images.Image = img_expressions.Images(2)
        currency2.Text = StringLookup.ln(-1050532255)
        curren.Cells.Add(currency2)

        ' yens is the seventh child of iso_cat. Twenty-seven more blocks follow it before the Sub
        ' ends.
        Dim yens As New Node(StringLookup.ln(-1050532233))
        yens.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(yens)
        Dim yen As New Cell
        Dim yen2 As New Cell
        yen.Images.Image = img_expressions.Images(1)
        yen.Text = StringLookup.ln(-1050532275)
        yens.Cells.Add(yen)
        yen2.Images.Image = img_expressions.Images(2)
        yen2.Text = StringLookup.ln(-1050532257)
        yens.Cells.Add(yen2)

        ' The cell names bp1 and bp2 follow no shared scheme with the node name. Only the
        ' bpipes.Cells.Add calls decide which row they appear in.
        Dim bpipes As New Node(StringLookup.ln(-1050532306))
        bpipes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(bpipes)
        Dim bp1 As New Cell
        Dim bp2 As New Cell
        bp1.Images.Image = img_expressions.Images(1)
        bp1.Text = StringLookup.ln(-1050532316)
        bpipes.Cells.Add(bp1)
        bp2.Images.Image = img_expressions.Images(2)
        bp2.Text = StringLookup.ln(-1050532299)
        bpipes.Cells.Add(bp2)

        ' The Cell local section sits next to the Node local sections. Mixing them up in an Add
        ' call is caught at compile time, because Nodes.Add expects a Node and Cells.Add expects a
        ' Cell.
        Dim sections As New Node(StringLookup.ln(-1050532326))
        sections.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(sections)
        Dim section As New Cell
        Dim section2 As New Cell
        section.Images.Image = img_expressions.Images(1)
        section.Text = StringLookup.ln(-1050532336)
        sections.Cells.Add(section)
        section2.Images.Image = img_expressions.Images(2)
        section2.Text = StringLookup.ln(-1050531869)
        sections.Cells.Add(section2)


        ' The tenth row. What any row shows depends only on the integers passed to
        ' StringLookup.ln, so changing a row's text means changing those arguments, not the
        ' variable names.
        Dim cidiys As New Node(StringLookup.ln(-1050531898))
        cidiys.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(cidiys)
        Dim cidiy1 As New Cell
        Dim cidiy2 As New Cell
        cidiy1.Images.Image = img_expressions.Images(1)
        cidiy1.Text = StringLookup.ln(-1050531876)
        cidiys.Cells.Add(cidiy1)
        cidiy2.Images.Image = img_expressions.Images(2)
        cidiy2.Text = StringLookup.ln(-1050531923)
        cidiys.Cells.Add(cidiy2)

        ' Rows from here to the end of the Sub use the same three image indices. Replacing an
        ' image in img_expressions at index 1, 2 or 3 changes every row at once, not just one.
        Dim aacutes As New Node(StringLookup.ln(-1050531914))
        aacutes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(aacutes)
        Dim aacute As New Cell
        Dim aacute2 As New Cell
        aacute.Images.Image = img_expressions.Images(1)
        aacute.Text = StringLookup.ln(-1050531956)
        aacutes.Cells.Add(aacute)
        aacute2.Images.Image = img_expressions.Images(2)
        aacute2.Text = StringLookup.ln(-1050531939)
        aacutes.Cells.Add(aacute2)

        Dim aacirs As New Node(StringLookup.ln(-1050531994))
        aacirs.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(aacirs)
        Dim aac1 As New Cell
        Dim aac2 As New Cell
        aac1.Images.Image = img_expressions.Images(1)
        aac1.Text = StringLookup.ln(-1050531972)
        aacirs.Cells.Add(aac1)
        aac2.Images.Image = img_expressions.Images(2)
        aac2.Text = StringLookup.ln(-1050532019)
        aacirs.Cells.Add(aac2)

        ' Every block calls img_expressions.Images again rather than holding an image in a local.
        ' A change to the image list made between blocks would therefore show up in later rows
        ' only.
        Dim atildes As New Node(StringLookup.ln(-1050532010))
        atildes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(atildes)
        Dim atildee As New Cell
        Dim atildee2 As New Cell
        atildee.Images.Image = img_expressions.Images(1)
        atildee.Text = StringLookup.ln(-1050532052)
        atildes.Cells.Add(atildee)
        atildee2.Images.Image = img_expressions.Images(2)
        atildee2.Text = StringLookup.ln(-1050532036)
        atildes.Cells.Add(atildee2)

        ' Here the node variable is auml itself rather than a plural form, and its cells are auml1
        ' and auml2. The naming has no effect on behaviour.
        Dim auml As New Node(StringLookup.ln(-1050532078))
        auml.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(auml)
        Dim auml1 As New Cell
        Dim auml2 As New Cell
        auml1.Images.Image = img_expressions.Images(1)
        auml1.Text = StringLookup.ln(-1050532632)
        auml.Cells.Add(auml1)
        auml2.Images.Image = img_expressions.Images(2)
        auml2.Text = StringLookup.ln(-1050532615)
        auml.Cells.Add(auml2)

        Dim aring As New Node(StringLookup.ln(-1050532648))
        aring.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(aring)
        Dim aring1 As New Cell
        Dim aring2 As New Cell
        aring1.Images.Image = img_expressions.Images(1)
        aring1.Text = StringLookup.ln(-1050532650)
        aring.Cells.Add(aring1)
        aring2.Images.Image = img_expressions.Images(2)
        aring2.Text = StringLookup.ln(-1050532703)
        aring.Cells.Add(aring2)

        ' Like every other block, this one neither checks nor catches what StringLookup.ln
        ' returns. Whatever value comes back is used directly as the cell or node text.
        Dim aelig As New Node(StringLookup.ln(-1050532731))
        aelig.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(aelig)
        Dim aelig1 As New Cell
        Dim aelig2 As New Cell
        aelig1.Images.Image = img_expressions.Images(1)
        aelig1.Text = StringLookup.ln(-1050532717)
        aelig.Cells.Add(aelig1)
        aelig2.Images.Image = img_expressions.Images(2)
        aelig2.Text = StringLookup.ln(-1050532765)
        aelig.Cells.Add(aelig2)

        Dim ccedils As New Node(StringLookup.ln(-1050532739))
        ccedils.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ccedils)
        Dim ccedil1 As New Cell
        Dim ccedil2 As New Cell
        ccedil1.Images.Image = img_expressions.Images(1)
        ccedil1.Text = StringLookup.ln(-1050532789)
        ccedils.Cells.Add(ccedil1)
        ccedil2.Images.Image = img_expressions.Images(2)
        ccedil2.Text = StringLookup.ln(-1050532776)
        ccedils.Cells.Add(ccedil2)

        ' Each row is independent of the others: no block reads a variable declared in another.
        ' Removing one block only shifts the positions of the rows added after it.
        Dim egraves As New Node(StringLookup.ln(-1050532817))
        egraves.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(egraves)
        Dim egrave1 As New Cell
        Dim egrave2 As New Cell
        egrave1.Images.Image = img_expressions.Images(1)
        egrave1.Text = StringLookup.ln(-1050532827)
        egraves.Cells.Add(egrave1)
        egrave2.Images.Image = img_expressions.Images(2)
        egrave2.Text = StringLookup.ln(-1050532811)
        egraves.Cells.Add(egrave2)

        Dim eacutes As New Node(StringLookup.ln(-1050532836))
        eacutes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(eacutes)
        Dim eacute1 As New Cell
        Dim eacute2 As New Cell
        eacute1.Images.Image = img_expressions.Images(1)
        eacute1.Text = StringLookup.ln(-1050532374)
        eacutes.Cells.Add(eacute1)
        eacute2.Images.Image = img_expressions.Images(2)
        eacute2.Text = StringLookup.ln(-1050532380)
        eacutes.Cells.Add(eacute2)

        ' The node and cell Add calls follow the same order as in every earlier block: the node
        ' goes to iso_cat first, then its first cell, then its second cell.
        Dim ecirc As New Node(StringLookup.ln(-1050528161))
        ecirc.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ecirc)
        Dim ecirc1 As New Cell
        Dim ecirc2 As New Cell
        ecirc1.Images.Image = img_expressions.Images(1)
        ecirc1.Text = StringLookup.ln(-1050532363)
        ecirc.Cells.Add(ecirc1)
        ecirc2.Images.Image = img_expressions.Images(2)
        ecirc2.Text = StringLookup.ln(-1050532412)
        ecirc.Cells.Add(ecirc2)

        Dim euml As New Node(StringLookup.ln(-1050532445))
        euml.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(euml)
        Dim euml1 As New Cell
        Dim euml2 As New Cell
        euml1.Images.Image = img_expressions.Images(1)
        euml1.Text = StringLookup.ln(-1050532423)
        euml.Cells.Add(euml1)
        euml2.Images.Image = img_expressions.Images(2)
        euml2.Text = StringLookup.ln(-1050532472)
        euml.Cells.Add(euml2)

        ' The igrave cells are named igrave1 and igrave2, matching the node name. Names in this
        ' Sub are not uniform, so search by the Add target, not by prefix, when tracing a row.
        Dim igrave As New Node(StringLookup.ln(-1050532450))
        igrave.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(igrave)
        Dim igrave1 As New Cell
        Dim igrave2 As New Cell
        igrave1.Images.Image = img_expressions.Images(1)
        igrave1.Text = StringLookup.ln(-1050532460)
        igrave.Cells.Add(igrave1)
        igrave2.Images.Image = img_expressions.Images(2)
        igrave2.Text = StringLookup.ln(-1050532507)
        igrave.Cells.Add(igrave2)

        Dim icirc As New Node(StringLookup.ln(-1050532532))
        icirc.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(icirc)
        Dim icirc1 As New Cell
        Dim icirc2 As New Cell
        icirc1.Images.Image = img_expressions.Images(1)
        icirc1.Text = StringLookup.ln(-1050532518)
        icirc.Cells.Add(icirc1)
        icirc2.Images.Image = img_expressions.Images(2)
        icirc2.Text = StringLookup.ln(-1050532566)
        icirc.Cells.Add(icirc2)

        ' The node is iuml but its cells are uml1 and uml2. The cells still belong to iuml only
        ' because of the iuml.Cells.Add calls.
        Dim iuml As New Node(StringLookup.ln(-1050532572))
        iuml.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(iuml)
        Dim uml1 As New Cell
        Dim uml2 As New Cell
        uml1.Images.Image = img_expressions.Images(1)
        uml1.Text = StringLookup.ln(-1050532558)
        iuml.Cells.Add(uml1)
        uml2.Images.Image = img_expressions.Images(2)
        uml2.Text = StringLookup.ln(-1050532596)
        iuml.Cells.Add(uml2)

        ' Row 25 of 34. Its cells follow the same pattern of image 1 then image 2 as every other
        ' row.
        Dim ntildes As New Node(StringLookup.ln(-1050535191))
        ntildes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ntildes)
        Dim ntilde1 As New Cell
        Dim ntilde2 As New Cell
        ntilde1.Images.Image = img_expressions.Images(1)
        ntilde1.Text = StringLookup.ln(-1050535193)
        ntildes.Cells.Add(ntilde1)
        ntilde2.Images.Image = img_expressions.Images(2)
        ntilde2.Text = StringLookup.ln(-1050535178)
        ntildes.Cells.Add(ntilde2)

        ' Only this row appends Chr(173) to the node text, so its label is the StringLookup.ln
        ' value plus one extra character. Any code that compares node text against a
        ' StringLookup.ln result must allow for that character. Chr converts values above 127
        ' through the current ANSI code page, so the appended character can depend on system
        ' settings.
        Dim ograves As New Node(StringLookup.ln(-1050535226) & Chr(173))
        ograves.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ograves)
        Dim ograves1 As New Cell
        Dim ograves2 As New Cell
        ograves1.Images.Image = img_expressions.Images(1)
        ograves1.Text = StringLookup.ln(-1050535201)
        ograves.Cells.Add(ograves1)
        ograves2.Images.Image = img_expressions.Images(2)
        ograves2.Text = StringLookup.ln(-1050535255)
        ograves.Cells.Add(ograves2)

        Dim oacutes As New Node(StringLookup.ln(-1050535235))
        oacutes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(oacutes)
        Dim oacute1 As New Cell
        Dim oacute2 As New Cell
        oacute1.Images.Image = img_expressions.Images(1)
        oacute1.Text = StringLookup.ln(-1050535285)
        oacutes.Cells.Add(oacute1)
        oacute2.Images.Image = img_expressions.Images(2)
        oacute2.Text = StringLookup.ln(-1050535269)
        oacutes.Cells.Add(oacute2)

        ' The node text and both cell texts come from three separate StringLookup.ln calls.
        ' Nothing in the code links a row's node text to its cell texts apart from the block they
        ' share.
        Dim ocirc As New Node(StringLookup.ln(-1050535315))
        ocirc.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ocirc)
        Dim ocirc1 As New Cell
        Dim ocirc2 As New Cell
        ocirc1.Images.Image = img_expressions.Images(1)
        ocirc1.Text = StringLookup.ln(-1050535301)
        ocirc.Cells.Add(ocirc1)
        ocirc2.Images.Image = img_expressions.Images(2)
        ocirc2.Text = StringLookup.ln(-1050535349)
        ocirc.Cells.Add(ocirc2)

        Dim otilde As New Node(StringLookup.ln(-1050535341))
        otilde.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(otilde)
        Dim otilde1 As New Cell
        Dim otilde2 As New Cell
        otilde1.Images.Image = img_expressions.Images(1)
        otilde1.Text = StringLookup.ln(-1050535383)
        otilde.Cells.Add(otilde1)
        otilde2.Images.Image = img_expressions.Images(2)
        otilde2.Text = StringLookup.ln(-1050535365)
        otilde.Cells.Add(otilde2)

        Dim ouml As New Node(StringLookup.ln(-1050535423))
        ouml.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ouml)
        Dim ouml1 As New Cell
        Dim ouml2 As New Cell
        ouml1.Images.Image = img_expressions.Images(1)
        ouml1.Text = StringLookup.ln(-1050535393)
        ouml.Cells.Add(ouml1)
        ouml2.Images.Image = img_expressions.Images(2)
        ouml2.Text = StringLookup.ln(-1050534930)
        ouml.Cells.Add(ouml2)

        ' The times block sits between the ouml and oslash blocks in the add order. Moving any
        ' block changes only the position of its row, since no row refers to another.
        Dim times As New Node(StringLookup.ln(-1050534927))
        times.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(times)
        Dim times1 As New Cell
        Dim times2 As New Cell
        times1.Images.Image = img_expressions.Images(1)
        times1.Text = StringLookup.ln(-1050534961)
        times.Cells.Add(times1)
        times2.Images.Image = img_expressions.Images(2)
        times2.Text = StringLookup.ln(-1050534946)
        times.Cells.Add(times2)

        Dim oslash As New Node(StringLookup.ln(-1050535008))
        oslash.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(oslash)
        Dim oslash1 As New Cell
        Dim oslash2 As New Cell
        oslash1.Images.Image = img_expressions.Images(1)
        oslash1.Text = StringLookup.ln(-1050534978)
        oslash.Cells.Add(oslash1)
        oslash2.Images.Image = img_expressions.Images(2)
        oslash2.Text = StringLookup.ln(-1050535031)
        oslash.Cells.Add(oslash2)

        ' This is the second-to-last row. Its cells, ugrave1 and ugrave2, are appended in the same
        ' image 1 then image 2 order as every other row.
        Dim ugraves As New Node(StringLookup.ln(-1050535021))
        ugraves.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(ugraves)
        Dim ugrave1 As New Cell
        Dim ugrave2 As New Cell
        ugrave1.Images.Image = img_expressions.Images(1)
        ugrave1.Text = StringLookup.ln(-1050535063)
        ugraves.Cells.Add(ugrave1)
        ugrave2.Images.Image = img_expressions.Images(2)
        ugrave2.Text = StringLookup.ln(-1050535048)
        ugraves.Cells.Add(ugrave2)

        Dim uacutes As New Node(StringLookup.ln(-1050535102))
        uacutes.Image = img_expressions.Images(3)
        iso_cat.Nodes.Add(uacutes)
        Dim uacute1 As New Cell
        Dim uacute2 As New Cell
        uacute1.Images.Image = img_expressions.Images(1)
        uacute1.Text = StringLookup.ln(-1050535080)
        uacutes.Cells.Add(uacute1)
        uacute2.Images.Image = img_expressions.Images(2)
        uacute2.Text = StringLookup.ln(-1050535126)
        ' The final cell of the final row, uacutes. After this call the Sub returns without
        ' expanding, selecting or refreshing anything, so the category's display state is left to
        ' the tree control.
        uacutes.Cells.Add(uacute2)


    End Sub


#End Region




End Class
