' Two groups of form code share this partial class: the add_http_messages_ routines fill the
' adv_http_messages tree, and the find routines run a text search over the editors in the tab
' strip. Each add routine appends one top-level node and gives it child nodes. Every label and
' cell text comes from StringLookup.ln, and each parent, child and cell gets a fixed SmallImages
' entry. Only add_http_messages_1xx creates the tree's two columns, so the columns exist once it
' has run, and each further call adds two more. FindNextAcrossTabs searches the selected tab with
' options read from the two check boxes. When a search runs past the end, it selects another tab
' and clicks the find button again, using _findTabHops to limit that nesting to one pass over the
' tabs.
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

#Region " Specifications "
    ''' <summary>
    ''' Starts the tree. It adds the two column headers and then one group node with two children. A
    ''' node's own text fills the first column, so the single cell added to each child lines up
    ''' under the second column.
    ''' </summary>
    Sub add_http_messages_1xx()
        ' This is a local alias only; every node built in these routines ends up in the form's
        ' adv_http_messages control.
        Dim tree As DevComponents.AdvTree.AdvTree = adv_http_messages

        ' The first column sizes itself to its content, while the second column below also
        ' stretches to fill whatever width remains.
        Dim columnHeader1 As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050516815))
        tree.Columns.Add(columnHeader1)
        columnHeader1.Width.AutoSize = True

        Dim columnHeader2 As New DevComponents.AdvTree.ColumnHeader(StringLookup.ln(-1050533090))
        tree.Columns.Add(columnHeader2)
        columnHeader2.StretchToFill = True
        columnHeader2.Width.AutoSize = True

        ' Nodes.Add appends, so groups appear in the tree in the order the add routines are
        ' called.
        Dim parent As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516861))
        ' These routines read images 2, 5 and 6 only: 6 on group nodes, 5 on child nodes and 2 on
        ' cells. SmallImages needs entries at those three positions.
        parent.Image = SmallImages.Images(6)
        tree.Nodes.Add(parent)

        ' Every child follows the same four steps: create the node with its label, set its image,
        ' attach it to the group, then add one cell holding its second-column text.
        Dim child1 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516873))
        child1.Image = SmallImages.Images(5)
        parent.Nodes.Add(child1)
        Dim cell1 As New DevComponents.AdvTree.Cell
        cell1.Images.Image = SmallImages.Images(2)
        cell1.Text = StringLookup.ln(-1050516904)
        child1.Cells.Add(cell1)

        Dim child2 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516570))
        child2.Image = SmallImages.Images(5)
        parent.Nodes.Add(child2)
        Dim cell2 As New DevComponents.AdvTree.Cell
        cell2.Images.Image = SmallImages.Images(2)
        cell2.Text = StringLookup.ln(-1050516602)
        child2.Cells.Add(cell2)
    End Sub

    ''' <summary>
    ''' Adds the next group. It creates no columns and uses the ones add_http_messages_1xx set up,
    ''' so its seven children show their cells in that same second column.
    ''' </summary>
    Sub add_http_messages_2xx()
        Dim tree As DevComponents.AdvTree.AdvTree = adv_http_messages

        Dim parent As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516616))
        parent.Image = SmallImages.Images(6)
        tree.Nodes.Add(parent)


        Dim child1 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516689))
        child1.Image = SmallImages.Images(5)
        parent.Nodes.Add(child1)
        Dim cell1 As New DevComponents.AdvTree.Cell
        cell1.Images.Image = SmallImages.Images(2)
        cell1.Text = StringLookup.ln(-1050516674)
        child1.Cells.Add(cell1)

        Dim child2 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516731))
        child2.Image = SmallImages.Images(5)
        parent.Nodes.Add(child2)
        Dim cell2 As New DevComponents.AdvTree.Cell
        cell2.Images.Image = SmallImages.Images(2)
        cell2.Text = StringLookup.ln(-1050517271)
        child2.Cells.Add(cell2)

        Dim child3 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517335))
        child3.Image = SmallImages.Images(5)
        parent.Nodes.Add(child3)
        Dim cell3 As New DevComponents.AdvTree.Cell
        cell3.Images.Image = SmallImages.Images(2)
        cell3.Text = StringLookup.ln(-1050517326)
        child3.Cells.Add(cell3)

        Dim child4 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517434))
        child4.Image = SmallImages.Images(5)
        parent.Nodes.Add(child4)
        Dim cell4 As New DevComponents.AdvTree.Cell
        cell4.Images.Image = SmallImages.Images(2)
        cell4.Text = StringLookup.ln(-1050517444)
        child4.Cells.Add(cell4)

        Dim child5 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517087))
        child5.Image = SmallImages.Images(5)
        parent.Nodes.Add(child5)
        Dim cell5 As New DevComponents.AdvTree.Cell
        cell5.Images.Image = SmallImages.Images(2)
        cell5.Text = StringLookup.ln(-1050517112)
        child5.Cells.Add(cell5)

        Dim child6 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517167))
        child6.Image = SmallImages.Images(5)
        parent.Nodes.Add(child6)
        Dim cell6 As New DevComponents.AdvTree.Cell
        cell6.Images.Image = SmallImages.Images(2)
        ' This cell uses the same lookup key as cell5, so children 5 and 6 show identical cell
        ' text, and changing that string changes both.
        cell6.Text = StringLookup.ln(-1050517112)
        child6.Cells.Add(cell6)

        Dim child7 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517185))
        child7.Image = SmallImages.Images(5)
        parent.Nodes.Add(child7)
        Dim cell7 As New DevComponents.AdvTree.Cell
        cell7.Images.Image = SmallImages.Images(2)
        cell7.Text = StringLookup.ln(-1050517221)
        child7.Cells.Add(cell7)

    End Sub

    ''' <summary>
    ''' Adds a group of eight children, built the same way as the others and likewise without
    ''' touching the columns.
    ''' </summary>
    Sub add_http_messages_3xx()
        Dim tree As DevComponents.AdvTree.AdvTree = adv_http_messages

        Dim parent As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515779))
        parent.Image = SmallImages.Images(6)
        tree.Nodes.Add(parent)


        Dim child1 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515871))
        child1.Image = SmallImages.Images(5)
        parent.Nodes.Add(child1)
        Dim cell1 As New DevComponents.AdvTree.Cell
        cell1.Images.Image = SmallImages.Images(2)
        cell1.Text = StringLookup.ln(-1050515902)
        child1.Cells.Add(cell1)

        Dim child2 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515485))
        child2.Image = SmallImages.Images(5)
        parent.Nodes.Add(child2)
        Dim cell2 As New DevComponents.AdvTree.Cell
        cell2.Images.Image = SmallImages.Images(2)
        cell2.Text = StringLookup.ln(-1050515507)
        child2.Cells.Add(cell2)

        Dim child3 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515536))
        child3.Image = SmallImages.Images(5)
        parent.Nodes.Add(child3)
        Dim cell3 As New DevComponents.AdvTree.Cell
        cell3.Images.Image = SmallImages.Images(2)
        cell3.Text = StringLookup.ln(-1050515578)
        child3.Cells.Add(cell3)

        Dim child4 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515647))
        child4.Image = SmallImages.Images(5)
        parent.Nodes.Add(child4)
        Dim cell4 As New DevComponents.AdvTree.Cell
        cell4.Images.Image = SmallImages.Images(2)
        cell4.Text = StringLookup.ln(-1050515669)
        child4.Cells.Add(cell4)

        Dim child5 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516246))
        child5.Image = SmallImages.Images(5)
        parent.Nodes.Add(child5)
        Dim cell5 As New DevComponents.AdvTree.Cell
        cell5.Images.Image = SmallImages.Images(2)
        cell5.Text = StringLookup.ln(-1050516237)
        child5.Cells.Add(cell5)

        Dim child6 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516338))
        child6.Image = SmallImages.Images(5)
        parent.Nodes.Add(child6)
        Dim cell6 As New DevComponents.AdvTree.Cell
        cell6.Images.Image = SmallImages.Images(2)
        cell6.Text = StringLookup.ln(-1050516336)
        child6.Cells.Add(cell6)

        Dim child7 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050515982))
        child7.Image = SmallImages.Images(5)
        parent.Nodes.Add(child7)
        Dim cell7 As New DevComponents.AdvTree.Cell
        cell7.Images.Image = SmallImages.Images(2)
        cell7.Text = StringLookup.ln(-1050516031)
        child7.Cells.Add(cell7)

        Dim child8 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516121))
        child8.Image = SmallImages.Images(5)
        parent.Nodes.Add(child8)
        Dim cell8 As New DevComponents.AdvTree.Cell
        cell8.Images.Image = SmallImages.Images(2)
        ' This cell uses the same lookup key as cell3, so children 3 and 8 share their cell text.
        cell8.Text = StringLookup.ln(-1050515578)
        child8.Cells.Add(cell8)
    End Sub

    ''' <summary>
    ''' Adds the largest group, eighteen children, each built with the same four steps.
    ''' </summary>
    Sub add_http_messages_4xx()
        Dim tree As DevComponents.AdvTree.AdvTree = adv_http_messages

        Dim parent As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516154))
        parent.Image = SmallImages.Images(6)
        tree.Nodes.Add(parent)

        Dim child1 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050516213))
        child1.Image = SmallImages.Images(5)
        parent.Nodes.Add(child1)
        Dim cell1 As New DevComponents.AdvTree.Cell
        cell1.Images.Image = SmallImages.Images(2)
        cell1.Text = StringLookup.ln(-1050516205)
        child1.Cells.Add(cell1)

        Dim child2 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518842))
        child2.Image = SmallImages.Images(5)
        parent.Nodes.Add(child2)
        Dim cell2 As New DevComponents.AdvTree.Cell
        cell2.Images.Image = SmallImages.Images(2)
        cell2.Text = StringLookup.ln(-1050518865)
        child2.Cells.Add(cell2)

        Dim child3 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518933))
        child3.Image = SmallImages.Images(5)
        parent.Nodes.Add(child3)
        Dim cell3 As New DevComponents.AdvTree.Cell
        cell3.Images.Image = SmallImages.Images(2)
        cell3.Text = StringLookup.ln(-1050518924)
        child3.Cells.Add(cell3)

        Dim child4 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518605))
        child4.Image = SmallImages.Images(5)
        parent.Nodes.Add(child4)
        Dim cell4 As New DevComponents.AdvTree.Cell
        cell4.Images.Image = SmallImages.Images(2)
        cell4.Text = StringLookup.ln(-1050518651)
        child4.Cells.Add(cell4)

        Dim child5 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518712))
        child5.Image = SmallImages.Images(5)
        parent.Nodes.Add(child5)
        Dim cell5 As New DevComponents.AdvTree.Cell
        cell5.Images.Image = SmallImages.Images(2)
        cell5.Text = StringLookup.ln(-1050518702)
        child5.Cells.Add(cell5)

        Dim child6 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518778))
        child6.Image = SmallImages.Images(5)
        parent.Nodes.Add(child6)
        Dim cell6 As New DevComponents.AdvTree.Cell
        cell6.Images.Image = SmallImages.Images(2)
        cell6.Text = StringLookup.ln(-1050519327)
        child6.Cells.Add(cell6)

        Dim child7 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050519379))
        child7.Image = SmallImages.Images(5)
        parent.Nodes.Add(child7)
        Dim cell7 As New DevComponents.AdvTree.Cell
        cell7.Images.Image = SmallImages.Images(2)
        cell7.Text = StringLookup.ln(-1050519416)
        child7.Cells.Add(cell7)

        Dim child8 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050519460))
        child8.Image = SmallImages.Images(5)
        parent.Nodes.Add(child8)
        Dim cell8 As New DevComponents.AdvTree.Cell
        cell8.Images.Image = SmallImages.Images(2)
        cell8.Text = StringLookup.ln(-1050519542)
        child8.Cells.Add(cell8)

        Dim child9 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050519073))
        child9.Image = SmallImages.Images(5)
        parent.Nodes.Add(child9)
        Dim cell9 As New DevComponents.AdvTree.Cell
        cell9.Images.Image = SmallImages.Images(2)
        cell9.Text = StringLookup.ln(-1050519109)
        child9.Cells.Add(cell9)

        Dim child10 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050519171))
        child10.Image = SmallImages.Images(5)
        parent.Nodes.Add(child10)
        Dim cell10 As New DevComponents.AdvTree.Cell
        cell10.Images.Image = SmallImages.Images(2)
        cell10.Text = StringLookup.ln(-1050519231)
        child10.Cells.Add(cell10)

        Dim child11 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050519289))
        child11.Image = SmallImages.Images(5)
        parent.Nodes.Add(child11)
        Dim cell11 As New DevComponents.AdvTree.Cell
        cell11.Images.Image = SmallImages.Images(2)
        cell11.Text = StringLookup.ln(-1050519276)
        child11.Cells.Add(cell11)

        Dim child12 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517797))
        child12.Image = SmallImages.Images(5)
        parent.Nodes.Add(child12)
        Dim cell12 As New DevComponents.AdvTree.Cell
        cell12.Images.Image = SmallImages.Images(2)
        cell12.Text = StringLookup.ln(-1050517849)
        child12.Cells.Add(cell12)

        Dim child13 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517945))
        child13.Image = SmallImages.Images(5)
        parent.Nodes.Add(child13)
        Dim cell13 As New DevComponents.AdvTree.Cell
        cell13.Images.Image = SmallImages.Images(2)
        cell13.Text = StringLookup.ln(-1050517977)
        child13.Cells.Add(cell13)

        Dim child14 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517513))
        child14.Image = SmallImages.Images(5)
        parent.Nodes.Add(child14)
        Dim cell14 As New DevComponents.AdvTree.Cell
        cell14.Images.Image = SmallImages.Images(2)
        cell14.Text = StringLookup.ln(-1050517592)
        child14.Cells.Add(cell14)

        Dim child15 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050517647))
        child15.Image = SmallImages.Images(5)
        parent.Nodes.Add(child15)
        Dim cell15 As New DevComponents.AdvTree.Cell
        cell15.Images.Image = SmallImages.Images(2)
        cell15.Text = StringLookup.ln(-1050517674)
        child15.Cells.Add(cell15)

        Dim child16 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518386))
        child16.Image = SmallImages.Images(5)
        parent.Nodes.Add(child16)
        Dim cell16 As New DevComponents.AdvTree.Cell
        cell16.Images.Image = SmallImages.Images(2)
        cell16.Text = StringLookup.ln(-1050518419)
        child16.Cells.Add(cell16)

        Dim child17 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518518))
        child17.Image = SmallImages.Images(5)
        parent.Nodes.Add(child17)
        Dim cell17 As New DevComponents.AdvTree.Cell
        cell17.Images.Image = SmallImages.Images(2)
        cell17.Text = StringLookup.ln(-1050518042)
        child17.Cells.Add(cell17)

        Dim child18 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050518236))
        child18.Image = SmallImages.Images(5)
        parent.Nodes.Add(child18)
        Dim cell18 As New DevComponents.AdvTree.Cell
        cell18.Images.Image = SmallImages.Images(2)
        cell18.Text = StringLookup.ln(-1050518265)
        child18.Cells.Add(cell18)

    End Sub

    ''' <summary>
    ''' Adds the last group, six children. Like the groups after 1xx, it depends on the columns
    ''' already existing.
    ''' </summary>
    Sub add_http_messages_5xx()
        Dim tree As DevComponents.AdvTree.AdvTree = adv_http_messages

        Dim parent As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520917))
        parent.Image = SmallImages.Images(6)
        tree.Nodes.Add(parent)


        Dim child1 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520932))
        child1.Image = SmallImages.Images(5)
        parent.Nodes.Add(child1)
        Dim cell1 As New DevComponents.AdvTree.Cell
        cell1.Images.Image = SmallImages.Images(2)
        ' This cell reuses the lookup key of child2's cell in add_http_messages_2xx, so both rows
        ' show the same text.
        cell1.Text = StringLookup.ln(-1050517271)
        child1.Cells.Add(cell1)

        Dim child2 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520974))
        child2.Image = SmallImages.Images(5)
        parent.Nodes.Add(child2)
        Dim cell2 As New DevComponents.AdvTree.Cell
        cell2.Images.Image = SmallImages.Images(2)
        cell2.Text = StringLookup.ln(-1050520994)
        child2.Cells.Add(cell2)

        Dim child3 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520599))
        child3.Image = SmallImages.Images(5)
        parent.Nodes.Add(child3)
        Dim cell3 As New DevComponents.AdvTree.Cell
        cell3.Images.Image = SmallImages.Images(2)
        cell3.Text = StringLookup.ln(-1050520591)
        child3.Cells.Add(cell3)

        Dim child4 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520685))
        child4.Image = SmallImages.Images(5)
        parent.Nodes.Add(child4)
        Dim cell4 As New DevComponents.AdvTree.Cell
        cell4.Images.Image = SmallImages.Images(2)
        cell4.Text = StringLookup.ln(-1050520717)
        child4.Cells.Add(cell4)

        Dim child5 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050520827))
        child5.Image = SmallImages.Images(5)
        parent.Nodes.Add(child5)
        Dim cell5 As New DevComponents.AdvTree.Cell
        cell5.Images.Image = SmallImages.Images(2)
        cell5.Text = StringLookup.ln(-1050521375)
        child5.Cells.Add(cell5)

        Dim child6 As DevComponents.AdvTree.Node = New DevComponents.AdvTree.Node(StringLookup.ln(-1050521404))
        child6.Image = SmallImages.Images(5)
        parent.Nodes.Add(child6)
        Dim cell6 As New DevComponents.AdvTree.Cell
        cell6.Images.Image = SmallImages.Images(2)
        cell6.Text = StringLookup.ln(-1050521409)
        child6.Cells.Add(cell6)
    End Sub
