' Stand-in for DevComponents DotNetBar: SuperTabControl and its tabs on Windows Forms (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.DotNetBar

    Public Enum eTabStripAlignment
        Top
        Bottom
        Left
        Right
    End Enum

    ''' <summary>
    ''' These arguments carry no data in this stub, unlike DotNetBar, whose SelectedTabChanged
    ''' arguments give the previous and newly selected tab as OldValue and NewValue.
    ''' </summary>
    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class SuperTabStripTabItemCloseEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
        ''' <summary>The tab being closed (not always the selected one).</summary>
        Public Property Tab As BaseItem
    End Class

    Public Class SuperTabStripTabRemovedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>One tab; AttachedControl is the panel shown while it is selected.</summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Private _attached As Control
        Friend TabControl As SuperTabControl

        Public Property AttachedControl As Control
            Get
                Return _attached
            End Get
            Set(value As Control)
                _attached = value
                Dim p = TryCast(value, SuperTabControlPanel)
                If p IsNot Nothing Then p.TabItem = Me
                If TabControl IsNot Nothing Then TabControl.TabsChanged()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If TabControl IsNot Nothing Then TabControl.TabsChanged()
            End Set
        End Property

        ''' <summary>Closes the tab as its close button does: raises TabItemClose, then removes it.</summary>
        Public Sub Close()
            If TabControl IsNot Nothing Then TabControl.CloseTab(Me)
        End Sub
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabItemCollection
        Inherits Collection(Of SuperTabItem)

        Private ReadOnly _owner As SuperTabControl

        Friend Sub New(owner As SuperTabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(tabs As BaseItem())
            For Each t In tabs
                Add(CType(t, SuperTabItem))
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SuperTabItem)
            MyBase.InsertItem(index, item)
            item.TabControl = _owner
            _owner.TabsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim t = Me(index)
            MyBase.RemoveItem(index)
            _owner.TabRemovedAt(t, index)
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub
    End Class

    ''' <summary>Tabs on a strip (any side) over panels; only the selected tab's panel is shown.</summary>
    Public Class SuperTabControl
        Inherits Control

        Private ReadOnly _tabs As SuperTabItemCollection
        Private ReadOnly _strip As New TabHeaderStrip(Me)
        Private _selected As SuperTabItem
        Private _alignment As eTabStripAlignment = eTabStripAlignment.Top
        Private _closeButtons As Boolean

        Public Event SelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs)
        Public Event TabItemClose(sender As Object, e As SuperTabStripTabItemCloseEventArgs)
        Public Event TabRemoved(sender As Object, e As SuperTabStripTabRemovedEventArgs)

        Public Sub New()
            _tabs = New SuperTabItemCollection(Me)
            Controls.Add(_strip)
            _strip.Dock = DockStyle.Top
        End Sub

        Public ReadOnly Property Tabs As SuperTabItemCollection
            Get
                Return _tabs
            End Get
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                Return _selected
            End Get
            Set(value As SuperTabItem)
                If value Is _selected Then Return
                _selected = value
                ShowSelectedPanel()
                RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs())
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return _tabs.IndexOf(_selected)
            End Get
            Set(value As Integer)
                SelectedTab = _tabs(value)
            End Set
        End Property

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _alignment
            End Get
            Set(value As eTabStripAlignment)
                _alignment = value
                _strip.Dock = CType([Enum].Parse(GetType(DockStyle), value.ToString()), DockStyle)
                _strip.UpdateSize()
            End Set
        End Property

        Public Property CloseButtonOnTabsVisible As Boolean
            Get
                Return _closeButtons
            End Get
            Set(value As Boolean)
                _closeButtons = value
                _strip.UpdateSize()
            End Set
        End Property

        ''' <summary>Adds a tab with a new panel and returns it.</summary>
        Public Function CreateTab(text As String) As SuperTabItem
            Dim panel As New SuperTabControlPanel() With {.Dock = DockStyle.Fill}
            Dim tab As New SuperTabItem() With {.Text = text}
            Controls.Add(panel)
            tab.AttachedControl = panel
            _tabs.Add(tab)
            Return tab
        End Function

        Public Sub SelectNextTab()
            Dim i = _tabs.IndexOf(_selected)
            If i + 1 < _tabs.Count Then SelectedTab = _tabs(i + 1)
        End Sub

        Friend Sub CloseTab(tab As SuperTabItem)
            Dim e As New SuperTabStripTabItemCloseEventArgs() With {.Tab = tab}
            RaiseEvent TabItemClose(Me, e)
            If e.Cancel OrElse Not _tabs.Contains(tab) Then Return
            _tabs.Remove(tab)
        End Sub

        Friend Sub TabsChanged()
            For Each t In _tabs
                If t.AttachedControl IsNot Nothing AndAlso t.AttachedControl.Parent IsNot Me Then Controls.Add(t.AttachedControl)
            Next
            If _selected Is Nothing AndAlso _tabs.Count > 0 Then
                SelectedTab = _tabs(0)
            Else
                ShowSelectedPanel()
            End If
            _strip.UpdateSize()
        End Sub

        Friend Sub TabRemovedAt(tab As SuperTabItem, index As Integer)
            tab.TabControl = Nothing
            If tab.AttachedControl IsNot Nothing Then Controls.Remove(tab.AttachedControl)
            If tab Is _selected Then
                _selected = Nothing
                SelectedTab = If(_tabs.Count = 0, Nothing, _tabs(Math.Min(index, _tabs.Count - 1)))
            End If
            _strip.UpdateSize()
            RaiseEvent TabRemoved(Me, New SuperTabStripTabRemovedEventArgs())
        End Sub

        Private Sub ShowSelectedPanel()
            For Each t In _tabs
                If t.AttachedControl IsNot Nothing Then t.AttachedControl.Visible = t Is _selected
            Next
            _strip.Invalidate()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' The strip is docked first (it is laid out from the back), the panels fill the rest.
            _strip.SendToBack()
            If TypeOf e.Control Is SuperTabControlPanel Then
                e.Control.Dock = DockStyle.Fill
                e.Control.Visible = _selected IsNot Nothing AndAlso _selected.AttachedControl Is e.Control
            End If
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            _strip.UpdateSize()
        End Sub

        ''' <summary>The painted tab headers with their close buttons.</summary>
        Private Class TabHeaderStrip
            Inherits Control

            Private ReadOnly _owner As SuperTabControl
            Private _rects As New List(Of Rectangle)
            Private _bold As Font

            Public Sub New(owner As SuperTabControl)
                _owner = owner
                SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
                AllowDrop = True
            End Sub

            ' Dragging onto the tab headers is dragging onto the control.
            Protected Overrides Sub OnDragEnter(e As DragEventArgs)
                If _owner.AllowDrop Then _owner.OnDragEnter(e)
            End Sub

            Protected Overrides Sub OnDragDrop(e As DragEventArgs)
                If _owner.AllowDrop Then _owner.OnDragDrop(e)
            End Sub

            Private ReadOnly Property Vertical As Boolean
                Get
                    Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
                End Get
            End Property

            Private Function TabWidth(t As SuperTabItem) As Integer
                Return TextRenderer.MeasureText(t.Text, Font).Width + 12 + If(_owner._closeButtons, 16, 0)
            End Function

            Friend Sub UpdateSize()
                If Vertical Then
                    Width = Math.Min(Math.Max(If(_owner._tabs.Count = 0, 60, _owner._tabs.Max(Function(t) TabWidth(t))), 60), 220)
                Else
                    Height = Font.Height + 10
                End If
                Invalidate()
            End Sub

            Private Sub LayoutTabs()
                _rects.Clear()
                Dim at = 2
                Dim h = Font.Height + 10
                ' Tabs that do not fit side by side are narrowed alike.
                Dim total = If(Vertical, 0, _owner._tabs.Sum(Function(t) TabWidth(t)))
                Dim scale = If(total > Width - 4, (Width - 4) / total, 1.0)
                For Each t In _owner._tabs
                    If Vertical Then
                        _rects.Add(New Rectangle(0, at, Width, h))
                        at += h
                    Else
                        Dim w = Math.Max(CInt(TabWidth(t) * scale), If(_owner._closeButtons, 40, 24))
                        _rects.Add(New Rectangle(at, 0, w, Height))
                        at += w
                    End If
                Next
            End Sub

            Private Function CloseRect(r As Rectangle) As Rectangle
                Return New Rectangle(r.Right - 16, r.Top + (r.Height - 12) \ 2, 12, 12)
            End Function

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                LayoutTabs()
                Dim g = e.Graphics
                If _bold Is Nothing OrElse Not _bold.FontFamily.Equals(Font.FontFamily) OrElse _bold.Size <> Font.Size Then _bold = New Font(Font, FontStyle.Bold)
                g.Clear(ControlPaint.Dark(_owner.BackColor, 0.05F))
                For i = 0 To _rects.Count - 1
                    Dim t = _owner._tabs(i)
                    Dim r = _rects(i)
                    Dim sel = t Is _owner._selected
                    Using b As New SolidBrush(If(sel, SystemColors.Window, _owner.BackColor))
                        g.FillRectangle(b, r)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                    Dim tr As New Rectangle(r.X + 6, r.Y, r.Width - 8 - If(_owner._closeButtons, 16, 0), r.Height)
                    TextRenderer.DrawText(g, t.Text, If(sel, _bold, Font), tr, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                    If _owner._closeButtons Then
                        Dim c = CloseRect(r)
                        g.DrawLine(SystemPens.ControlDarkDark, c.Left + 2, c.Top + 2, c.Right - 2, c.Bottom - 2)
                        g.DrawLine(SystemPens.ControlDarkDark, c.Right - 2, c.Top + 2, c.Left + 2, c.Bottom - 2)
                    End If
                Next
            End Sub

            Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
                MyBase.OnMouseClick(e)
                LayoutTabs()
                For i = 0 To _rects.Count - 1
                    If _rects(i).Contains(e.Location) Then
                        Dim t = _owner._tabs(i)
                        ' A tab's close button closes it without selecting it first.
                        If _owner._closeButtons AndAlso CloseRect(_rects(i)).Contains(e.Location) Then t.Close() Else _owner.SelectedTab = t
                        Return
                    End If
                Next
            End Sub
        End Class
    End Class

End Namespace
