' Stand-in for DevComponents DotNetBar: docking sites, bars and dock windows on Windows Forms (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.DotNetBar

    ''' <summary>Holds the bars of a form; bars are placed on the sites by the form's designer code.</summary>
    Public Class DotNetBarManager
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>A panel docked to one side of the form that lays out its bars and hides when none is shown.</summary>
    Public Class DockSite
        Inherits Panel

        Private _extent As Integer
        Private _collapsed As Boolean
        Private _hadDock As Boolean

        Private ReadOnly Property Vertical As Boolean
            Get
                Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            End Get
        End Property

        Private Function ShownBars() As List(Of Bar)
            Return Controls.OfType(Of Bar)().Where(Function(b) b.Shown).ToList()
        End Function

        ''' <summary>Sizes the site to its shown bars, or hides it when it has none.</summary>
        Public Sub RecalcLayout()
            Dim bars = ShownBars()
            If bars.Count = 0 Then
                Visible = False
                Return
            End If
            ' The size set before the first layout is the designed open size of the site's dock windows
            ' (strips shrink the site before a bar gets its dock items).
            If _extent = 0 Then _extent = If(Vertical, Width, Height)
            Dim ext = 0
            Dim hasDock = False
            For Each b In bars
                b.SetVertical(Vertical)
                If b.IsDockWindow Then
                    hasDock = True
                Else
                    ext += If(Vertical, b.StripSize.Width, b.StripSize.Height)
                End If
            Next
            If hasDock Then
                ' The open size is the designed (or last) size; all auto-hidden leaves only captions.
                Dim cur = If(Vertical, Width, Height)
                If Not _collapsed AndAlso _hadDock AndAlso cur >= 40 Then _extent = cur
                If _extent < 40 Then _extent = Math.Max(bars.Max(Function(b) If(Vertical, b.Width, b.Height)), 40)
                _collapsed = Not Vertical AndAlso bars.Where(Function(b) b.IsDockWindow).All(Function(b) b.AutoHide)
                ext = Math.Max(ext, If(_collapsed, Bar.CaptionHeight, _extent))
            End If
            _hadDock = hasDock
            If Vertical Then Width = ext Else Height = ext
            Visible = True
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Dim bars = ShownBars()
            Dim pos = 0
            For Each b In bars.Where(Function(x) Not x.IsDockWindow)
                If Vertical Then
                    b.SetBounds(pos, 0, b.StripSize.Width, Height)
                    pos += b.StripSize.Width
                Else
                    b.SetBounds(0, pos, Width, b.StripSize.Height)
                    pos += b.StripSize.Height
                End If
            Next
            Dim docks = bars.Where(Function(x) x.IsDockWindow).ToList()
            If docks.Count = 0 Then Return
            ' Dock windows share the length of the site; auto-hidden ones keep only their caption.
            Dim length = If(Vertical, Height, Width)
            Dim open = docks.Where(Function(x) Not x.AutoHide).Count()
            If Vertical Then length -= (docks.Count - open) * Bar.CaptionHeight
            Dim at = 0
            For Each b In docks
                Dim size = If(b.AutoHide AndAlso Vertical, Bar.CaptionHeight, length \ Math.Max(If(Vertical, open, docks.Count), 1))
                If Vertical Then
                    b.SetBounds(pos, at, Width - pos, size)
                Else
                    b.SetBounds(at, pos, size, Height - pos)
                End If
                at += size
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            RecalcLayout()
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            RecalcLayout()
        End Sub
    End Class

    Public Class BarClosingEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    ''' <summary>
    ''' A bar. Holding plain items it shows them as a strip (menu bar, toolbar, status bar).
    ''' Holding DockContainerItems it is a dock window: a caption with a close button, the selected
    ''' item's panel, and switch buttons when more than one item is shown.
    ''' </summary>
    Public Class Bar
        Inherits Control

        Friend Const CaptionHeight As Integer = 22
        Private ReadOnly _items As SubItemsCollection
        Private ReadOnly _strip As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Fill, .Renderer = New BarRenderer()}
        Private ReadOnly _caption As New Panel() With {.Dock = DockStyle.Top, .Height = CaptionHeight, .Visible = False}
        Private ReadOnly _captionLabel As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
        Private ReadOnly _closeButton As New Button() With {.Dock = DockStyle.Right, .Width = CaptionHeight, .Text = "×", .FlatStyle = FlatStyle.Flat, .TabStop = False}
        Private ReadOnly _tabs As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Bottom, .Visible = False, .Renderer = New BarRenderer()}
        Private _selected As DockContainerItem
        Private _autoHide As Boolean
        Private _vertical As Boolean
        Friend Shown As Boolean = True
        Friend IsDockWindow As Boolean

        Public Event Closing(sender As Object, e As BarClosingEventArgs)

        Public Sub New()
            _items = New SubItemsCollection(Me)
            _closeButton.FlatAppearance.BorderSize = 0
            _strip.Font = Font
            _tabs.Font = Font
            _caption.Controls.Add(_captionLabel)
            _caption.Controls.Add(_closeButton)
            Controls.Add(_strip)
            Controls.Add(_tabs)
            Controls.Add(_caption)
            AddHandler _closeButton.Click, Sub(s, e) CloseBar()
            AddHandler _captionLabel.Click, Sub(s, e) If _autoHide Then AutoHide = False
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        ''' <summary>When set, a dock window shows only its caption; clicking the caption opens it again.</summary>
        Public Property AutoHide As Boolean
            Get
                Return _autoHide
            End Get
            Set(value As Boolean)
                _autoHide = value
                UpdateDock()
            End Set
        End Property

        Friend Property SelectedDockContainerItem As DockContainerItem
            Get
                Return _selected
            End Get
            Set(value As DockContainerItem)
                _selected = value
                UpdateDock()
            End Set
        End Property

        Friend ReadOnly Property StripSize As Size
            Get
                If IsDockWindow Then Return Size
                Return _strip.GetPreferredSize(Size.Empty)
            End Get
        End Property

        ''' <summary>Raises Closing, then hides the bar unless a handler cancelled.</summary>
        Public Sub CloseBar()
            Dim e As New BarClosingEventArgs()
            RaiseEvent Closing(Me, e)
            If Not e.Cancel Then Visible = False
        End Sub

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            Shown = value
            MyBase.SetVisibleCore(value)
            Dim site = TryCast(Parent, DockSite)
            If site IsNot Nothing Then site.RecalcLayout()
        End Sub

        Friend Sub SetVertical(value As Boolean)
            If value = _vertical Then Return
            _vertical = value
            _strip.LayoutStyle = If(value, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.HorizontalStackWithOverflow)
        End Sub

        Friend Sub ItemsChanged()
            Dim docks = _items.OfType(Of DockContainerItem)().ToList()
            IsDockWindow = docks.Count > 0
            If IsDockWindow Then
                For Each d In docks
                    If d.Control IsNot Nothing AndAlso d.Control.Parent IsNot Me Then Controls.Add(d.Control)
                Next
                UpdateDock()
            Else
                BaseItem.FillStrip(_strip.Items, _items)
                RecalcLayout()
            End If
        End Sub

        ''' <summary>Shows the selected dock item's panel, the caption and the switch buttons.</summary>
        Friend Sub UpdateDock()
            _strip.Visible = Not IsDockWindow
            _caption.Visible = IsDockWindow
            If IsDockWindow Then
                Dim shownItems = _items.OfType(Of DockContainerItem)().Where(Function(d) d.Visible).ToList()
                If _selected Is Nothing OrElse Not shownItems.Contains(_selected) Then _selected = shownItems.FirstOrDefault()
                _captionLabel.Text = If(Text <> "", Text, If(_selected Is Nothing, "", _selected.Text))
                For Each d In _items.OfType(Of DockContainerItem)()
                    If d.Control IsNot Nothing Then d.Control.Visible = d Is _selected AndAlso Not _autoHide
                Next
                _tabs.Items.Clear()
                For Each d In shownItems
                    Dim item = d
                    Dim b As New ToolStripButton(d.Text) With {.Checked = d Is _selected}
                    AddHandler b.Click, Sub(s, e) SelectedDockContainerItem = item
                    _tabs.Items.Add(b)
                Next
                _tabs.Visible = shownItems.Count > 1 AndAlso Not _autoHide
            End If
            RecalcLayout()
        End Sub

        ''' <summary>Re-lays out the bar and the site that holds it.</summary>
        Public Sub RecalcLayout()
            Dim site = TryCast(Parent, DockSite)
            If site IsNot Nothing Then
                site.RecalcLayout()
            ElseIf Not IsDockWindow Then
                Dim sz = _strip.GetPreferredSize(Size.Empty)
                If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then
                    Width = sz.Width
                ElseIf Dock <> DockStyle.Fill Then
                    Height = sz.Height
                End If
            End If
            PerformLayout()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is PanelDockContainer Then
                e.Control.Dock = DockStyle.Fill
                ' Docked controls are laid out from the back: caption and switch strip go first.
                _tabs.SendToBack()
                _caption.SendToBack()
                _strip.SendToBack()
                UpdateDock()
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If IsDockWindow Then _captionLabel.Text = If(Text <> "", Text, If(_selected Is Nothing, "", _selected.Text))
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            _strip.Font = Font
            _tabs.Font = Font
            RecalcLayout()
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            _strip.BackColor = BackColor
            _tabs.BackColor = BackColor
            _caption.BackColor = ControlPaint.Dark(BackColor, 0.05F)
        End Sub

        ''' <summary>Text colour of the bar's own strip and caption (not of the controls it holds).</summary>
        Friend Sub SetTextColor(c As Color)
            _strip.ForeColor = c
            _tabs.ForeColor = c
            _captionLabel.ForeColor = c
            _closeButton.ForeColor = c
        End Sub
    End Class

    ''' <summary>Paints strips in their BackColor (so that styles show) with the usual items.</summary>
    Friend Class BarRenderer
        Inherits ToolStripProfessionalRenderer

        Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
            If TypeOf e.ToolStrip Is ToolStripDropDown Then
                MyBase.OnRenderToolStripBackground(e)
            Else
                Using b As New SolidBrush(e.ToolStrip.BackColor)
                    e.Graphics.FillRectangle(b, e.AffectedBounds)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
            If TypeOf e.ToolStrip Is ToolStripDropDown Then MyBase.OnRenderToolStripBorder(e)
        End Sub
    End Class

    ''' <summary>Holds popup ButtonItems; SetContextMenuEx shows one as a control's right-click menu.</summary>
    Public Class ContextMenuBar
        Inherits Bar

        Private ReadOnly _menus As New Dictionary(Of Control, ButtonItem)

        Public Sub New()
            Visible = False
        End Sub

        Public Sub SetContextMenuEx(c As Control, item As BaseItem)
            If Not _menus.ContainsKey(c) Then
                AddHandler c.MouseUp, AddressOf ControlMouseUp
                AddHandler c.Disposed, Sub(s, e) _menus.Remove(c)
            End If
            If item Is Nothing Then
                _menus.Remove(c)
                RemoveHandler c.MouseUp, AddressOf ControlMouseUp
            Else
                _menus(c) = CType(item, ButtonItem)
            End If
        End Sub

        Private Sub ControlMouseUp(sender As Object, e As MouseEventArgs)
            Dim item As ButtonItem = Nothing
            If e.Button = MouseButtons.Right AndAlso _menus.TryGetValue(CType(sender, Control), item) Then
                item.ShowPopup(CType(sender, Control), e.Location)
            End If
        End Sub
    End Class

    ''' <summary>A panel shown by a DockContainerItem inside a dock window.</summary>
    Public Class PanelDockContainer
        Inherits Panel

        Public Sub RecalcLayout()
            PerformLayout()
            Dim b = TryCast(Parent, Bar)
            If b IsNot Nothing Then b.RecalcLayout()
        End Sub
    End Class

    ''' <summary>One page of a dock window: its Control (a PanelDockContainer) fills the bar when selected.</summary>
    Public Class DockContainerItem
        Inherits BaseItem

        Private _control As Control

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                OnItemChanged()
            End Set
        End Property
    End Class

End Namespace
