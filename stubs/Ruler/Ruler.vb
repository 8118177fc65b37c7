' Stand-in for Lyquidity.UtilityLibrary RulerControl: a small GDI+ ruler with units, mouse tracking and a hover event (written for Webstract from its callers; not the vendor's code)

Namespace Lyquidity.UtilityLibrary.Controls

    Public Enum enumScaleMode
        smInches = 0
        smCentimetres = 1
        smPixels = 2
        smMillimetres = 3
        smPoints = 4
    End Enum

    Public Class RulerControl
        Inherits Control

        Public Class HooverValueEventArgs
            Inherits EventArgs
            Private _value As Double

            Public Sub New(value As Double)
                _value = value
            End Sub

            ' The position under the mouse, in the ruler's current unit.
            Public ReadOnly Property Value As Double
                Get
                    Return _value
                End Get
            End Property
        End Class

        Public Event HooverValue(sender As Object, e As HooverValueEventArgs)

        Private _orientation As Orientation = Orientation.Horizontal
        Private _scaleMode As enumScaleMode = enumScaleMode.smPixels
        Private _mouseLocation As Point
        Private _dpi As Single = 96
        Private WithEvents _timer As New Timer With {.Interval = 40}

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Font = New Font(FontFamily.GenericSansSerif, 7)
            Size = New Size(200, 24)
        End Sub

        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                Invalidate()
            End Set
        End Property

        Public Property ScaleMode As enumScaleMode
            Get
                Return _scaleMode
            End Get
            Set(value As enumScaleMode)
                _scaleMode = value
                Invalidate()
            End Set
        End Property

        ' While on, the mouse is followed wherever it is (over the ruler or the page beside it).
        Public Property MouseTrackingOn As Boolean
            Get
                Return _timer.Enabled
            End Get
            Set(value As Boolean)
                _timer.Enabled = value
                Invalidate()
            End Set
        End Property

        ' The mouse position in the ruler's client coordinates, as last tracked.
        Public ReadOnly Property MouseLocation As Point
            Get
                Return _mouseLocation
            End Get
        End Property

        Private Function PixelsPerUnit() As Double
            Dim dpi As Double = _dpi
            Select Case _scaleMode
                Case enumScaleMode.smInches : Return dpi
                Case enumScaleMode.smCentimetres : Return dpi / 2.54
                Case enumScaleMode.smMillimetres : Return dpi / 25.4
                Case enumScaleMode.smPoints : Return dpi / 72
                Case Else : Return 1
            End Select
        End Function

        ' Units between numbered ticks, and the number of small steps between them.
        Private Sub TickSteps(ByRef major As Double, ByRef parts As Integer)
            Select Case _scaleMode
                Case enumScaleMode.smInches : major = 1 : parts = 8
                Case enumScaleMode.smCentimetres : major = 1 : parts = 10
                Case enumScaleMode.smMillimetres : major = 10 : parts = 10
                Case enumScaleMode.smPoints : major = 72 : parts = 8
                Case Else : major = 100 : parts = 10
            End Select
        End Sub

        Private Sub Track(sender As Object, e As EventArgs) Handles _timer.Tick
            If Not IsHandleCreated Then Return
            Dim p As Point = PointToClient(Cursor.Position)
            If p = _mouseLocation Then Return
            _mouseLocation = p
            Invalidate()
            Dim offset As Integer = If(_orientation = Orientation.Horizontal, p.X, p.Y)
            RaiseEvent HooverValue(Me, New HooverValueEventArgs(offset / PixelsPerUnit()))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            _dpi = g.DpiX
            Dim horizontal As Boolean = _orientation = Orientation.Horizontal
            Dim length As Integer = If(horizontal, Width, Height)
            Dim depth As Integer = If(horizontal, Height, Width)
            Dim major As Double, parts As Integer
            TickSteps(major, parts)
            Dim stepPx As Double = major / parts * PixelsPerUnit()
            Dim i As Integer = 0
            Do While i * stepPx <= length
                Dim pos As Single = CSng(i * stepPx)
                Dim tick As Integer
                If i Mod parts = 0 Then
                    tick = depth \ 2
                    Dim label As String = ((i \ parts) * major).ToString
                    If horizontal Then
                        g.DrawString(label, Font, Brushes.Black, pos + 1, 0)
                    Else
                        g.DrawString(label, Font, Brushes.Black, 0, pos + 1)
                    End If
                ElseIf parts Mod 2 = 0 AndAlso i Mod (parts \ 2) = 0 Then
                    tick = depth \ 3
                Else
                    tick = depth \ 5
                End If
                If horizontal Then
                    g.DrawLine(Pens.Black, pos, depth - tick, pos, depth)
                Else
                    g.DrawLine(Pens.Black, depth - tick, pos, depth, pos)
                End If
                i += 1
            Loop
            If horizontal Then
                g.DrawLine(Pens.Gray, 0, depth - 1, length, depth - 1)
            Else
                g.DrawLine(Pens.Gray, depth - 1, 0, depth - 1, length)
            End If
            If MouseTrackingOn Then
                If horizontal Then
                    g.DrawLine(Pens.Red, _mouseLocation.X, 0, _mouseLocation.X, depth)
                Else
                    g.DrawLine(Pens.Red, 0, _mouseLocation.Y, depth, _mouseLocation.Y)
                End If
            End If
        End Sub
    End Class

End Namespace
