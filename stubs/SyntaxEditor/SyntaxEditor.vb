' Stand-in for ActiproSoftware SyntaxEditor: the editor control, its caret and view (written for Webstract from its callers; not the vendor's code)
Namespace ActiproSoftware.SyntaxEditor

    ''' <summary>Any value other than None (Webstract also sets -1) wraps long lines.</summary>
    Public Enum WordWrapType
        None = 0
        Word = 1
        Character = 2
    End Enum

    ''' <summary>The split the editor allows; it is kept, no second view is shown.</summary>
    Public Enum SyntaxEditorSplitType
        None = 0
        DualHorizontal = 1
    End Enum

    ''' <summary>Raised before a key reaches the text; Cancel drops the key.</summary>
    Public Class KeyTypingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property KeyData As Keys

        Friend Sub New(keyData As Keys)
            Me.KeyData = keyData
        End Sub
    End Class

    ''' <summary>Raised after a typed character went into the text.</summary>
    Public Class KeyTypedEventArgs
        Inherits EventArgs
        Public ReadOnly Property KeyChar As Char
        Public ReadOnly Property KeyData As Keys

        Friend Sub New(keyChar As Char, keyData As Keys)
            Me.KeyChar = keyChar
            Me.KeyData = keyData
        End Sub
    End Class

    Public Class DocumentPosition
        Public ReadOnly Property Line As Integer
        Public ReadOnly Property Character As Integer

        Friend Sub New(line As Integer, character As Integer)
            Me.Line = line
            Me.Character = character
        End Sub
    End Class

    Public Class Caret
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        ''' <summary>Line and character of the caret, both 1-based as shown to a user.</summary>
        Public ReadOnly Property DisplayDocumentPosition As DocumentPosition
            Get
                Dim offset As Integer = _ed.CaretOffset
                Dim line As Integer = _ed.Document.LineOf(offset)
                Return New DocumentPosition(line + 1, offset - _ed.Document.Starts(line) + 1)
            End Get
        End Property
    End Class

    Public Class Renderer
        Public Property CurrentLineHighlightExtendsToMargins As Boolean
    End Class

    ''' <summary>A text editor: a multiline text box with its own undo/redo, a margin for line
    ''' numbers, changed-line and mark strips, and a language whose callbacks it calls.</summary>
    Public Class SyntaxEditor
        Inherits Control

        Friend ReadOnly Box As EditBox
        Private ReadOnly _margin As LineMargin
        Private WithEvents _ticker As New Timer With {.Interval = 200}
        Private _batch As Boolean
        Private _selStart As Integer = -1
        Private _selLength As Integer = -1
        Private _firstVisible As Integer = -1
        Private _lastEdit As DateTime
        Private _lastKey As Keys
        Private _wrap As WordWrapType
        Private _numbers As Boolean
        Private _highlight As Boolean
        Private _marginWidth As Integer

        Public Event SelectionChanged As EventHandler
        Public Event KeyTyping As EventHandler(Of KeyTypingEventArgs)
        Public Event KeyTyped As EventHandler(Of KeyTypedEventArgs)

        Public ReadOnly Property Document As Document
        Public ReadOnly Property SelectedView As EditorView
        Public ReadOnly Property Caret As Caret
        Public ReadOnly Property IntelliPrompt As IntelliPrompt
        Public ReadOnly Property PrintSettings As PrintSettings
        Public ReadOnly Property RendererResolved As New Renderer
        ''' <summary>Typed characters replace the one after the caret; the Insert key flips it.</summary>
        Public Property OverwriteMode As Boolean
        ' Kept as set; the text box draws no guides or wrap glyphs.
        Public Property IndentationGuidesVisible As Boolean = True
        Public Property WordWrapGlyphVisible As Boolean
        Public Property SplitType As SyntaxEditorSplitType

        Public Sub New()
            Document = New Document(Me)
            SelectedView = New EditorView(Me)
            Caret = New Caret(Me)
            IntelliPrompt = New IntelliPrompt(Me)
            PrintSettings = New PrintSettings(Me)
            ' The text is drawn by a plain text box in one font and one color, unlike
            ' SyntaxEditor, which colors the text by the tokens of the document's language.
            Box = New EditBox(Me) With {.Multiline = True, .AcceptsTab = True, .AcceptsReturn = True, .MaxLength = 0,
                .BorderStyle = BorderStyle.None, .AutoSize = False, .ScrollBars = ScrollBars.Both, .WordWrap = False, .HideSelection = False}
            _margin = New LineMargin(Me) With {.Visible = False}
            Box.ContextMenu = Nothing ' no Mono text box menu: the program shows its own on MouseUp
            Controls.Add(Box)
            Controls.Add(_margin)
            Font = New Font(FontFamily.GenericMonospace, 10)
            AddHandler Box.TextChanged, Sub(s, e) If Not _batch Then Commit(True)
            AddHandler Box.KeyDown, AddressOf OnBoxKeyDown
            AddHandler Box.KeyPress, AddressOf OnBoxKeyPress
            AddHandler Box.KeyUp, Sub(s, e) CheckSelection()
            AddHandler Box.GotFocus, AddressOf OnBoxGotFocus
            AddHandler Box.MouseDown, Sub(s, e) OnMouseDown(Moved(e))
            AddHandler Box.MouseUp, AddressOf OnBoxMouseUp
            AddHandler Box.MouseMove, Sub(s, e) If e.Button <> MouseButtons.None Then CheckSelection()
        End Sub

        Public Overrides Property Text As String
            Get
                Return Document.Text
            End Get
            Set(value As String)
                LoadText(value)
            End Set
        End Property

        Public Property LineNumberMarginVisible As Boolean
            Get
                Return _numbers
            End Get
            Set(value As Boolean)
                _numbers = value
                UpdateMargin()
            End Set
        End Property

        ''' <summary>Shows the caret's line in the margin with a highlight.</summary>
        Public Property CurrentLineHighlightingVisible As Boolean
            Get
                Return _highlight
            End Get
            Set(value As Boolean)
                _highlight = value
                _margin.Invalidate()
            End Set
        End Property

        Public Property WordWrap As WordWrapType
            Get
                Return _wrap
            End Get
            Set(value As WordWrapType)
                _wrap = value
                ' Word and Character both switch on the text box's own wrapping at word
                ' boundaries, so Character mode does not break lines between any two characters as
                ' it does in SyntaxEditor.
                Box.WordWrap = value <> WordWrapType.None
                Box.ScrollBars = If(Box.WordWrap, ScrollBars.Vertical, ScrollBars.Both)
                _margin.Invalidate()
            End Set
        End Property

        Public Sub Print(showDialog As Boolean, showStatus As Boolean)
            Dim pd As PrintDocument = PrintSettings.PrintDocument
            pd.PrintController = If(showStatus, New PrintControllerWithStatusDialog(New StandardPrintController()), New StandardPrintController())
            If showDialog Then
                Using dlg As New PrintDialog With {.Document = pd, .UseEXDialog = True}
                    If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                End Using
            End If
            ' With no printer installed nothing prints; it is said, as Windows' print dialog does.
            If Not pd.PrinterSettings.IsValid Then
                MessageBox.Show(FindForm(), "No printers are installed.", "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            pd.Print()
        End Sub

        Public Sub PrintPreview()
            Using dlg As New PrintPreviewDialog With {.Document = PrintSettings.PrintDocument, .Width = 800, .Height = 600}
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        Public Sub ShowPageSetupForm(owner As IWin32Window)
            Using dlg As New PageSetupDialog With {.Document = PrintSettings.PrintDocument}
                dlg.ShowDialog(owner)
            End Using
        End Sub

        Friend ReadOnly Property CaretOffset As Integer
            Get
                Return Box.SelectionStart + Box.SelectionLength
            End Get
        End Property

        Friend Sub LoadText(value As String)
            _batch = True
            Box.Text = If(value, "")
            Box.Select(0, 0)
            _batch = False
            Document.Reset(Box.Text)
            AfterChange()
        End Sub

        ''' <summary>Replaces [start, start+length) by text through the text box, as one step.</summary>
        Friend Sub EditRange(start As Integer, length As Integer, text As String, record As Boolean)
            _batch = True
            Box.Select(start, length)
            Box.SelectedText = text
            _batch = False
            Commit(record)
            SelectRange(start + text.Length, 0)
        End Sub

        Friend Sub SelectRange(start As Integer, length As Integer)
            Box.Select(start, length)
            Box.ScrollToCaret()
            CheckSelection()
        End Sub

        ' Takes the text box's text into the document as one edit (the span that differs).
        Private Sub Commit(record As Boolean)
            Dim oldT As String = Document.Text
            Dim newT As String = Box.Text
            If oldT = newT Then Return
            Dim p As Integer = 0
            Dim max As Integer = Math.Min(oldT.Length, newT.Length)
            Do While p < max AndAlso oldT(p) = newT(p) : p += 1 : Loop
            Dim s As Integer = 0
            Do While s < max - p AndAlso oldT(oldT.Length - 1 - s) = newT(newT.Length - 1 - s) : s += 1 : Loop
            Document.Apply(newT, p, oldT.Substring(p, oldT.Length - p - s), newT.Substring(p, newT.Length - p - s), record)
            AfterChange()
        End Sub

        Private Sub AfterChange()
            _lastEdit = Now
            UpdateMargin()
            OnTextChanged(EventArgs.Empty)
            CheckSelection()
        End Sub

        Friend Sub CheckSelection()
            If Box.SelectionStart = _selStart AndAlso Box.SelectionLength = _selLength Then Return
            _selStart = Box.SelectionStart
            _selLength = Box.SelectionLength
            IntelliPrompt.MemberList.CaretMoved(CaretOffset)
            _margin.Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs) Handles _ticker.Tick
            CheckSelection()
            Dim first As Integer = Box.GetCharIndexFromPosition(New Point(1, 1))
            If first <> _firstVisible Then
                _firstVisible = first
                _margin.Invalidate()
            End If
            If Document.TokensDirty AndAlso (Now - _lastEdit).TotalMilliseconds > 400 Then Document.UpdateOutlining()
        End Sub

        Private Sub OnBoxKeyDown(sender As Object, e As KeyEventArgs)
            _lastKey = e.KeyData
            If e.KeyCode = Keys.ShiftKey OrElse e.KeyCode = Keys.ControlKey OrElse e.KeyCode = Keys.Menu Then Return
            Dim args As New KeyTypingEventArgs(e.KeyData)
            RaiseEvent KeyTyping(Me, args)
            ' Ctrl+Alt keys are no editor command (Mono's text box would take Ctrl+Alt+A as select all).
            e.SuppressKeyPress = args.Cancel
            e.Handled = args.Cancel OrElse (e.Control AndAlso e.Alt)
        End Sub

        Private Sub OnBoxKeyPress(sender As Object, e As KeyPressEventArgs)
            If OverwriteMode AndAlso Not Char.IsControl(e.KeyChar) AndAlso Box.SelectionLength = 0 Then
                Dim p As Integer = Box.SelectionStart
                If p < Document.Length AndAlso Document.Text(p) <> vbCr AndAlso Document.Text(p) <> vbLf Then Box.SelectionLength = 1
            End If
        End Sub

        ' Called by the text box after it took a typed character: KeyTyped, member list, triggers.
        Friend Sub AfterCharTyped(ch As Char)
            CheckSelection()
            RaiseEvent KeyTyped(Me, New KeyTypedEventArgs(ch, _lastKey))
            IntelliPrompt.MemberList.CharTyped(ch)
            Dim lang As XmlDynamicSyntaxLanguage = Document.Language
            If lang Is Nothing Then Return
            For Each t As Trigger In lang.Triggers.ToArray()
                If t.Characters.IndexOf(ch) >= 0 Then lang.ActivateTrigger(Me, New TriggerEventArgs(t))
            Next
        End Sub

        Friend Function HandleCommandKey(keyData As Keys) As Boolean
            If IntelliPrompt.MemberList.HandleKey(keyData) Then Return True
            Select Case keyData
                Case Keys.Control Or Keys.Z
                    Document.UndoRedo.Undo()
                    Return True
                Case Keys.Control Or Keys.Y
                    Document.UndoRedo.Redo()
                    Return True
                Case Keys.Insert
                    OverwriteMode = Not OverwriteMode
                Case Keys.Tab
                    If Not Document.AutoConvertTabsToSpaces Then Return False
                    Dim column As Integer = Box.SelectionStart - Document.Starts(Document.LineOf(Box.SelectionStart))
                    SelectedView.SelectedText = New String(" "c, 4 - column Mod 4)
                    Return True
            End Select
            Return False
        End Function

        ' GotFocus is raised when the inner text box gets the focus.
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If Box.CanFocus Then Box.Focus() Else MyBase.OnGotFocus(e)
        End Sub

        Private Sub OnBoxGotFocus(sender As Object, e As EventArgs)
            MyBase.OnGotFocus(e)
        End Sub

        Private Sub OnBoxMouseUp(sender As Object, e As MouseEventArgs)
            CheckSelection()
            OnMouseUp(Moved(e))
        End Sub

        Private Function Moved(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + Box.Left, e.Y + Box.Top, e.Delta)
        End Function

        ' A context menu set on the editor belongs to the text box, where the clicks land.
        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Box.ContextMenuStrip = ContextMenuStrip
        End Sub

        Protected Overrides Sub OnContextMenuChanged(e As EventArgs)
            MyBase.OnContextMenuChanged(e)
            Box.ContextMenu = ContextMenu
        End Sub

        ' Laid out by hand: Mono gives a docked multiline text box in a plain Control one line of height.
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            _margin.SetBounds(0, 0, _marginWidth, Height)
            Box.SetBounds(_marginWidth, 0, Math.Max(0, Width - _marginWidth), Height)
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateMargin()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _ticker.Start()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _ticker.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' Top-left of the character at offset in text box coordinates (also past the last character).
        Friend Function PointAt(offset As Integer) As Point
            Dim t As String = Document.Text
            If offset < t.Length OrElse t.Length = 0 Then Return Box.GetPositionFromCharIndex(offset)
            Dim last As Char = t(t.Length - 1)
            If last = vbLf OrElse last = vbCr Then
                Dim p As Point = PointAt(Document.Starts(Document.Starts.Count - 2))
                Return New Point(p.X, p.Y + Font.Height)
            End If
            Dim q As Point = Box.GetPositionFromCharIndex(t.Length - 1)
            Return New Point(q.X + TextRenderer.MeasureText(last.ToString(), Font, Size.Empty, TextFormatFlags.NoPadding).Width, q.Y)
        End Function

        Friend Sub UpdateMargin()
            Dim w As Integer = 0
            If _numbers Then w = TextRenderer.MeasureText(New String("9"c, Math.Max(2, Document.Starts.Count.ToString().Length)), Font).Width + 8
            If Document.LineModificationMarkingEnabled Then w += 6
            _marginWidth = w
            _margin.Visible = w > 0
            _margin.Invalidate()
            PerformLayout()
        End Sub

        Friend Sub PaintMargin(g As Graphics)
            Dim doc As Document = Document
            Dim h As Integer = Font.Height
            Dim marked As New HashSet(Of Integer)
            For Each layer As SpanIndicatorLayer In doc.SpanIndicatorLayers
                For Each ind As SpanIndicator In layer.Indicators
                    marked.Add(doc.LineOf(ind.StartOffset))
                Next
            Next
            Dim bottom As Integer = Box.ClientSize.Height - If(Box.WordWrap, 0, SystemInformation.HorizontalScrollBarHeight)
            g.SetClip(New Rectangle(0, 0, _margin.Width, bottom))
            Dim caretLine As Integer = doc.LineOf(CaretOffset)
            Dim line As Integer = doc.LineOf(Box.GetCharIndexFromPosition(New Point(1, 1)))
            Do While line < doc.Starts.Count
                Dim y As Integer = PointAt(doc.Starts(line)).Y
                If y > bottom Then Exit Do
                If line = caretLine AndAlso _highlight Then g.FillRectangle(Brushes.LightSteelBlue, 0, y, _margin.Width, h)
                If marked.Contains(line) Then g.FillRectangle(Brushes.DodgerBlue, 0, y + 2, 3, h - 4)
                If doc.LineModificationMarkingEnabled AndAlso doc.LineFlags(line) Then g.FillRectangle(Brushes.Gold, _margin.Width - 5, y, 4, h)
                If _numbers Then
                    TextRenderer.DrawText(g, (line + 1).ToString(), Font, New Rectangle(0, y, _margin.Width - If(doc.LineModificationMarkingEnabled, 8, 3), h),
                        Color.Teal, TextFormatFlags.Right Or TextFormatFlags.NoPadding)
                End If
                line += 1
            Loop
        End Sub
    End Class

    ''' <summary>The inner text box: hands command keys and typed characters to the editor.</summary>
    Friend Class EditBox
        Inherits TextBox
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If _ed.HandleCommandKey(keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = &H102 Then _ed.AfterCharTyped(ChrW(m.WParam.ToInt32()))
        End Sub
    End Class

    Friend Class LineMargin
        Inherits Control
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.FromArgb(244, 244, 244)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _ed.PaintMargin(e.Graphics)
        End Sub
    End Class

    ''' <summary>The editor's one view: selection, clipboard, line commands and find.</summary>
    Public Class EditorView
        Private ReadOnly _ed As SyntaxEditor
        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property FindReplace As ViewFindReplace

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
            Selection = New Selection(editor)
            FindReplace = New ViewFindReplace(editor)
        End Sub

        ''' <summary>Setting it replaces the selection, or inserts at the caret.</summary>
        Public Property SelectedText As String
            Get
                Return _ed.Document.Text.Substring(Selection.StartOffset, Selection.Length)
            End Get
            Set(value As String)
                _ed.EditRange(Selection.StartOffset, Selection.Length, If(value, ""), True)
            End Set
        End Property

        Public Sub CutToClipboard()
            If Selection.Length = 0 Then Return
            Clipboard.SetText(SelectedText)
            SelectedText = ""
        End Sub

        Public Sub PasteFromClipboard()
            If Clipboard.ContainsText() Then SelectedText = Clipboard.GetText()
        End Sub

        ''' <summary>Deletes the selection, or the character (or line break) after the caret.</summary>
        Public Sub Delete()
            Dim s As Integer = Selection.StartOffset
            Dim l As Integer = Selection.Length
            If l = 0 AndAlso s < _ed.Document.Length Then l = If(String.CompareOrdinal(_ed.Document.Text, s, vbCrLf, 0, 2) = 0, 2, 1)
            If l > 0 Then _ed.EditRange(s, l, "", True)
        End Sub

        ''' <summary>Deletes the caret's line with its line break.</summary>
        Public Sub DeleteLine()
            Dim d As Document = _ed.Document
            Dim line As Integer = d.LineOf(_ed.CaretOffset)
            Dim s As Integer = d.Starts(line)
            Dim e As Integer = If(line + 1 < d.Starts.Count, d.Starts(line + 1), d.Length)
            If line + 1 >= d.Starts.Count AndAlso line > 0 Then s = d.LineEnd(line - 1)
            If e > s Then _ed.EditRange(s, e - s, "", True)
        End Sub

        ''' <summary>Deletes the blank (white-space only) lines among the selected lines, or in the
        ''' whole document when nothing is selected.</summary>
        Public Sub DeleteBlankLines()
            Dim d As Document = _ed.Document
            Dim first As Integer = 0
            Dim last As Integer = d.Starts.Count - 1
            If Selection.Length > 0 Then
                first = d.LineOf(Selection.StartOffset)
                last = d.LineOf(Selection.EndOffset)
            End If
            Dim lines As List(Of String) = d.Lines
            Dim sb As New System.Text.StringBuilder()
            For i As Integer = first To last
                Dim e As Integer = If(i + 1 < d.Starts.Count, d.Starts(i + 1), d.Length)
                If lines(i).Trim() <> "" Then sb.Append(d.Text, d.Starts(i), e - d.Starts(i))
            Next
            Dim s As Integer = d.Starts(first)
            Dim len As Integer = If(last + 1 < d.Starts.Count, d.Starts(last + 1), d.Length) - s
            If sb.ToString() <> d.Text.Substring(s, len) Then _ed.EditRange(s, len, sb.ToString(), True)
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        Public ReadOnly Property StartOffset As Integer
            Get
                Return _ed.Box.SelectionStart
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return _ed.Box.SelectionLength
            End Get
        End Property

        Public ReadOnly Property EndOffset As Integer
            Get
                Return StartOffset + Length
            End Get
        End Property
    End Class

    ''' <summary>Find, mark and replace from the view's caret.</summary>
    Public Class ViewFindReplace
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        ''' <summary>Selects the next match after the selection; past the document end it goes on
        ''' from the start and sets PastDocumentEnd.</summary>
        Public Function Find(options As FindReplaceOptions) As FindReplaceResultSet
            Dim r As New FindReplaceResultSet
            Dim t As String = _ed.Document.Text
            Dim i As Integer = FindReplaceResultSet.FindFrom(t, options, _ed.CaretOffset)
            If i < 0 Then
                r.PastDocumentEnd = True
                i = FindReplaceResultSet.FindFrom(t, options, 0)
            End If
            If i >= 0 Then
                r.Add(New FindReplaceResult(i, options.FindText.Length))
                _ed.SelectRange(i, options.FindText.Length)
            End If
            Return r
        End Function

        ''' <summary>Marks every match with an indicator of the given type, in a layer of that name.</summary>
        Public Function MarkAll(options As FindReplaceOptions, indicatorType As Type) As FindReplaceResultSet
            Dim r As FindReplaceResultSet = FindReplaceResultSet.Matches(_ed.Document.Text, options)
            If r.Count = 0 Then Return r
            Dim layers As List(Of SpanIndicatorLayer) = _ed.Document.SpanIndicatorLayers
            Dim layer As SpanIndicatorLayer = layers.Find(Function(x) x.Key = indicatorType.Name)
            If layer Is Nothing Then
                layer = New SpanIndicatorLayer(indicatorType.Name)
                layers.Add(layer)
            End If
            For Each m As FindReplaceResult In r
                If layer.Indicators.Exists(Function(x) x.StartOffset = m.StartOffset AndAlso x.Length = m.Length) Then Continue For
                Dim ind As SpanIndicator = CType(Activator.CreateInstance(indicatorType), SpanIndicator)
                ind.StartOffset = m.StartOffset
                ind.Length = m.Length
                layer.Indicators.Add(ind)
            Next
            _ed.UpdateMargin()
            Return r
        End Function

        ''' <summary>Replaces the next match from the selection start (a selected match first) and
        ''' selects the match after it.</summary>
        Public Function Replace(options As FindReplaceOptions) As FindReplaceResultSet
            Dim r As New FindReplaceResultSet
            Dim t As String = _ed.Document.Text
            Dim i As Integer = FindReplaceResultSet.FindFrom(t, options, _ed.Box.SelectionStart)
            If i < 0 Then
                r.PastDocumentEnd = True
                i = FindReplaceResultSet.FindFrom(t, options, 0)
            End If
            If i < 0 Then Return r
            _ed.EditRange(i, options.FindText.Length, options.ReplaceText, True)
            r.Add(New FindReplaceResult(i, options.ReplaceText.Length))
            Dim n As Integer = FindReplaceResultSet.FindFrom(_ed.Document.Text, options, i + options.ReplaceText.Length)
            If n >= 0 Then _ed.SelectRange(n, options.FindText.Length)
            Return r
        End Function
    End Class
End Namespace
