' Stand-in for ActiproSoftware SyntaxEditor: languages, their tokens, triggers and outlining (written for Webstract from its callers; not the vendor's code)
Namespace ActiproSoftware.SyntaxEditor

    Public Enum OutliningNodeAction
        None = 0
        Start = 1
        [End] = 2
    End Enum

    ''' <summary>Flags a token can carry for the outlining callback to look at neighbours.</summary>
    <Flags>
    Public Enum LexicalParseFlags
        None = 0
        LookBehind = 64
        LookAhead = 128
    End Enum

    Public Class LexicalState
        Public ReadOnly Property Key As String

        Friend Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    Public Interface IToken
        ReadOnly Property Key As String
        ReadOnly Property LexicalState As LexicalState
        ReadOnly Property Language As XmlDynamicSyntaxLanguage
        ReadOnly Property StartOffset As Integer
        ReadOnly Property Length As Integer
        Function HasFlag(flag As LexicalParseFlags) As Boolean
    End Interface

    Friend Class Token
        Implements IToken
        Friend Text As String
        Friend Flags As LexicalParseFlags
        Public ReadOnly Property Key As String Implements IToken.Key
        Public ReadOnly Property LexicalState As LexicalState Implements IToken.LexicalState
        Public ReadOnly Property Language As XmlDynamicSyntaxLanguage Implements IToken.Language
        Public ReadOnly Property StartOffset As Integer Implements IToken.StartOffset
        Public ReadOnly Property Length As Integer Implements IToken.Length

        Friend Sub New(language As XmlDynamicSyntaxLanguage, key As String, state As LexicalState, text As String, start As Integer, length As Integer)
            Me.Language = language
            Me.Key = key
            LexicalState = state
            Me.Text = text.Substring(start, length)
            StartOffset = start
            Me.Length = length
        End Sub

        Public Function HasFlag(flag As LexicalParseFlags) As Boolean Implements IToken.HasFlag
            Return (Flags And flag) = flag
        End Function
    End Class

    ''' <summary>The document's tokens with a read position.</summary>
    Public Class TokenStream
        Private ReadOnly _tokens As List(Of IToken)
        Public Property Position As Integer

        Friend Sub New(tokens As List(Of IToken))
            _tokens = tokens
        End Sub

        Public ReadOnly Property IsDocumentEnd As Boolean
            Get
                Return Position >= _tokens.Count
            End Get
        End Property

        Public Function Peek() As IToken
            Return If(IsDocumentEnd, Nothing, _tokens(Position))
        End Function

        Public Function Read() As IToken
            Dim t As IToken = Peek()
            If t IsNot Nothing Then Position += 1
            Return t
        End Function

        ''' <summary>Moves back one token and returns it.</summary>
        Public Function ReadReverse() As IToken
            If Position = 0 Then Return Nothing
            Position -= 1
            Return _tokens(Position)
        End Function
    End Class

    Public Class OutliningNodeParseData
        Public ReadOnly Property Key As String

        Friend Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>A foldable range of the document, from a Start token to its End token.</summary>
    Public Class OutliningNode
        Public ReadOnly Property ParseData As OutliningNodeParseData
        Public Property CollapsedText As String = "..."
        Public ReadOnly Property StartOffset As Integer
        Public Property EndOffset As Integer

        Friend Sub New(key As String, start As Integer)
            ParseData = New OutliningNodeParseData(key)
            StartOffset = start
        End Sub
    End Class

    ''' <summary>A trigger of a language definition: typing one of its characters activates it.</summary>
    Public Class Trigger
        Public ReadOnly Property Key As String
        Public ReadOnly Property Characters As String

        Friend Sub New(key As String, characters As String)
            Me.Key = key
            Me.Characters = If(characters, "")
        End Sub
    End Class

    Public Class TriggerEventArgs
        Inherits EventArgs
        Public ReadOnly Property Trigger As Trigger

        Friend Sub New(trigger As Trigger)
            Me.Trigger = trigger
        End Sub
    End Class

    ''' <summary>A language read from a definition file (langs\*.xml):
    ''' &lt;Language Key="..." CaseSensitive="false" Class="Namespace.Type, Assembly"&gt;
    ''' &lt;Trigger Key="..." Characters="..."/&gt; ... &lt;/Language&gt;.
    ''' Class is optional and names a subclass to create. The editor tokenizes the text as
    ''' markup (tags, attributes, text, comments) and calls the overridable callbacks.</summary>
    Public Class XmlDynamicSyntaxLanguage
        Private Shared ReadOnly DefaultState As New LexicalState("Default")
        Private Shared ReadOnly StartTagState As New LexicalState("StartTag")
        Private Shared ReadOnly EndTagState As New LexicalState("EndTag")
        Private Shared ReadOnly AttributeState As New LexicalState("Attribute")
        Private Shared ReadOnly CommentState As New LexicalState("Comment")

        Public ReadOnly Property Key As String
        Public ReadOnly Property CaseSensitive As Boolean
        Friend ReadOnly Triggers As New List(Of Trigger)

        Public Sub New()
            Me.New("XML", True)
        End Sub

        Public Sub New(key As String, caseSensitive As Boolean)
            Me.Key = key
            Me.CaseSensitive = caseSensitive
        End Sub

        Friend Shared Function Load(path As String) As XmlDynamicSyntaxLanguage
            If Not File.Exists(path) Then Throw New FileNotFoundException("Language definition not found: " & path, path)
            Dim root As XElement = XDocument.Load(path).Root
            Dim key As String = CStr(root.Attribute("Key"))
            Dim caseSensitive As Boolean = CStr(root.Attribute("CaseSensitive")) = "true"
            Dim className As String = CStr(root.Attribute("Class"))
            Dim lang As XmlDynamicSyntaxLanguage
            If String.IsNullOrEmpty(className) Then
                lang = New XmlDynamicSyntaxLanguage(key, caseSensitive)
            Else
                lang = CType(Activator.CreateInstance(Type.GetType(className, True), key, caseSensitive), XmlDynamicSyntaxLanguage)
            End If
            For Each t As XElement In root.Elements("Trigger")
                lang.Triggers.Add(New Trigger(CStr(t.Attribute("Key")), CStr(t.Attribute("Characters"))))
            Next
            Return lang
        End Function

        ''' <summary>Outlines each element: its start tag name starts a node keyed by the name, the
        ''' matching end tag name ends it.</summary>
        Public Overridable Sub GetTokenOutliningAction(tokenStream As TokenStream, ByRef outliningNodeKey As String, ByRef outliningNodeAction As OutliningNodeAction)
            Dim token As Token = CType(tokenStream.Peek(), Token)
            If token.Key = "StartTagName" OrElse token.Key = "EndTagName" Then
                outliningNodeKey = If(CaseSensitive, token.Text, token.Text.ToLowerInvariant())
                outliningNodeAction = If(token.Key = "StartTagName", OutliningNodeAction.Start, OutliningNodeAction.End)
            End If
        End Sub

        Public Overridable Sub SetOutliningNodeCollapsedText(outliningNode As OutliningNode)
            outliningNode.CollapsedText = "<" & outliningNode.ParseData.Key & ">..."
        End Sub

        ''' <summary>A trigger passed on to the base closes any open member list.</summary>
        Protected Overridable Sub OnSyntaxEditorTriggerActivated(editor As SyntaxEditor, e As TriggerEventArgs)
            editor.IntelliPrompt.MemberList.Abort()
        End Sub

        Friend Sub ActivateTrigger(editor As SyntaxEditor, e As TriggerEventArgs)
            OnSyntaxEditorTriggerActivated(editor, e)
        End Sub

        ''' <summary>
        ''' Every language in this stub tokenizes its text as markup, whatever its definition file
        ''' holds, unlike SyntaxEditor, where the lexical states and patterns in the XML definition
        ''' drive the lexer.
        ''' </summary>
        Friend Function Tokenize(t As String) As List(Of IToken)
            Dim toks As New List(Of IToken)
            Dim i As Integer = 0
            Dim textStart As Integer = 0
            Do While i < t.Length
                Dim closing As Boolean = i + 1 < t.Length AndAlso t(i + 1) = "/"c
                Dim nameAt As Integer = If(closing, i + 2, i + 1)
                If t(i) = "<"c AndAlso String.CompareOrdinal(t, i, "<!--", 0, 4) = 0 Then
                    Add(toks, "Text", DefaultState, t, textStart, i)
                    Dim e As Integer = t.IndexOf("-->", i + 4, StringComparison.Ordinal)
                    e = If(e < 0, t.Length, e + 3)
                    Add(toks, "Comment", CommentState, t, i, e)
                    i = e
                    textStart = e
                ElseIf t(i) = "<"c AndAlso nameAt < t.Length AndAlso Char.IsLetter(t(nameAt)) Then
                    Add(toks, "Text", DefaultState, t, textStart, i)
                    Dim state As LexicalState = If(closing, EndTagState, StartTagState)
                    Add(toks, If(closing, "EndTagStart", "StartTagStart"), state, t, i, nameAt)
                    Dim j As Integer = nameAt
                    Do While j < t.Length AndAlso (Char.IsLetterOrDigit(t(j)) OrElse ":-_.".IndexOf(t(j)) >= 0) : j += 1 : Loop
                    Add(toks, If(closing, "EndTagName", "StartTagName"), state, t, nameAt, j)
                    Do While j < t.Length AndAlso t(j) <> ">"c
                        If Char.IsWhiteSpace(t(j)) Then
                            j += 1
                        ElseIf t(j) = "/"c AndAlso j + 1 < t.Length AndAlso t(j + 1) = ">"c Then
                            Exit Do
                        ElseIf t(j) = """"c OrElse t(j) = "'"c Then
                            Dim e As Integer = t.IndexOf(t(j), j + 1)
                            e = If(e < 0, t.Length, e + 1)
                            Add(toks, "AttributeValue", AttributeState, t, j, e)
                            j = e
                        ElseIf t(j) = "="c Then
                            Add(toks, "AttributeOperator", AttributeState, t, j, j + 1)
                            j += 1
                        Else
                            Dim s As Integer = j
                            Do While j < t.Length AndAlso Not Char.IsWhiteSpace(t(j)) AndAlso "=>""'".IndexOf(t(j)) < 0 : j += 1 : Loop
                            Add(toks, "Attribute", AttributeState, t, s, j)
                        End If
                    Loop
                    Dim tagEnd As Integer = If(j >= t.Length, j, If(t(j) = "/"c, j + 2, j + 1))
                    Add(toks, If(j < t.Length AndAlso t(j) = "/"c, "SelfClosingTagEnd", If(closing, "EndTagEnd", "StartTagEnd")), state, t, j, tagEnd)
                    i = tagEnd
                    textStart = tagEnd
                Else
                    i += 1
                End If
            Loop
            Add(toks, "Text", DefaultState, t, textStart, t.Length)
            Return toks
        End Function

        Private Sub Add(toks As List(Of IToken), key As String, state As LexicalState, t As String, start As Integer, [end] As Integer)
            If [end] > start Then toks.Add(New Token(Me, key, state, t, start, [end] - start))
        End Sub
    End Class
End Namespace
