' Stand-in for DevComponents DotNetBar: bar items on ToolStrip items (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.DotNetBar

    ''' <summary>Common base of the items. Each item owns the ToolStripItem that shows it (if any)
    ''' and a separator shown before it when BeginGroup is set.</summary>
    Public Class BaseItem
        Inherits Component

        Private _text As String = ""
        Private _name As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _beginGroup As Boolean
        Private _subItems As SubItemsCollection
        Friend Strip As ToolStripItem
        Friend ReadOnly Separator As New ToolStripSeparator With {.Available = False}
        Friend Owner As Object

        Public Event Click As EventHandler

        Protected Sub Attach(item As ToolStripItem)
            Strip = item
            item.Text = _text
            AddHandler item.Click, Sub(s, e) OnClick()
        End Sub

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If Strip IsNot Nothing Then Strip.Text = value
                OnItemChanged()
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                If Strip IsNot Nothing Then Strip.Name = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If Strip IsNot Nothing Then Strip.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Strip IsNot Nothing Then Strip.Available = value
                ' Mono leaves a hidden host's control (a progress bar) on screen.
                If TypeOf Strip Is ToolStripControlHost Then CType(Strip, ToolStripControlHost).Control.Visible = value
                Separator.Available = _beginGroup AndAlso value
                OnItemChanged()
            End Set
        End Property

        Public Property BeginGroup As Boolean
            Get
                Return _beginGroup
            End Get
            Set(value As Boolean)
                _beginGroup = value
                Separator.Available = value AndAlso _visible
            End Set
        End Property

        Public Property Tag As Object

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                If _subItems Is Nothing Then _subItems = New SubItemsCollection(Me)
                Return _subItems
            End Get
        End Property

        Friend ReadOnly Property HasSubItems As Boolean
            Get
                Return _subItems IsNot Nothing AndAlso _subItems.Count > 0
            End Get
        End Property

        ''' <summary>The form the item is shown on: found through its parent items and bar.</summary>
        Friend ReadOnly Property OwnerForm As Form
            Get
                If TypeOf Owner Is BaseItem Then Return CType(Owner, BaseItem).OwnerForm
                If TypeOf Owner Is Control Then Return CType(Owner, Control).FindForm()
                Return Nothing
            End Get
        End Property

        Protected Overridable Sub OnClick()
            If _enabled Then RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Tells the holder (a bar) that the item changed: a dock window re-shows its pages,
        ''' a strip is re-sized when the item's size may have changed.</summary>
        Protected Sub OnItemChanged(Optional resized As Boolean = False)
            Dim b = TryCast(Owner, Bar)
            If b Is Nothing Then Return
            If b.IsDockWindow Then
                b.UpdateDock()
            ElseIf resized Then
                b.RecalcLayout()
            End If
        End Sub

        Friend Overridable Sub SubItemsChanged()
        End Sub

        ''' <summary>Puts the ToolStripItems of the given items into a strip or drop-down.</summary>
        Friend Shared Sub FillStrip(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            target.Clear()
            For Each it In items
                If it.Strip IsNot Nothing Then
                    target.Add(it.Separator)
                    target.Add(it.Strip)
                End If
            Next
        End Sub
    End Class

    ''' <summary>Items of a bar or sub-items of an item; keeps the owner's strip in step.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly _owner As Object

        Friend Sub New(owner As Object)
            _owner = owner
        End Sub

        Public Sub AddRange(newItems As BaseItem())
            For Each it In newItems
                Items.Add(it)
                it.Owner = _owner
            Next
            Changed()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each it In Me
                it.Owner = Nothing
            Next
            MyBase.ClearItems()
            Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item)
            item.Owner = _owner
            Changed()
        End Sub

        Private Sub Changed()
            If TypeOf _owner Is BaseItem Then
                CType(_owner, BaseItem).SubItemsChanged()
            Else
                CType(_owner, Bar).ItemsChanged()
            End If
        End Sub
    End Class

    ''' <summary>Key combinations for ButtonItem.Shortcuts; each value is the Keys value it stands for.</summary>
    Public Enum eShortcut
        None = 0
        CtrlA = Keys.Control Or Keys.A : CtrlB = Keys.Control Or Keys.B : CtrlC = Keys.Control Or Keys.C
        CtrlD = Keys.Control Or Keys.D : CtrlE = Keys.Control Or Keys.E : CtrlF = Keys.Control Or Keys.F
        CtrlG = Keys.Control Or Keys.G : CtrlH = Keys.Control Or Keys.H : CtrlI = Keys.Control Or Keys.I
        CtrlJ = Keys.Control Or Keys.J : CtrlK = Keys.Control Or Keys.K : CtrlL = Keys.Control Or Keys.L
        CtrlM = Keys.Control Or Keys.M : CtrlN = Keys.Control Or Keys.N : CtrlO = Keys.Control Or Keys.O
        CtrlP = Keys.Control Or Keys.P : CtrlQ = Keys.Control Or Keys.Q : CtrlR = Keys.Control Or Keys.R
        CtrlS = Keys.Control Or Keys.S : CtrlT = Keys.Control Or Keys.T : CtrlU = Keys.Control Or Keys.U
        CtrlV = Keys.Control Or Keys.V : CtrlW = Keys.Control Or Keys.W : CtrlX = Keys.Control Or Keys.X
        CtrlY = Keys.Control Or Keys.Y : CtrlZ = Keys.Control Or Keys.Z
        Ctrl0 = Keys.Control Or Keys.D0 : Ctrl1 = Keys.Control Or Keys.D1 : Ctrl2 = Keys.Control Or Keys.D2
        Ctrl3 = Keys.Control Or Keys.D3 : Ctrl4 = Keys.Control Or Keys.D4 : Ctrl5 = Keys.Control Or Keys.D5
        Ctrl6 = Keys.Control Or Keys.D6 : Ctrl7 = Keys.Control Or Keys.D7 : Ctrl8 = Keys.Control Or Keys.D8
        Ctrl9 = Keys.Control Or Keys.D9
        CtrlShiftA = Keys.Control Or Keys.Shift Or Keys.A : CtrlShiftB = Keys.Control Or Keys.Shift Or Keys.B
        CtrlShiftC = Keys.Control Or Keys.Shift Or Keys.C : CtrlShiftD = Keys.Control Or Keys.Shift Or Keys.D
        CtrlShiftE = Keys.Control Or Keys.Shift Or Keys.E : CtrlShiftF = Keys.Control Or Keys.Shift Or Keys.F
        CtrlShiftG = Keys.Control Or Keys.Shift Or Keys.G : CtrlShiftH = Keys.Control Or Keys.Shift Or Keys.H
        CtrlShiftI = Keys.Control Or Keys.Shift Or Keys.I : CtrlShiftJ = Keys.Control Or Keys.Shift Or Keys.J
        CtrlShiftK = Keys.Control Or Keys.Shift Or Keys.K : CtrlShiftL = Keys.Control Or Keys.Shift Or Keys.L
        CtrlShiftM = Keys.Control Or Keys.Shift Or Keys.M : CtrlShiftN = Keys.Control Or Keys.Shift Or Keys.N
        CtrlShiftO = Keys.Control Or Keys.Shift Or Keys.O : CtrlShiftP = Keys.Control Or Keys.Shift Or Keys.P
        CtrlShiftQ = Keys.Control Or Keys.Shift Or Keys.Q : CtrlShiftR = Keys.Control Or Keys.Shift Or Keys.R
        CtrlShiftS = Keys.Control Or Keys.Shift Or Keys.S : CtrlShiftT = Keys.Control Or Keys.Shift Or Keys.T
        CtrlShiftU = Keys.Control Or Keys.Shift Or Keys.U : CtrlShiftV = Keys.Control Or Keys.Shift Or Keys.V
        CtrlShiftW = Keys.Control Or Keys.Shift Or Keys.W : CtrlShiftX = Keys.Control Or Keys.Shift Or Keys.X
        CtrlShiftY = Keys.Control Or Keys.Shift Or Keys.Y : CtrlShiftZ = Keys.Control Or Keys.Shift Or Keys.Z
        F1 = Keys.F1 : F2 = Keys.F2 : F3 = Keys.F3 : F4 = Keys.F4 : F5 = Keys.F5 : F6 = Keys.F6
        F7 = Keys.F7 : F8 = Keys.F8 : F9 = Keys.F9 : F10 = Keys.F10 : F11 = Keys.F11 : F12 = Keys.F12
        ShiftF3 = Keys.Shift Or Keys.F3 : CtrlF4 = Keys.Control Or Keys.F4 : AltF4 = Keys.Alt Or Keys.F4
        Del = Keys.Delete : Ins = Keys.Insert : ShiftDel = Keys.Shift Or Keys.Delete
        CtrlDel = Keys.Control Or Keys.Delete : CtrlIns = Keys.Control Or Keys.Insert
        ShiftIns = Keys.Shift Or Keys.Insert
    End Enum

    Public Class ShortcutsCollection
        Inherits Collection(Of eShortcut)

        Private ReadOnly _owner As ButtonItem

        Friend Sub New(owner As ButtonItem)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As eShortcut)
            MyBase.InsertItem(index, item)
            _owner.ShortcutsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.ShortcutsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.ShortcutsChanged()
        End Sub
    End Class

    Public Class PopupOpenEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A menu/toolbar button: shows as a ToolStripMenuItem; its SubItems are its drop-down.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private Shared ReadOnly _withShortcuts As New List(Of ButtonItem)
        Private ReadOnly _menu As New ToolStripMenuItem()
        Private _shortcuts As ShortcutsCollection
        Private _dropDown As ItemDropDown

        Public Event PopupOpen(sender As Object, e As PopupOpenEventArgs)
        Public Event PopupClose As EventHandler

        Public Sub New()
            Attach(_menu)
        End Sub

        Public Property Checked As Boolean
            Get
                Return _menu.Checked
            End Get
            Set(value As Boolean)
                _menu.Checked = value
            End Set
        End Property

        Public ReadOnly Property Shortcuts As ShortcutsCollection
            Get
                If _shortcuts Is Nothing Then _shortcuts = New ShortcutsCollection(Me)
                Return _shortcuts
            End Get
        End Property

        Friend Sub ShortcutsChanged()
            _withShortcuts.Remove(Me)
            If _shortcuts.Count > 0 Then
                _withShortcuts.Add(Me)
                _menu.ShortcutKeyDisplayString = New KeysConverter().ConvertToString(CType(_shortcuts(0), Keys))
            Else
                _menu.ShortcutKeyDisplayString = Nothing
            End If
        End Sub

        ''' <summary>Fires the Click of the first enabled item on this form that has the key as a shortcut.</summary>
        Friend Shared Function ProcessShortcut(form As Form, keyData As Keys) As Boolean
            For Each bi In _withShortcuts.ToArray()
                If bi.Enabled AndAlso bi.Shortcuts.Contains(CType(keyData, eShortcut)) Then
                    Dim f = bi.OwnerForm
                    If f Is Nothing OrElse form Is Nothing OrElse f Is form Then
                        bi.OnClick()
                        Return True
                    End If
                End If
            Next
            Return False
        End Function

        Friend ReadOnly Property DropDown As ItemDropDown
            Get
                If _dropDown Is Nothing Then
                    _dropDown = New ItemDropDown()
                    _menu.DropDown = _dropDown
                    AddHandler _dropDown.Opening, AddressOf DropDownOpening
                    AddHandler _dropDown.Closed, AddressOf DropDownClosed
                End If
                Return _dropDown
            End Get
        End Property

        Private Sub DropDownOpening(sender As Object, e As CancelEventArgs)
            RaiseEvent PopupOpen(Me, New PopupOpenEventArgs())
        End Sub

        Private Sub DropDownClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            _dropDown.OwnerItem = _menu
            ' Raised after the Click of the item that closed it (Mono closes the drop-down first).
            _dropDown.BeginInvoke(New Action(Sub() RaiseEvent PopupClose(Me, EventArgs.Empty)))
        End Sub

        Friend Overrides Sub SubItemsChanged()
            FillStrip(DropDown.Items, SubItems)
        End Sub

        ''' <summary>Shows the sub-items as a context menu at a point of a control.</summary>
        Friend Sub ShowPopup(c As Control, pt As Point)
            ' Shown on its own, not under the item (whose bar may be hidden).
            If Not HasSubItems Then Return
            DropDown.OwnerItem = Nothing
            DropDown.Show(c, pt)
        End Sub
    End Class

    ''' <summary>Drop-down of a ButtonItem; item shortcuts work while it is open.</summary>
    Friend Class ItemDropDown
        Inherits ToolStripDropDownMenu

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If ButtonItem.ProcessShortcut(Nothing, keyData) Then
                Dim top As ToolStripDropDown = Me
                While top.OwnerItem IsNot Nothing AndAlso TypeOf top.OwnerItem.Owner Is ToolStripDropDown
                    top = CType(top.OwnerItem.Owner, ToolStripDropDown)
                End While
                top.Close(ToolStripDropDownCloseReason.Keyboard)
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Private ReadOnly _label As New ToolStripLabel()

        Public Sub New()
            Attach(_label)
        End Sub

        Public Property Font As Font
            Get
                Return _label.Font
            End Get
            Set(value As Font)
                _label.Font = value
                OnItemChanged(True)
            End Set
        End Property
    End Class

    ''' <summary>A ComboBoxEx hosted on a bar.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem

        Private ReadOnly _combo As New Controls.ComboBoxEx()

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Attach(New ToolStripControlHost(_combo))
            AddHandler _combo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Public ReadOnly Property ComboBoxEx As Controls.ComboBoxEx
            Get
                Return _combo
            End Get
        End Property

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _combo.Items
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return _combo.Text
            End Get
            Set(value As String)
                _combo.Text = value
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _combo.SelectedIndex
            End Get
            Set(value As Integer)
                _combo.SelectedIndex = value
            End Set
        End Property
    End Class

    Public Class ProgressBarItem
        Inherits BaseItem

        Private ReadOnly _bar As New ToolStripProgressBar()

        Public Sub New()
            Attach(_bar)
        End Sub

        Public Property Maximum As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(value As Integer)
                _bar.Maximum = Math.Max(value, _bar.Minimum)
            End Set
        End Property

        Public Property Minimum As Integer
            Get
                Return _bar.Minimum
            End Get
            Set(value As Integer)
                _bar.Minimum = Math.Min(value, _bar.Maximum)
            End Set
        End Property

        ''' <summary>Kept inside Minimum..Maximum.</summary>
        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(value As Integer)
                _bar.Value = Math.Min(Math.Max(value, _bar.Minimum), _bar.Maximum)
            End Set
        End Property
    End Class

End Namespace
