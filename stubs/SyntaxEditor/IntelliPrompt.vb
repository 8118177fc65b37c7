' Stand-in for ActiproSoftware SyntaxEditor: the IntelliPrompt member list (written for Webstract from its callers; not the vendor's code)
Namespace ActiproSoftware.SyntaxEditor

    Public Class IntelliPrompt
        Public ReadOnly Property MemberList As IntelliPromptMemberList

        Friend Sub New(editor As SyntaxEditor)
            MemberList = New IntelliPromptMemberList(editor)
        End Sub
    End Class

    Public Class IntelliPromptMemberListItem
        Public ReadOnly Property Text As String
        Public ReadOnly Property ImageIndex As Integer
        Public ReadOnly Property Description As String

        Public Sub New(text As String, imageIndex As Integer, description As String)
            Me.Text = text
            Me.ImageIndex = imageIndex
            Me.Description = description
        End Sub

        ''' <summary>The three text parts after the image make up the description; Nothing parts are left out.</summary>
        Public Sub New(text As String, imageIndex As Integer, description As String, details As String, remarks As String)
            Me.New(text, imageIndex, String.Join(vbCrLf, {description, details, remarks}.Where(Function(x) Not String.IsNullOrEmpty(x))))
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The completion list: a pop-up list under the caret with the items and their images.
    ''' Typing filters it, Enter, Tab or a double-click puts the chosen item's text in place of what
    ''' was typed since it opened, Esc or another character closes it.</summary>
    Public Class IntelliPromptMemberList
        Inherits List(Of IntelliPromptMemberListItem)
        Private ReadOnly _ed As SyntaxEditor
        Private ReadOnly _tip As New ToolTip
        Private WithEvents _list As ListBox
        Private _start As Integer

        Public Property ImageList As ImageList
        ''' <summary>Characters besides letters and digits that keep the list open when typed.</summary>
        Public ReadOnly Property AllowedCharacters As New List(Of Char)

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
            ResetAllowedCharacters()
        End Sub

        Public Sub ResetAllowedCharacters()
            AllowedCharacters.Clear()
            AllowedCharacters.Add("_"c)
        End Sub

        Public Sub Show()
            Abort()
            If Count = 0 Then Return
            Dim host As Control = If(CType(_ed.FindForm(), Control), _ed)
            _start = _ed.CaretOffset
            Dim imageWidth As Integer = If(ImageList Is Nothing, 0, ImageList.ImageSize.Width + 4)
            _list = New ListBox With {.DrawMode = DrawMode.OwnerDrawFixed, .BackColor = SystemColors.Window, .IntegralHeight = False, .Font = _ed.Font, .TabStop = False}
            _list.ItemHeight = Math.Max(_ed.Font.Height, If(ImageList Is Nothing, 0, ImageList.ImageSize.Height)) + 2
            _list.Items.AddRange(ToArray())
            Dim w As Integer = 0
            For Each item As IntelliPromptMemberListItem In Me
                w = Math.Max(w, TextRenderer.MeasureText(item.Text, _ed.Font).Width)
            Next
            _list.Size = New Size(Math.Min(w + imageWidth + 30, 400), Math.Min(Count, 10) * _list.ItemHeight + 4)
            Dim p As Point = _ed.PointAt(_start)
            _list.Location = host.PointToClient(_ed.Box.PointToScreen(New Point(p.X, p.Y + _ed.Font.Height)))
            host.Controls.Add(_list)
            _list.BringToFront()
            _list.SelectedIndex = 0
        End Sub

        ' Closes the list without inserting anything.
        Friend Sub Abort()
            If _list Is Nothing Then Return
            _tip.Hide(_list)
            _list.Dispose()
            _list = Nothing
        End Sub

        Private Sub Complete()
            Dim item As IntelliPromptMemberListItem = CType(_list.SelectedItem, IntelliPromptMemberListItem)
            Dim s As Integer = _start
            Dim l As Integer = Math.Max(0, _ed.CaretOffset - _start)
            Abort()
            If item IsNot Nothing Then _ed.EditRange(s, l, item.Text, True)
            _ed.Box.Focus()
        End Sub

        Friend Function HandleKey(keyData As Keys) As Boolean
            If _list Is Nothing Then Return False
            Select Case keyData
                Case Keys.Escape
                    Abort()
                Case Keys.Enter, Keys.Tab
                    Complete()
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown
                    Dim move As Integer = If(keyData = Keys.Up OrElse keyData = Keys.Down, 1, 9) * If(keyData = Keys.Up OrElse keyData = Keys.PageUp, -1, 1)
                    _list.SelectedIndex = Math.Max(0, Math.Min(_list.Items.Count - 1, _list.SelectedIndex + move))
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ' After a typed character: select the first item starting with what was typed, or close.
        Friend Sub CharTyped(ch As Char)
            If _list Is Nothing Then Return
            If ch = ChrW(8) OrElse Char.IsLetterOrDigit(ch) OrElse AllowedCharacters.Contains(ch) Then
                Dim typed As String = _ed.Document.Text.Substring(_start, _ed.CaretOffset - _start)
                For i As Integer = 0 To _list.Items.Count - 1
                    If CStr(_list.Items(i).ToString()).StartsWith(typed, StringComparison.OrdinalIgnoreCase) Then
                        _list.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Abort()
            End If
        End Sub

        ' The list closes when the caret leaves the word it was opened for.
        Friend Sub CaretMoved(offset As Integer)
            If _list Is Nothing Then Return
            If offset < _start OrElse _ed.Document.Text.IndexOfAny({ChrW(10), ChrW(13)}, _start, offset - _start) >= 0 Then Abort()
        End Sub

        Private Sub OnDrawItem(sender As Object, e As DrawItemEventArgs) Handles _list.DrawItem
            If e.Index < 0 Then Return
            e.DrawBackground()
            Dim item As IntelliPromptMemberListItem = CType(_list.Items(e.Index), IntelliPromptMemberListItem)
            Dim x As Integer = e.Bounds.X + 2
            If ImageList IsNot Nothing Then
                If item.ImageIndex >= 0 AndAlso item.ImageIndex < ImageList.Images.Count Then ImageList.Draw(e.Graphics, x, e.Bounds.Y + 1, item.ImageIndex)
                x += ImageList.ImageSize.Width + 4
            End If
            TextRenderer.DrawText(e.Graphics, item.Text, e.Font, New Point(x, e.Bounds.Y + 1), e.ForeColor)
        End Sub

        Private Sub OnSelected(sender As Object, e As EventArgs) Handles _list.SelectedIndexChanged
            Dim item As IntelliPromptMemberListItem = CType(_list.SelectedItem, IntelliPromptMemberListItem)
            If item Is Nothing OrElse String.IsNullOrEmpty(item.Description) Then
                _tip.Hide(_list)
            Else
                _tip.Show(item.Description, _list, _list.Width + 2, (_list.SelectedIndex - _list.TopIndex) * _list.ItemHeight)
            End If
        End Sub

        Private Sub OnDoubleClick(sender As Object, e As EventArgs) Handles _list.DoubleClick
            Complete()
        End Sub
    End Class
End Namespace
