' Stand-in for DevComponents DotNetBar: panels, splitter and plain controls on Windows Forms (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.DotNetBar

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A splitter that collapses (hides) and expands (shows) its ExpandableControl when clicked.</summary>
    Public Class ExpandableSplitter
        Inherits Splitter

        Private _expanded As Boolean = True
        Private _control As Control
        Private _down As Point

        Public Event ExpandedChanged(sender As Object, e As ExpandedChangeEventArgs)

        Public Property ExpandableControl As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                If value IsNot Nothing Then value.Visible = _expanded
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                If _control IsNot Nothing Then _control.Visible = value
                Invalidate()
                RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs())
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _down = e.Location
            If _expanded Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _expanded Then MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Left AndAlso Math.Abs(e.X - _down.X) + Math.Abs(e.Y - _down.Y) < 3 Then Expanded = Not _expanded
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' A grip in the middle marks the click spot.
            Dim c As New Point(Width \ 2, Height \ 2)
            For i = -2 To 2
                Dim p = If(Width > Height, New Point(c.X + i * 4, c.Y), New Point(c.X, c.Y + i * 4))
                e.Graphics.FillRectangle(SystemBrushes.ControlDarkDark, p.X - 1, p.Y - 1, 2, 2)
            Next
        End Sub
    End Class

    ''' <summary>A panel that also shows its Text.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Text <> "" Then TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    Public Class ButtonX
        Inherits Button
    End Class

    Public Class LabelX
        Inherits Label

        ''' <summary>Set on a colour swatch by the program; a label has nothing to scroll.</summary>
        Public Property AutoScroll As Boolean
    End Class

    ''' <summary>Style object the designer gives to trees and panels.</summary>
    Public Class ElementStyle
        Inherits Component
    End Class

    ''' <summary>Tooltip provider component of a form.</summary>
    Public Class SuperTooltip
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox

        ''' <summary>Fills the list with the names of the installed font families.</summary>
        Public Sub LoadFonts()
            BeginUpdate()
            Items.Clear()
            For Each f In FontFamily.Families
                Items.Add(f.Name)
            Next
            EndUpdate()
        End Sub
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
    End Class

    ''' <summary>A titled group of controls.</summary>
    Public Class GroupPanel
        Inherits GroupBox
    End Class

End Namespace
