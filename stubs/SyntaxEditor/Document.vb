' Stand-in for ActiproSoftware SyntaxEditor: the document, its undo/redo, find/replace and indicators (written for Webstract from its callers; not the vendor's code)
Namespace ActiproSoftware.SyntaxEditor

    Public Enum LineTerminator
        CarriageReturnNewline = 0
        Newline = 1
        CarriageReturn = 2
    End Enum

    ''' <summary>The text of one editor. The inner text box holds the characters; this class keeps
    ''' what goes with them: undo history, modified flags per line, indicators, language, outlining.</summary>
    Public Class Document
        Private ReadOnly _ed As SyntaxEditor
        Private _text As String = ""
        Friend Starts As New List(Of Integer) From {0}
        Friend LineFlags As New List(Of Boolean) From {False}
        Friend OutliningNodes As New List(Of OutliningNode)
        Friend TokensDirty As Boolean
        Private _marking As Boolean

        Public Property Modified As Boolean
        Public Property AutoConvertTabsToSpaces As Boolean
        Public ReadOnly Property Language As XmlDynamicSyntaxLanguage
        Public ReadOnly Property UndoRedo As UndoRedoManager
        Public ReadOnly Property FindReplace As DocumentFindReplace
        ' Line numbers (0-based) carrying an indicator; nothing in Webstract adds one.
        Public ReadOnly Property LineIndicators As New List(Of Integer)
        Public ReadOnly Property SpanIndicatorLayers As New List(Of SpanIndicatorLayer)

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
            UndoRedo = New UndoRedoManager(editor)
            FindReplace = New DocumentFindReplace(editor)
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _ed.LoadText(value)
            End Set
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return _text.Length
            End Get
        End Property

        ''' <summary>The lines without their terminators (a text ending in a line break has an empty last line).</summary>
        Public ReadOnly Property Lines As List(Of String)
            Get
                Dim result As New List(Of String)
                For i As Integer = 0 To Starts.Count - 1
                    result.Add(_text.Substring(Starts(i), LineEnd(i) - Starts(i)))
                Next
                Return result
            End Get
        End Property

        ''' <summary>Marks changed lines in the margin (a yellow strip) when on.</summary>
        Public Property LineModificationMarkingEnabled As Boolean
            Get
                Return _marking
            End Get
            Set(value As Boolean)
                If value = _marking Then Return
                _marking = value
                _ed.UpdateMargin()
            End Set
        End Property

        ''' <summary>Writes the text with every line break turned into the given terminator.</summary>
        Public Sub SaveFile(path As String, terminator As LineTerminator)
            Dim lt As String = If(terminator = LineTerminator.Newline, vbLf, If(terminator = LineTerminator.CarriageReturn, vbCr, vbCrLf))
            File.WriteAllText(path, System.Text.RegularExpressions.Regex.Replace(_text, "\r\n|\r|\n", lt))
        End Sub

        ''' <summary>Reads a language definition (see langs\*.xml) and makes it this document's language.
        ''' Only plain definitions exist here, so the encryption flag is not used.</summary>
        Public Sub LoadLanguageFromXml(path As String, encryption As Integer)
            _Language = XmlDynamicSyntaxLanguage.Load(path)
            UpdateOutlining()
        End Sub

        ' Offset just before the terminator of line i.
        Friend Function LineEnd(i As Integer) As Integer
            If i + 1 >= Starts.Count Then Return _text.Length
            Dim e As Integer = Starts(i + 1) - 1
            If e > Starts(i) AndAlso _text(e) = vbLf AndAlso _text(e - 1) = vbCr Then e -= 1
            Return e
        End Function

        Friend Function LineOf(offset As Integer) As Integer
            Dim i As Integer = Starts.BinarySearch(offset)
            Return Math.Max(0, If(i >= 0, i, (Not i) - 1))
        End Function

        ' Takes a new text after an edit of [offset, offset+removed) by inserted, keeping lines,
        ' line flags and indicators in step.
        Friend Sub Apply(newText As String, offset As Integer, removed As String, inserted As String, record As Boolean)
            Dim line As Integer = LineOf(offset)
            _text = newText
            Starts = New List(Of Integer) From {0}
            For i As Integer = 0 To newText.Length - 1
                Dim c As Char = newText(i)
                If c = vbLf OrElse (c = vbCr AndAlso (i + 1 >= newText.Length OrElse newText(i + 1) <> vbLf)) Then Starts.Add(i + 1)
            Next
            Dim gone As Integer = Math.Min(CountBreaks(removed), LineFlags.Count - line - 1)
            LineFlags.RemoveRange(line + 1, Math.Max(gone, 0))
            LineFlags.InsertRange(line + 1, Enumerable.Repeat(True, CountBreaks(inserted)))
            LineFlags(line) = True
            Do While LineFlags.Count < Starts.Count : LineFlags.Add(False) : Loop
            If LineFlags.Count > Starts.Count Then LineFlags.RemoveRange(Starts.Count, LineFlags.Count - Starts.Count)
            For Each layer As SpanIndicatorLayer In SpanIndicatorLayers
                For Each ind As SpanIndicator In layer.Indicators.ToArray()
                    If ind.StartOffset >= offset + removed.Length Then
                        ind.StartOffset += inserted.Length - removed.Length
                    ElseIf ind.StartOffset + ind.Length > offset Then
                        layer.Indicators.Remove(ind)
                    End If
                Next
            Next
            If record Then UndoRedo.Record(offset, removed, inserted)
            Modified = True
            TokensDirty = True
        End Sub

        ' A fresh text (Text set): no history, no changed lines, no marks.
        Friend Sub Reset(newText As String)
            SpanIndicatorLayers.Clear()
            Apply(newText, 0, "", "", False)
            LineFlags = Enumerable.Repeat(False, Starts.Count).ToList()
            UndoRedo.Clear()
        End Sub

        Private Shared Function CountBreaks(s As String) As Integer
            Return s.Length - s.Replace(vbCrLf, " ").Replace(vbCr, "").Replace(vbLf, "").Length
        End Function

        ' Runs the language's tokenizer and builds outlining nodes through its callbacks.
        Friend Sub UpdateOutlining()
            TokensDirty = False
            OutliningNodes.Clear()
            If Language Is Nothing Then Return
            Dim tokens As List(Of IToken) = Language.Tokenize(_text)
            Dim stream As New TokenStream(tokens)
            Dim open As New List(Of OutliningNode)
            For i As Integer = 0 To tokens.Count - 1
                Dim key As String = Nothing
                Dim action As OutliningNodeAction = OutliningNodeAction.None
                stream.Position = i
                Language.GetTokenOutliningAction(stream, key, action)
                If action = OutliningNodeAction.Start Then
                    open.Add(New OutliningNode(key, tokens(i).StartOffset))
                ElseIf action = OutliningNodeAction.End Then
                    Dim j As Integer = open.FindLastIndex(Function(n) n.ParseData.Key = key)
                    If j >= 0 Then
                        Dim node As OutliningNode = open(j)
                        open.RemoveRange(j, open.Count - j)
                        node.EndOffset = tokens(i).StartOffset + tokens(i).Length
                        Language.SetOutliningNodeCollapsedText(node)
                        OutliningNodes.Add(node)
                    End If
                End If
            Next
        End Sub
    End Class

    ''' <summary>Multi-level undo/redo of the document's edits.</summary>
    Public Class UndoRedoManager
        Private Class EditStep
            Public Offset As Integer
            Public Removed As String
            Public Inserted As String
        End Class

        Private ReadOnly _ed As SyntaxEditor
        Private ReadOnly _undo As New Stack(Of EditStep)
        Private ReadOnly _redo As New Stack(Of EditStep)

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return _undo.Count > 0
            End Get
        End Property

        Public ReadOnly Property CanRedo As Boolean
            Get
                Return _redo.Count > 0
            End Get
        End Property

        Public Sub Undo()
            If Not CanUndo Then Return
            Dim s As EditStep = _undo.Pop()
            _ed.EditRange(s.Offset, s.Inserted.Length, s.Removed, False)
            _redo.Push(s)
        End Sub

        Public Sub Redo()
            If Not CanRedo Then Return
            Dim s As EditStep = _redo.Pop()
            _ed.EditRange(s.Offset, s.Removed.Length, s.Inserted, False)
            _undo.Push(s)
        End Sub

        Friend Sub Clear()
            _undo.Clear()
            _redo.Clear()
        End Sub

        ' Consecutive typed characters on one line become one step.
        Friend Sub Record(offset As Integer, removed As String, inserted As String)
            _redo.Clear()
            If _undo.Count > 0 Then
                Dim last As EditStep = _undo.Peek()
                If removed = "" AndAlso last.Removed = "" AndAlso inserted.Length = 1 AndAlso last.Offset + last.Inserted.Length = offset _
                    AndAlso inserted <> vbLf AndAlso inserted <> vbCr AndAlso Not last.Inserted.EndsWith(vbLf) Then
                    last.Inserted &= inserted
                    Return
                End If
            End If
            _undo.Push(New EditStep With {.Offset = offset, .Removed = removed, .Inserted = inserted})
        End Sub
    End Class

    Public Class FindReplaceOptions
        Public Property FindText As String = ""
        Public Property ReplaceText As String = ""
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
    End Class

    Public Class FindReplaceResult
        Public ReadOnly StartOffset As Integer
        Public ReadOnly Length As Integer

        Friend Sub New(start As Integer, len As Integer)
            StartOffset = start
            Length = len
        End Sub
    End Class

    ''' <summary>The matches found, marked or replaced by one call.</summary>
    Public Class FindReplaceResultSet
        Inherits List(Of FindReplaceResult)
        ' True when the search ran past the end of the document and went on from its start.
        Public Property PastDocumentEnd As Boolean

        ' Offset of the first match at or after from, -1 if none.
        Friend Shared Function FindFrom(text As String, o As FindReplaceOptions, from As Integer) As Integer
            If String.IsNullOrEmpty(o.FindText) Then Return -1
            Dim cmp As StringComparison = If(o.MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim i As Integer = from
            Do While i <= text.Length
                i = text.IndexOf(o.FindText, i, cmp)
                If i < 0 Then Return -1
                If Not o.MatchWholeWord OrElse (Not IsWordChar(text, i - 1) AndAlso Not IsWordChar(text, i + o.FindText.Length)) Then Return i
                i += 1
            Loop
            Return -1
        End Function

        Friend Shared Function Matches(text As String, o As FindReplaceOptions) As FindReplaceResultSet
            Dim r As New FindReplaceResultSet
            Dim i As Integer = FindFrom(text, o, 0)
            Do While i >= 0
                r.Add(New FindReplaceResult(i, o.FindText.Length))
                i = FindFrom(text, o, i + o.FindText.Length)
            Loop
            Return r
        End Function

        Private Shared Function IsWordChar(t As String, i As Integer) As Boolean
            Return i >= 0 AndAlso i < t.Length AndAlso (Char.IsLetterOrDigit(t(i)) OrElse t(i) = "_"c)
        End Function
    End Class

    ''' <summary>Find/replace over the whole document.</summary>
    Public Class DocumentFindReplace
        Private ReadOnly _ed As SyntaxEditor

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        ''' <summary>Replaces every match in one undoable step.</summary>
        Public Function ReplaceAll(options As FindReplaceOptions) As FindReplaceResultSet
            Dim text As String = _ed.Document.Text
            Dim found As FindReplaceResultSet = FindReplaceResultSet.Matches(text, options)
            If found.Count = 0 Then Return found
            Dim sb As New System.Text.StringBuilder()
            Dim pos As Integer = 0
            For Each m As FindReplaceResult In found
                sb.Append(text, pos, m.StartOffset - pos).Append(options.ReplaceText)
                pos = m.StartOffset + m.Length
            Next
            sb.Append(text, pos, text.Length - pos)
            _ed.EditRange(0, text.Length, sb.ToString(), True)
            Return found
        End Function

        ''' <summary>Removes the marks that MarkAll left.</summary>
        Public Sub ClearSpanIndicatorMarks()
            _ed.Document.SpanIndicatorLayers.Clear()
            _ed.UpdateMargin()
        End Sub
    End Class

    Public Class SpanIndicator
        Public Property StartOffset As Integer
        Public Property Length As Integer
    End Class

    ''' <summary>The indicator type Webstract marks its matches with.</summary>
    Public Class CurrentStatementSpanIndicator
        Inherits SpanIndicator
    End Class

    Public Class SpanIndicatorLayer
        Public ReadOnly Property Key As String
        Public ReadOnly Property Indicators As New List(Of SpanIndicator)

        Friend Sub New(key As String)
            Me.Key = key
        End Sub
    End Class
End Namespace
