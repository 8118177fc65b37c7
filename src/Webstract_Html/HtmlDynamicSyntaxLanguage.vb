' Supplies HTML-specific editing behaviour on top of the XML dynamic syntax language of the
' ActiproSoftware SyntaxEditor: outlining (folding) regions, IntelliPrompt member-list completion,
' and the text shown for collapsed regions. GetTokenOutliningAction maps a token to one of four
' start/end pairs, and each pair shares one node key. It can also cancel an outlining action it
' receives when a flagged token sits next to an attribute token. SetOutliningNodeCollapsedText
' later matches three of those same node keys to pick collapsed text, so a node key changed in one
' method must be changed in the other. OnSyntaxEditorTriggerActivated reads the code-completion
' checkbox, topic combo box and icon image list from
' ServiceLocator.getSettings().getCodecompletion() each time a trigger fires, then rebuilds and
' shows the editor's member list.
Imports System.Text
Imports ActiproSoftware.ComponentModel
Imports ActiproSoftware.Drawing
Imports ActiproSoftware.SyntaxEditor

Namespace Webstract_Html
    ''' <summary>
    ''' Sealed, so the HTML behaviour can't be refined further by subclassing. Whatever this class
    ''' doesn't override comes from XmlDynamicSyntaxLanguage unchanged.
    ''' </summary>
    Public NotInheritable Class HtmlDynamicSyntaxLanguage
        Inherits XmlDynamicSyntaxLanguage
        ''' <summary>
        ''' Adds no state of its own, so an instance built this way differs from its base only
        ''' through the overrides below.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates a new configuration for an HTML file format.
        ''' </summary>
        Public Sub New(key As String, caseSensitive As Boolean)
            ' Passes the key and case flag straight to the base; nothing here stores or checks
            ' them.
            MyBase.New(key, caseSensitive)
        End Sub


        ''' <summary>
        ''' Returns the outlining action for the given token.
        ''' </summary>
        ''' <param name="tokenStream">The <see cref="TokenStream" /> for the syntax language providing tokens.</param>
        ''' <param name="outliningNodeKey">Identifies the key of the outlining node.</param>
        ''' <param name="outliningNodeAction">Determines the outlining action taken for the specified token.</param>
        Public Overrides Sub GetTokenOutliningAction(tokenStream As TokenStream, ByRef outliningNodeKey As String, _
            ByRef outliningNodeAction As OutliningNodeAction)

            ' Peek returns the current token without moving the stream. The Else branch below may
            ' later move the position with ReadReverse or Read and doesn't restore it, so the
            ' caller sees the stream wherever this method leaves it.
            Dim token As IToken = tokenStream.Peek()

            ' The match text joins the token's language key and token key with a pipe, so the same
            ' token key from a different (for example embedded) language falls through to Case
            ' Else. Example: language key "A" with token key "B" gives "A|B", which matches only a
            ' Case string built the same way.
            Select Case token.Language.Key & "|" & token.Key
                ' The eight cases form four start/end pairs. Each pair uses one node key for both
                ' its Start and its End, which is what lets the editor pair a closing token with
                ' its opening one.
                Case StringLookup.GetString(-1050494106)
                    outliningNodeKey = StringLookup.GetString(-1050494141)
                    outliningNodeAction = OutliningNodeAction.Start
                    Exit Select

                ' Ends the region begun by the case above; it reuses node key -1050494141 rather
                ' than a key of its own.
                Case StringLookup.GetString(-1050494165)
                    outliningNodeKey = StringLookup.GetString(-1050494141)
                    outliningNodeAction = OutliningNodeAction.End
                    Exit Select

                ' Second pair; its node key -1050494190 is also matched in
                ' SetOutliningNodeCollapsedText.
                Case StringLookup.GetString(-1050494154)
                    outliningNodeKey = StringLookup.GetString(-1050494190)
                    outliningNodeAction = OutliningNodeAction.Start
                    Exit Select

                ' Closes the second pair with the same key -1050494190 used for its Start.
                Case StringLookup.GetString(-1050494752)
                    outliningNodeKey = StringLookup.GetString(-1050494190)
                    outliningNodeAction = OutliningNodeAction.End
                    Exit Select

                ' Third pair. Its node key -1050494804 has no case in
                ' SetOutliningNodeCollapsedText, so nodes of this kind get no CollapsedText
                ' assignment there.
                Case StringLookup.GetString(-1050494770)
                    outliningNodeKey = StringLookup.GetString(-1050494804)
                    outliningNodeAction = OutliningNodeAction.Start
                    Exit Select

                ' Closes the third pair with key -1050494804.
                Case StringLookup.GetString(-1050494796)
                    outliningNodeKey = StringLookup.GetString(-1050494804)
                    outliningNodeAction = OutliningNodeAction.End
                    Exit Select

                ' Fourth pair; its key -1050494912 receives the same collapsed text as key
                ' -1050494190 in SetOutliningNodeCollapsedText.
                Case StringLookup.GetString(-1050494869)
                    outliningNodeKey = StringLookup.GetString(-1050494912)
                    outliningNodeAction = OutliningNodeAction.Start
                    Exit Select

                ' Closes the fourth pair with key -1050494912.
                Case StringLookup.GetString(-1050494941)
                    outliningNodeKey = StringLookup.GetString(-1050494912)
                    outliningNodeAction = OutliningNodeAction.End
                    Exit Select

                ' For any other token this branch never starts or ends a region itself. It only
                ' looks at the action passed in by reference and may reset it to None, so an
                ' incoming None passes through untouched.
                Case Else
                    If outliningNodeAction <> OutliningNodeAction.None Then
                        ' Flag value 64 sends the check backwards to the previous token, and flag
                        ' value 128 below sends it forwards. The two are separate bits, but the
                        ' ElseIf means a token carrying both is handled only by the 64 branch.
                        If token.HasFlag(CType(64, LexicalParseFlags)) Then
                            ' At position 0 there is no earlier token to read, so the incoming
                            ' action is kept unchanged.
                            If tokenStream.Position > 0 Then
                                ' ReadReverse moves the stream back one token and returns it. If
                                ' that token's lexical state is "Attribute", the key and action
                                ' are both cleared so no outlining node is made for the current
                                ' token.
                                Dim lastToken As IToken = tokenStream.ReadReverse()
                                If lastToken.LexicalState.Key = "Attribute" Then
                                    ' Clearing the key together with the action keeps the pair
                                    ' consistent: a None action never carries a stale key back to
                                    ' the caller.
                                    outliningNodeKey = Nothing
                                    outliningNodeAction = OutliningNodeAction.None
                                End If
                            End If

                        ElseIf token.HasFlag(CType(128, LexicalParseFlags)) Then
                            ' Assigned only when a following token exists; at document end the
                            ' incoming action is kept unchanged.
                            Dim nextToken As IToken

                            ' Read steps past the current token so that Peek below looks at the
                            ' one after it. The IsDocumentEnd test stops Peek from running off the
                            ' end of the stream.
                            tokenStream.Read()
                            If Not tokenStream.IsDocumentEnd Then
                                nextToken = tokenStream.Peek()
                                ' When the following token is in the "Attribute" lexical state,
                                ' the outlining action is cancelled in the same way as in the
                                ' backward check above.
                                If nextToken.LexicalState.Key = "Attribute" Then
                                    outliningNodeKey = Nothing
                                    outliningNodeAction = OutliningNodeAction.None
                                End If
                            End If
                        End If
                    End If
                    ' Only the Else branch inspects neighbouring tokens. The eight explicit cases
                    ' set the key and action from the match text alone.
                    Exit Select
            End Select
        End Sub

        ''' <summary>
        ''' Handles the SyntaxEditor's TriggerActivated event
        ''' </summary>
        ''' <param name="editor">The source of the event.</param>
        ''' <param name="e">A TriggerEventArgs containing the event data.</param>
        Protected Overrides Sub OnSyntaxEditorTriggerActivated(editor As SyntaxEditor, e As TriggerEventArgs)
            ' When the code-completion checkbox is unchecked, the handler returns before any
            ' trigger is handled, so even the base class's SignificantCharacter handling is
            ' skipped. The setting is read again on every trigger, so toggling it takes effect at
            ' once.
            If Not ServiceLocator.getSettings().getCodecompletion().getEnabledCheckBox().Checked Then
                Return
            End If
            ' Only two trigger keys are handled; any other trigger key does nothing here.
            Select Case e.Trigger.Key
                ' This trigger is passed entirely to the base XML handling; nothing HTML-specific
                ' is added for it.
                Case "SignificantCharacter"
                    ' Let base class try first            
                    MyBase.OnSyntaxEditorTriggerActivated(editor, e)

                    Exit Select
                ' This path builds the list itself and never calls the base handler.
                Case "CommonCharacter"
                    ' Both locals refer to the editor's own member list object, so every change
                    ' below acts directly on the list the editor shows.
                    Dim imageListMemberList As IntelliPromptMemberList = editor.IntelliPrompt.MemberList
                    Dim members As IntelliPromptMemberList = imageListMemberList

                    '' Reset the allowed characters and then only add the ones we need
                    members.ResetAllowedCharacters()
                    ' Resetting first means repeated triggers don't pile up extra allowed
                    ' characters; after the reset, '!' and '-' are the only characters this
                    ' handler adds.
                    members.AllowedCharacters.Add("!"c)
                    members.AllowedCharacters.Add("-"c)

                    ' Get HTML image
                    members.ImageList = ServiceLocator.getSettings().getCodecompletion().getIconImageList()
                    ' The image list is assigned to the member list before any items are added,
                    ' and items refer to it by index. ImageList.Images.IndexOfKey gives -1 when no
                    ' image has the key, so a missing "Html" or "KeyItem" icon leaves those items
                    ' with index -1 and no error is raised.
                    Dim htmlImage As Integer = ServiceLocator.getSettings().getCodecompletion().getIconImageList().Images.IndexOfKey("Html")

                    ' Get keyword image
                    Dim keywordImage As Integer = ServiceLocator.getSettings().getCodecompletion().getIconImageList().Images.IndexOfKey("KeyItem")

                    ' The topic combo box's current text picks which list to build. Text matching
                    ' neither case leaves the member list as it already was: it isn't cleared, and
                    ' it is still shown below if it holds items.
                    Select Case ServiceLocator.getSettings().getCodecompletion().getTopicComboBox().Text
                        ' This topic builds 105 items, all shown with the htmlImage icon.
                        Case "What is HTML?"
                            ' The list is cleared before filling so a second trigger doesn't
                            ' duplicate entries.
                            members.Clear()
                            ' The first ten items of this list use the five-argument constructor.
                            ' Only this first item fills all five strings; the next nine pass
                            ' Nothing in the third and fifth positions.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050494647), htmlImage, StringLookup.GetString(-1050494632), StringLookup.GetString(-1050494688), StringLookup.GetString(-1050494657)))
                            ' The second of the ten five-argument items; it supplies only its text
                            ' and fourth-position string.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050494710), htmlImage, Nothing, StringLookup.GetString(-1050494702), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493209), htmlImage, Nothing, StringLookup.GetString(-1050493221), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493327), htmlImage, Nothing, StringLookup.GetString(-1050493353), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050492983), htmlImage, Nothing, StringLookup.GetString(-1050493023), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493091), htmlImage, Nothing, StringLookup.GetString(-1050493135), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493765), htmlImage, Nothing, StringLookup.GetString(-1050493799), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493901), htmlImage, Nothing, StringLookup.GetString(-1050493461), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493547), htmlImage, Nothing, StringLookup.GetString(-1050493623), Nothing))
                            ' The last of the five-argument items; from the next line on, items
                            ' use the three-argument form.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496285), htmlImage, Nothing, StringLookup.GetString(-1050496272), Nothing))
                            ' From here each item gives only display text, icon index and one
                            ' further string.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496320), htmlImage, StringLookup.GetString(-1050496296)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496352), htmlImage, StringLookup.GetString(-1050496321)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496359), htmlImage, StringLookup.GetString(-1050496405)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496423), htmlImage, StringLookup.GetString(-1050496469)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496020), htmlImage, StringLookup.GetString(-1050496007)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496077), htmlImage, StringLookup.GetString(-1050496114)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496156), htmlImage, StringLookup.GetString(-1050496132)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496188), htmlImage, StringLookup.GetString(-1050496173)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496785), htmlImage, StringLookup.GetString(-1050496770)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496873), htmlImage, StringLookup.GetString(-1050496915)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496958), htmlImage, StringLookup.GetString(-1050496936)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497016), htmlImage, StringLookup.GetString(-1050496999)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496520), htmlImage, StringLookup.GetString(-1050496521)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496555), htmlImage, StringLookup.GetString(-1050496608)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496634), htmlImage, StringLookup.GetString(-1050496621)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496641), htmlImage, StringLookup.GetString(-1050496695)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496725), htmlImage, StringLookup.GetString(-1050496732)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495259), htmlImage, StringLookup.GetString(-1050495248)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495271), htmlImage, StringLookup.GetString(-1050495276)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495307), htmlImage, StringLookup.GetString(-1050495357)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495418), htmlImage, StringLookup.GetString(-1050495407)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495460), htmlImage, StringLookup.GetString(-1050495467)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495024), htmlImage, StringLookup.GetString(-1050495058)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495051), htmlImage, StringLookup.GetString(-1050495101)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495133), htmlImage, StringLookup.GetString(-1050495111)))
                            ' Description id -1050495221 is shared with a later item of this list
                            ' and with two items of the Common Elements list.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495171), htmlImage, StringLookup.GetString(-1050495221)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495763), htmlImage, StringLookup.GetString(-1050495750)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495782), htmlImage, StringLookup.GetString(-1050495789)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495865), htmlImage, StringLookup.GetString(-1050495844)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495873), htmlImage, StringLookup.GetString(-1050495922)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495937), htmlImage, StringLookup.GetString(-1050495990)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495528), htmlImage, StringLookup.GetString(-1050495529)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495603), htmlImage, StringLookup.GetString(-1050495591)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495663), htmlImage, StringLookup.GetString(-1050495712)))
                            ' This item and the five after it share one description id,
                            ' -1050498336.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498325), htmlImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498356), htmlImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498363), htmlImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498350), htmlImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498389), htmlImage, StringLookup.GetString(-1050498336)))
                            ' Sixth and last item to use the shared description -1050498336; the
                            ' next item has its own.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498400), htmlImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498375), htmlImage, StringLookup.GetString(-1050498380)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498463), htmlImage, StringLookup.GetString(-1050498434)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498466), htmlImage, StringLookup.GetString(-1050498475)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498508), htmlImage, StringLookup.GetString(-1050498548)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498070), htmlImage, StringLookup.GetString(-1050498073)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498111), htmlImage, StringLookup.GetString(-1050498081)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498138), htmlImage, StringLookup.GetString(-1050498126)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498147), htmlImage, StringLookup.GetString(-1050498197)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498185), htmlImage, StringLookup.GetString(-1050498239)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498300), htmlImage, StringLookup.GetString(-1050498286)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498818), htmlImage, StringLookup.GetString(-1050498870)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498911), htmlImage, StringLookup.GetString(-1050498894)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498963), htmlImage, StringLookup.GetString(-1050498950)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499008), htmlImage, StringLookup.GetString(-1050498977)))
                            ' Passes an empty string for the third argument instead of a looked-up
                            ' one; the items for -1050498594 and -1050497216 below do the same.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498581), htmlImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498587), htmlImage, StringLookup.GetString(-1050498573)))
                            ' Another item with an empty third argument.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498594), htmlImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498648), htmlImage, StringLookup.GetString(-1050498649)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498663), htmlImage, StringLookup.GetString(-1050498668)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498746), htmlImage, StringLookup.GetString(-1050498735)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497290), htmlImage, StringLookup.GetString(-1050497343)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497430), htmlImage, StringLookup.GetString(-1050497433)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497468), htmlImage, StringLookup.GetString(-1050497443)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497473), htmlImage, StringLookup.GetString(-1050497522)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497036), htmlImage, StringLookup.GetString(-1050497087)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497090), htmlImage, StringLookup.GetString(-1050497098)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497124), htmlImage, StringLookup.GetString(-1050497176)))
                            ' The third item in this list with an empty third argument.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497216), htmlImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497200), htmlImage, StringLookup.GetString(-1050497234)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497266), htmlImage, StringLookup.GetString(-1050497274)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497818), htmlImage, StringLookup.GetString(-1050497794)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497877), htmlImage, StringLookup.GetString(-1050497882)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497915), htmlImage, StringLookup.GetString(-1050497898)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497931), htmlImage, StringLookup.GetString(-1050497978)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497997), htmlImage, StringLookup.GetString(-1050498033)))
                            ' Reuses description -1050495221, already used by the item for
                            ' -1050495171 above.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498028), htmlImage, StringLookup.GetString(-1050495221)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497565), htmlImage, StringLookup.GetString(-1050497540)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497610), htmlImage, StringLookup.GetString(-1050497661)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497687), htmlImage, StringLookup.GetString(-1050497691)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497708), htmlImage, StringLookup.GetString(-1050497758)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497779), htmlImage, StringLookup.GetString(-1050497765)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500360), htmlImage, StringLookup.GetString(-1050500364)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500386), htmlImage, StringLookup.GetString(-1050500438)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500477), htmlImage, StringLookup.GetString(-1050500456)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500488), htmlImage, StringLookup.GetString(-1050500533)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500571), htmlImage, StringLookup.GetString(-1050500559)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500116), htmlImage, StringLookup.GetString(-1050500123)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500132), htmlImage, StringLookup.GetString(-1050500184)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500217), htmlImage, StringLookup.GetString(-1050500205)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500235), htmlImage, StringLookup.GetString(-1050500286)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500307), htmlImage, StringLookup.GetString(-1050500294)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500881), htmlImage, StringLookup.GetString(-1050500889)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500934), htmlImage, StringLookup.GetString(-1050500941)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500973), htmlImage, StringLookup.GetString(-1050501015)))
                            ' Last of the 105 items for this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050501055), htmlImage, StringLookup.GetString(-1050501025)))

                            ' Leaves the inner Select; the Count check below still runs.
                            Exit Select
                        ' This topic builds 120 items with the keywordImage icon. Its first ten
                        ' five-argument items match the first topic's, except for the icon. It
                        ' keeps much of the first list in the same order, omits some of its
                        ' entries (for example -1050496359, -1050497565, -1050500307 and
                        ' -1050500881) and adds others, so an entry meant for both topics must be
                        ' added to each list separately.
                        Case "Common Elements"
                            ' Cleared before filling, as in the first topic, so switching topics
                            ' replaces the whole list.
                            members.Clear()
                            ' Same five-argument item as the first topic's opening entry,
                            ' differing only in the icon index.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050494647), keywordImage, StringLookup.GetString(-1050494632), StringLookup.GetString(-1050494688), StringLookup.GetString(-1050494657)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050494710), keywordImage, Nothing, StringLookup.GetString(-1050494702), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493209), keywordImage, Nothing, StringLookup.GetString(-1050493221), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493327), keywordImage, Nothing, StringLookup.GetString(-1050493353), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050492983), keywordImage, Nothing, StringLookup.GetString(-1050493023), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493091), keywordImage, Nothing, StringLookup.GetString(-1050493135), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493765), keywordImage, Nothing, StringLookup.GetString(-1050493799), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493901), keywordImage, Nothing, StringLookup.GetString(-1050493461), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050493547), keywordImage, Nothing, StringLookup.GetString(-1050493623), Nothing))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496285), keywordImage, Nothing, StringLookup.GetString(-1050496272), Nothing))
                            ' The three-argument items start here, as in the first topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496320), keywordImage, StringLookup.GetString(-1050496296)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496352), keywordImage, StringLookup.GetString(-1050496321)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496423), keywordImage, StringLookup.GetString(-1050496469)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496077), keywordImage, StringLookup.GetString(-1050496114)))
                            ' First of the items that appear only in this topic; -1050500668 and
                            ' -1050500730 follow it.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500627), keywordImage, StringLookup.GetString(-1050500609)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500668), keywordImage, StringLookup.GetString(-1050500656)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500730), keywordImage, StringLookup.GetString(-1050500718)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496156), keywordImage, StringLookup.GetString(-1050496132)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496188), keywordImage, StringLookup.GetString(-1050496173)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496873), keywordImage, StringLookup.GetString(-1050496915)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497016), keywordImage, StringLookup.GetString(-1050496999)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496520), keywordImage, StringLookup.GetString(-1050496521)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496555), keywordImage, StringLookup.GetString(-1050496608)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496634), keywordImage, StringLookup.GetString(-1050496621)))
                            ' Another item present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500738), keywordImage, StringLookup.GetString(-1050500789)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496641), keywordImage, StringLookup.GetString(-1050496695)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050496725), keywordImage, StringLookup.GetString(-1050496732)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495259), keywordImage, StringLookup.GetString(-1050495248)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495271), keywordImage, StringLookup.GetString(-1050495276)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495307), keywordImage, StringLookup.GetString(-1050495357)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495418), keywordImage, StringLookup.GetString(-1050495407)))
                            ' This item and the next are present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500782), keywordImage, StringLookup.GetString(-1050500820)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500849), keywordImage, StringLookup.GetString(-1050500834)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495460), keywordImage, StringLookup.GetString(-1050495467)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495024), keywordImage, StringLookup.GetString(-1050495058)))
                            ' Present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499336), keywordImage, StringLookup.GetString(-1050499382)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495051), keywordImage, StringLookup.GetString(-1050495101)))
                            ' Uses description -1050495221, which the first topic also pairs with
                            ' -1050495171.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495171), keywordImage, StringLookup.GetString(-1050495221)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495763), keywordImage, StringLookup.GetString(-1050495750)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495782), keywordImage, StringLookup.GetString(-1050495789)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495865), keywordImage, StringLookup.GetString(-1050495844)))
                            ' One of several items present only in this topic; -1050499473,
                            ' -1050499538 and -1050499103 follow shortly after.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499410), keywordImage, StringLookup.GetString(-1050499398)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495873), keywordImage, StringLookup.GetString(-1050495922)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499473), keywordImage, StringLookup.GetString(-1050499460)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499538), keywordImage, StringLookup.GetString(-1050499525)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499103), keywordImage, StringLookup.GetString(-1050499086)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050495528), keywordImage, StringLookup.GetString(-1050495529)))
                            ' Six items in a row share description -1050498336, matching the same
                            ' run in the first topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498325), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498356), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498363), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498350), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498389), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498400), keywordImage, StringLookup.GetString(-1050498336)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498375), keywordImage, StringLookup.GetString(-1050498380)))
                            ' This item and the next are present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499153), keywordImage, StringLookup.GetString(-1050499144)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499179), keywordImage, StringLookup.GetString(-1050499226)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498463), keywordImage, StringLookup.GetString(-1050498434)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498466), keywordImage, StringLookup.GetString(-1050498475)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498508), keywordImage, StringLookup.GetString(-1050498548)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498070), keywordImage, StringLookup.GetString(-1050498073)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498111), keywordImage, StringLookup.GetString(-1050498081)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498138), keywordImage, StringLookup.GetString(-1050498126)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498147), keywordImage, StringLookup.GetString(-1050498197)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498185), keywordImage, StringLookup.GetString(-1050498239)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498300), keywordImage, StringLookup.GetString(-1050498286)))
                            ' Present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499282), keywordImage, StringLookup.GetString(-1050499269)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498818), keywordImage, StringLookup.GetString(-1050498870)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498911), keywordImage, StringLookup.GetString(-1050498894)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498963), keywordImage, StringLookup.GetString(-1050498950)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499008), keywordImage, StringLookup.GetString(-1050498977)))
                            ' Empty third argument, as for the matching item in the first topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498581), keywordImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498587), keywordImage, StringLookup.GetString(-1050498573)))
                            ' Present only in this topic; it sits between two items the first
                            ' topic places side by side.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499309), keywordImage, StringLookup.GetString(-1050499858)))
                            ' Empty third argument, as in the first topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498594), keywordImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498648), keywordImage, StringLookup.GetString(-1050498649)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498663), keywordImage, StringLookup.GetString(-1050498668)))
                            ' This item and the next are present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499852), keywordImage, StringLookup.GetString(-1050499904)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499916), keywordImage, StringLookup.GetString(-1050499966)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497290), keywordImage, StringLookup.GetString(-1050497343)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497430), keywordImage, StringLookup.GetString(-1050497433)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497468), keywordImage, StringLookup.GetString(-1050497443)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497473), keywordImage, StringLookup.GetString(-1050497522)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497036), keywordImage, StringLookup.GetString(-1050497087)))
                            ' Present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499987), keywordImage, StringLookup.GetString(-1050499970)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497090), keywordImage, StringLookup.GetString(-1050497098)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497124), keywordImage, StringLookup.GetString(-1050497176)))
                            ' Empty third argument, matching the first topic's item for
                            ' -1050497216.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497216), keywordImage, ""))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497200), keywordImage, StringLookup.GetString(-1050497234)))
                            ' Present only in this topic, as are -1050500071, -1050499701 and
                            ' -1050499726 just below.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500003), keywordImage, StringLookup.GetString(-1050500052)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497266), keywordImage, StringLookup.GetString(-1050497274)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500071), keywordImage, StringLookup.GetString(-1050500074)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499701), keywordImage, StringLookup.GetString(-1050499712)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499726), keywordImage, StringLookup.GetString(-1050499767)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497818), keywordImage, StringLookup.GetString(-1050497794)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497877), keywordImage, StringLookup.GetString(-1050497882)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497915), keywordImage, StringLookup.GetString(-1050497898)))
                            ' Present only in this topic, as is -1050499838 two lines below.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499800), keywordImage, StringLookup.GetString(-1050499782)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497931), keywordImage, StringLookup.GetString(-1050497978)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497997), keywordImage, StringLookup.GetString(-1050498033)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050499838), keywordImage, StringLookup.GetString(-1050499809)))
                            ' Reuses description -1050495221 again, now with text -1050498028, as
                            ' the first topic does.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050498028), keywordImage, StringLookup.GetString(-1050495221)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497610), keywordImage, StringLookup.GetString(-1050497661)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497687), keywordImage, StringLookup.GetString(-1050497691)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497708), keywordImage, StringLookup.GetString(-1050497758)))
                            ' Present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050502407), keywordImage, StringLookup.GetString(-1050502453)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050497779), keywordImage, StringLookup.GetString(-1050497765)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500360), keywordImage, StringLookup.GetString(-1050500364)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500386), keywordImage, StringLookup.GetString(-1050500438)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500477), keywordImage, StringLookup.GetString(-1050500456)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500488), keywordImage, StringLookup.GetString(-1050500533)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500571), keywordImage, StringLookup.GetString(-1050500559)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500116), keywordImage, StringLookup.GetString(-1050500123)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500132), keywordImage, StringLookup.GetString(-1050500184)))
                            ' Present only in this topic.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050502470), keywordImage, StringLookup.GetString(-1050502479)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500217), keywordImage, StringLookup.GetString(-1050500205)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500235), keywordImage, StringLookup.GetString(-1050500286)))
                            ' After -1050500235 this list skips the first topic's -1050500307 and
                            ' -1050500881 and continues with -1050500934.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500934), keywordImage, StringLookup.GetString(-1050500941)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050500973), keywordImage, StringLookup.GetString(-1050501015)))
                            ' The last two items of this topic are present only here.
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050502497), keywordImage, StringLookup.GetString(-1050502549)))
                            members.Add(New IntelliPromptMemberListItem(StringLookup.GetString(-1050502531), keywordImage, StringLookup.GetString(-1050502581)))

                            ' Leaves the inner Select and falls through to the Count check.
                            Exit Select
                    End Select
                    ' When the list holds no items it isn't shown. After a recognised topic the
                    ' list holds the items just added; after an unrecognised topic it holds
                    ' whatever it already held.
                    If members.Count > 0 Then
                        members.Show()
                    End If
                    ' Ends the CommonCharacter case.
                    Exit Select
            End Select
        End Sub

        ''' <summary>
        ''' Sets the collapsed text for the specific outlining nodes
        ''' </summary>
        ''' <param name="outliningNode">The outlining node for which to set the collapsed text.</param>
        Public Overrides Sub SetOutliningNodeCollapsedText(outliningNode As OutliningNode)
            ' Nodes without parse data are left untouched, since their key can't be read.
            If outliningNode.ParseData IsNot Nothing Then
                ' The three keys matched here are node keys set by GetTokenOutliningAction. Its
                ' third pair's key (-1050494804) isn't listed, and any other key falls through
                ' without a change.
                Select Case outliningNode.ParseData.Key
                    Case StringLookup.GetString(-1050494190)
                        ' Key -1050494190 and key -1050494912 both get collapsed text -1050502609,
                        ' so those two kinds of region look the same when folded.
                        outliningNode.CollapsedText = StringLookup.GetString(-1050502609)
                        Exit Select
                    Case StringLookup.GetString(-1050494141)
                        ' Only key -1050494141 uses collapsed text -1050502598.
                        outliningNode.CollapsedText = StringLookup.GetString(-1050502598)
                        Exit Select
                    Case StringLookup.GetString(-1050494912)
                        ' Same collapsed text as the -1050494190 case above; changing one string
                        ' id leaves the other case as it was.
                        outliningNode.CollapsedText = StringLookup.GetString(-1050502609)
                        Exit Select
                End Select
            End If
        End Sub
    End Class
End Namespace
