' Stand-in for DevComponents AdvTree: a painted tree with columns (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.AdvTree

    Public Class CellImages
        Friend Owner As Cell
        Private _image As Image

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Owner.Changed()
            End Set
        End Property
    End Class

    ''' <summary>One cell of a node's row; Cells(0) is the node's own cell.</summary>
    Public Class Cell
        Private _text As String = ""
        Private _images As CellImages
        Friend Node As Node
        Friend TextWidth As Integer = -1

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            _text = text
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Images As CellImages
            Get
                If _images Is Nothing Then _images = New CellImages() With {.Owner = Me}
                Return _images
            End Get
        End Property

        Friend ReadOnly Property Image As Image
            Get
                Return If(_images Is Nothing, Nothing, _images.Image)
            End Get
        End Property

        Friend Sub Changed()
            TextWidth = -1
            If Node IsNot Nothing Then Node.Changed()
        End Sub
    End Class

    Public Class CellCollection
        Inherits Collection(Of Cell)

        Private ReadOnly _owner As Node

        Friend Sub New(owner As Node)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Cell)
            MyBase.InsertItem(index, item)
            item.Node = _owner
            _owner.Changed()
        End Sub
    End Class

    ''' <summary>A row of the tree: its own cell, the added cells, and child nodes shown when Expanded.</summary>
    Public Class Node
        Private ReadOnly _cells As CellCollection
        Private _nodes As NodeCollection
        Private _expanded As Boolean
        Friend ParentNode As Node
        Friend Tree As AdvTree

        Public Sub New()
            _cells = New CellCollection(Me)
            _cells.Add(New Cell())
        End Sub

        Public Sub New(text As String)
            Me.New()
            _cells(0).Text = text
        End Sub

        Public Property Text As String
            Get
                Return _cells(0).Text
            End Get
            Set(value As String)
                _cells(0).Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _cells(0).Images.Image
            End Get
            Set(value As Image)
                _cells(0).Images.Image = value
            End Set
        End Property

        Public ReadOnly Property Cells As CellCollection
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property Nodes As NodeCollection
            Get
                If _nodes Is Nothing Then _nodes = New NodeCollection(Me, Nothing)
                Return _nodes
            End Get
        End Property

        Friend ReadOnly Property HasChildren As Boolean
            Get
                Return _nodes IsNot Nothing AndAlso _nodes.Count > 0
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Parent As Node
            Get
                Return ParentNode
            End Get
        End Property

        Public Property Tag As Object

        Friend ReadOnly Property TreeControl As AdvTree
            Get
                Dim n = Me
                While n.ParentNode IsNot Nothing
                    n = n.ParentNode
                End While
                Return n.Tree
            End Get
        End Property

        Friend Sub Changed()
            Dim t = TreeControl
            If t IsNot Nothing Then t.Changed()
        End Sub
    End Class

    Public Class NodeCollection
        Inherits Collection(Of Node)

        Private ReadOnly _parent As Node
        Private ReadOnly _tree As AdvTree

        Friend Sub New(parent As Node, tree As AdvTree)
            _parent = parent
            _tree = tree
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Node)
            MyBase.InsertItem(index, item)
            item.ParentNode = _parent
            item.Tree = _tree
            item.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim n = Me(index)
            Dim t = n.TreeControl
            MyBase.RemoveItem(index)
            n.ParentNode = Nothing
            n.Tree = Nothing
            If t IsNot Nothing Then t.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub
    End Class

    Public Class ColumnWidth
        Public Property Absolute As Integer = 100
        Public Property AutoSize As Boolean
    End Class

    Public Class ColumnHeader
        Private ReadOnly _width As New ColumnWidth()

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Property Text As String = ""

        Public ReadOnly Property Width As ColumnWidth
            Get
                Return _width
            End Get
        End Property

        ''' <summary>The column takes the width left over in the tree.</summary>
        Public Property StretchToFill As Boolean
    End Class

    Public Class ColumnHeaderCollection
        Inherits Collection(Of ColumnHeader)

        Private ReadOnly _tree As AdvTree

        Friend Sub New(tree As AdvTree)
            _tree = tree
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ColumnHeader)
            MyBase.InsertItem(index, item)
            _tree.Changed()
        End Sub
    End Class

    Public Class TreeNodeMouseEventArgs
        Inherits EventArgs

        Public Sub New(node As Node)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As Node
    End Class

    ''' <summary>Draws the lines between nodes for the designer's trees.</summary>
    Public Class NodeConnector
        Inherits Component
    End Class

    ''' <summary>
    ''' A tree drawn with columns: a header, then one row per shown node with its cells under the
    ''' columns. Clicking a node selects it (and opens or closes a node that has children).
    ''' </summary>
    Public Class AdvTree
        Inherits ScrollableControl

        Private Const Indent As Integer = 16
        Private ReadOnly _nodes As NodeCollection
        Private ReadOnly _columns As ColumnHeaderCollection
        Private ReadOnly _rows As New List(Of Node)
        Private ReadOnly _levels As New List(Of Integer)
        Private _selected As Node
        Private _updating As Integer
        Private _natural As Integer

        Public Event NodeClick(sender As Object, e As TreeNodeMouseEventArgs)
        Public Event NodeDoubleClick(sender As Object, e As TreeNodeMouseEventArgs)

        Public Sub New()
            _nodes = New NodeCollection(Nothing, Me)
            _columns = New ColumnHeaderCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Nodes As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnHeaderCollection
            Get
                Return _columns
            End Get
        End Property

        Public Property SelectedNode As Node
            Get
                Return _selected
            End Get
            Set(value As Node)
                ' Setting the selection here only stores it and repaints, and no select event is
                ' raised. DevComponents AdvTree instead raises its node-select events, such as
                ' BeforeNodeSelect and AfterNodeSelect, when SelectedNode changes, so code that
                ' relies on those events gets no notice from this stub.
                _selected = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            If _updating = 0 Then Invalidate()
        End Sub

        Friend Sub Changed()
            If _updating = 0 Then Invalidate()
        End Sub

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(Font.Height, 16) + 4
            End Get
        End Property

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return If(_columns.Count > 0, RowHeight, 0)
            End Get
        End Property

        Private Sub BuildRows(list As NodeCollection, level As Integer)
            For Each n In list
                _rows.Add(n)
                _levels.Add(level)
                If n.Expanded AndAlso n.HasChildren Then BuildRows(n.Nodes, level + 1)
            Next
        End Sub

        Private Function CellWidth(c As Cell) As Integer
            If c.TextWidth < 0 Then c.TextWidth = TextRenderer.MeasureText(c.Text, Font).Width
            Return c.TextWidth + If(c.Image Is Nothing, 0, 18) + 8
        End Function

        Private Function ColumnWidths() As List(Of Integer)
            Dim widths As New List(Of Integer)
            For i = 0 To _columns.Count - 1
                Dim col = _columns(i)
                Dim w = col.Width.Absolute
                If col.Width.AutoSize Then
                    w = TextRenderer.MeasureText(col.Text, Font).Width + 12
                    For r = 0 To _rows.Count - 1
                        If i < _rows(r).Cells.Count Then w = Math.Max(w, CellWidth(_rows(r).Cells(i)) + If(i = 0, (_levels(r) + 1) * Indent, 0))
                    Next
                End If
                widths.Add(w)
            Next
            _natural = widths.Sum()
            Dim stretch = _columns.Where(Function(c) c.StretchToFill).LastOrDefault()
            If stretch IsNot Nothing Then
                Dim rest = ClientSize.Width - widths.Sum()
                If rest > 0 Then widths(_columns.IndexOf(stretch)) += rest
            End If
            Return widths
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _rows.Clear()
            _levels.Clear()
            BuildRows(_nodes, 0)
            Dim widths = ColumnWidths()
            Dim rh = RowHeight
            Dim hh = HeaderHeight
            Dim minSize As New Size(_natural, hh + _rows.Count * rh)
            If minSize <> AutoScrollMinSize Then AutoScrollMinSize = minSize
            Dim g = e.Graphics
            Dim ox = AutoScrollPosition.X
            Dim oy = AutoScrollPosition.Y
            g.Clear(BackColor)
            Dim first = Math.Max(0, (-oy) \ rh)
            For r = first To _rows.Count - 1
                Dim y = hh + r * rh + oy
                If y > ClientSize.Height Then Exit For
                Dim n = _rows(r)
                Dim sel = n Is _selected
                If sel Then g.FillRectangle(SystemBrushes.Highlight, 0, y, Math.Max(ClientSize.Width, minSize.Width), rh)
                Dim x = ox
                For c = 0 To Math.Max(widths.Count, n.Cells.Count) - 1
                    Dim cell = If(c < n.Cells.Count, n.Cells(c), Nothing)
                    Dim w = If(c < widths.Count, widths(c), If(cell Is Nothing, 0, CellWidth(cell)))
                    Dim cx = x + 2
                    If c = 0 Then
                        cx += _levels(r) * Indent
                        If n.HasChildren Then
                            Dim gy = y + (rh - 9) \ 2
                            g.DrawRectangle(SystemPens.ControlDark, cx + 3, gy, 8, 8)
                            g.DrawLine(SystemPens.ControlText, cx + 5, gy + 4, cx + 9, gy + 4)
                            If Not n.Expanded Then g.DrawLine(SystemPens.ControlText, cx + 7, gy + 2, cx + 7, gy + 6)
                        End If
                        cx += Indent
                    End If
                    If cell IsNot Nothing Then
                        If cell.Image IsNot Nothing Then
                            g.DrawImage(cell.Image, cx, y + (rh - 16) \ 2, 16, 16)
                            cx += 18
                        End If
                        TextRenderer.DrawText(g, cell.Text, Font, New Rectangle(cx, y, Math.Max(0, x + w - cx), rh),
                                              If(sel, SystemColors.HighlightText, ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                    End If
                    x += w
                Next
            Next
            If hh > 0 Then
                g.FillRectangle(SystemBrushes.Control, 0, 0, ClientSize.Width, hh)
                Dim x = ox
                For i = 0 To widths.Count - 1
                    TextRenderer.DrawText(g, _columns(i).Text, Font, New Rectangle(x + 4, 0, widths(i) - 6, hh), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                    x += widths(i)
                    g.DrawLine(SystemPens.ControlDark, x - 1, 2, x - 1, hh - 3)
                Next
                g.DrawLine(SystemPens.ControlDark, 0, hh - 1, ClientSize.Width, hh - 1)
            End If
        End Sub

        Private Function NodeAt(y As Integer) As Node
            Dim r = (y - HeaderHeight - AutoScrollPosition.Y) \ RowHeight
            If y < HeaderHeight OrElse r < 0 OrElse r >= _rows.Count Then Return Nothing
            Return _rows(r)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim n = NodeAt(e.Y)
            If n Is Nothing Then Return
            SelectedNode = n
            If e.Button = MouseButtons.Left AndAlso n.HasChildren Then n.Expanded = Not n.Expanded
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim n = NodeAt(e.Y)
            If n IsNot Nothing Then RaiseEvent NodeClick(Me, New TreeNodeMouseEventArgs(n))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim n = NodeAt(e.Y)
            If n IsNot Nothing Then RaiseEvent NodeDoubleClick(Me, New TreeNodeMouseEventArgs(n))
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            AutoScrollPosition = New Point(-AutoScrollPosition.X, -AutoScrollPosition.Y - (e.Delta \ 120) * 3 * RowHeight)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            ResetWidths(_nodes)
            Invalidate()
        End Sub

        Private Sub ResetWidths(list As NodeCollection)
            For Each n In list
                For Each c In n.Cells
                    c.TextWidth = -1
                Next
                If n.HasChildren Then ResetWidths(n.Nodes)
            Next
        End Sub
    End Class

End Namespace
