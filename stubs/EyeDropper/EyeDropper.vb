' Stand-in for the Colors EyeDropper control: shows the picked colour; press the mouse on it and drag over the screen to take the colour under the pointer (written for Webstract from its callers; not the vendor's code)

Namespace Colors

    Public Class EyeDropper
        Inherits Control

        Private _selectedColor As Color = Color.White
        Private _picking As Boolean

        Public Event SelectedColorChanged(sender As Object, color As Color)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Cursor = Cursors.Cross
            Size = New Size(40, 40)
        End Sub

        Public ReadOnly Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            _picking = True
            Capture = True
            PickAtCursor()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _picking Then PickAtCursor()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not _picking Then Return
            PickAtCursor()
            _picking = False
            Capture = False
        End Sub

        ' Copies the one screen pixel under the pointer.
        Private Sub PickAtCursor()
            Dim c As Color
            Using bmp As New Bitmap(1, 1)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.CopyFromScreen(Cursor.Position, Point.Empty, New Size(1, 1))
                End Using
                c = bmp.GetPixel(0, 0)
            End Using
            If c.ToArgb = _selectedColor.ToArgb Then Return
            _selectedColor = c
            Invalidate()
            RaiseEvent SelectedColorChanged(Me, c)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(3, 3, Width - 7, Height - 7)
            Using b As New SolidBrush(_selectedColor)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, r)
        End Sub
    End Class

End Namespace