#End Region

#Region " Routines "


    ''' <summary>
    ''' Its (sender, e) signature lets it serve as an event handler. Making btn_find_and_replace the
    ''' AcceptButton means Enter anywhere on the form clicks it, and selecting all of the search
    ''' text lets the next keystrokes replace it.
    ''' </summary>
    Private Sub ApplyDefaultButtonAndSelectText(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.AcceptButton = btn_find_and_replace
        txt_find_words.SelectAll()
    End Sub

    ' Tabs the running Find next has moved on through.
    Private _findTabHops As Integer

    ''' <summary>
    ''' Searches every editor in the selected tab's container with one set of options. It may select
    ''' another tab and call itself again through the find button, and it reports a miss only at the
    ''' level where the search ends.
    ''' </summary>
    Private Sub FindNextAcrossTabs(ByVal sender As Object, ByVal e As System.EventArgs)

        ' With no tabs there is no SelectedTab to search, so it shows an error box and stops
        ' before reading any other control.
        If Me.TabStrip.Tabs.Count <= 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Trim makes a box holding only spaces count as empty. The text actually searched, set
        ' below, is the untrimmed box content.
        If Trim(txt_find_words.Text) = String.Empty Then
            txt_find_words.Focus()
            MessageBoxEx.Show(StringLookup.ln(-1050521476), StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The options and result set are built fresh on each call, so flags turned on below never
        ' carry over from an earlier search. Within one call, the same options object is reused
        ' for every editor.
        Dim fre As New FindReplaceOptions
        fre.FindText = txt_find_words.Text
        ' This starting instance is never tested, because each pass of the loop assigns a Find
        ' result before the checks read frrs.
        Dim frrs As New FindReplaceResultSet
        ' For Each converts each control in the container to SyntaxEditor, so the container must
        ' hold only SyntaxEditor controls; any other control raises an InvalidCastException.
        For Each c As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
            ' The four branches differ only in which flags they turn on before the same Find call.
            ' When both boxes are ticked, the first branch wins and sets both flags.
            If chk_matchcase.Checked And chk_wholeword.Checked Then
                fre.MatchCase = True
                fre.MatchWholeWord = True
                frrs = c.SelectedView.FindReplace.Find(fre)
            ElseIf chk_matchcase.Checked Then
                fre.MatchCase = True
                frrs = c.SelectedView.FindReplace.Find(fre)
            ElseIf chk_wholeword.Checked Then
                fre.MatchWholeWord = True
                frrs = c.SelectedView.FindReplace.Find(fre)
            Else
                ' With neither box ticked, the search uses whatever MatchCase and MatchWholeWord
                ' values a new FindReplaceOptions starts with.
                frrs = c.SelectedView.FindReplace.Find(fre)
            End If

            ' The search wraps to another tab only when it ran past the end of the document and
            ' the direction box shows the looked-up entry. Any other direction leaves the current
            ' tab selected. A tab moved into keeps a match found anywhere in it, and one round of
            ' the tabs ends the search.
            If frrs.PastDocumentEnd And comb_direction.Text = StringLookup.ln(-1050489590) And (_findTabHops = 0 Or frrs.Count = 0) And _findTabHops < Me.TabStrip.Tabs.Count Then
                ' Worked case: three tabs and no match anywhere, started on the last tab. The top
                ' call sees hops 0, raises it to 1, selects tab 0 and clicks; the nested calls
                ' raise it to 2 and then 3. At 3 the test hops < Tabs.Count fails, so that call
                ' falls through to the no-match message. VB And and Or evaluate every part of the
                ' test, so frrs is read even when the direction does not match.
                With Me.TabStrip
                    ' With a single tab there is nowhere to move. The code skips the wrap and goes
                    ' on to the no-match check for this editor.
                    If .Tabs.Count > 1 Then
                        ' The counter rises before the click, so the nested call sees that it is
                        ' one level deeper and applies the stricter test.
                        _findTabHops += 1
                        ' Index Count - 1 is the last tab, which wraps to index 0; any other tab
                        ' moves forward with SelectNextTab.
                        If .SelectedTabIndex = .Tabs.Count - 1 Then
                            .SelectedTabIndex = 0
                            ' PerformClick raises the find button's Click while this loop is still
                            ' running over the previous tab's editors. That search answers for the
                            ' next tab, so this one ends when it returns.
                            btn_find_and_replace.PerformClick()
                            ' Focus returns to the button after the nested search, so pressing
                            ' Enter, with the button as AcceptButton, repeats the search from
                            ' there.
                            btn_find_and_replace.Focus()
                        Else
                            ' The same click-then-focus sequence as the wrap branch, just without
                            ' resetting the index.
                            .SelectNextTab()
                            btn_find_and_replace.PerformClick()
                            btn_find_and_replace.Focus()
                        End If
                        ' Undoing the increment after the nested call returns brings the counter
                        ' back to 0 once the top call finishes, so the next press starts a fresh
                        ' round.
                        _findTabHops -= 1
                        ' This level shows no message; whichever nested call stopped the chain has
                        ' already reported its own result.
                        Exit Sub
                    End If
                End With
            End If

            ' Exit Sub also skips any remaining editors in the container.
            If frrs.Count = 0 Then
                ' The message joins the looked-up prefix with the raw search text. It is shown at
                ' most once per call, for the first editor in the container whose search found
                ' nothing.
                MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_find_words.Text, StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

    End Sub
#End Region

End Class
