' Keeps the form's search dock and snippet list in step with the XML settings file, and runs mark,
' replace and replace-all over the SyntaxEditor controls in the tab strip. Closing the dock writes
' a flag into the settings file. load_snippets reads the database path from that same file and
' fills cbo_snippets from the Snippets table of a SQL Server Compact database. The three search
' handlers follow one pattern. Each first stops when no tab is open or the search text is blank,
' then reads cbo_search to choose between the selected tab and every tab, then builds
' FindReplaceOptions from the two match checkboxes and shows a message for each editor that yields
' no results. ToggleOptionControls enables the replace controls together from one checkbox.
Imports System.Data.SqlServerCe
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar


Partial Public Class frm_main
    Inherits Office2007Form

    ''' <summary>
    ''' Writes "false" into the settings file when the search dock closes, so the saved state
    ''' records the dock as hidden.
    ''' </summary>
    Private Sub OnSearchDockClosing(ByVal sender As Object, ByVal e As BarClosingEventArgs)
        ' instigate the saving of the settings to the xml file
        Dim xdoc As XElement = XElement.Load(_settingsFilePath)
        ' Elements looks only at direct children of the root, unlike the Descendants lookup in
        ' load_snippets. The query is evaluated only when it is indexed below.
        Dim _settingsNodes = From qry In xdoc.Elements(StringLookup.ln(-1050529437))
        mnuWindow_search.Checked = False
        ' The VB query indexer takes the first match and gives Nothing when there is none, so the
        ' element must already exist in the file for SetValue to succeed.
        _settingsNodes(0).SetValue("false")
        xdoc.Save(_settingsFilePath)
        ' Clearing the form's default button means Enter no longer clicks any button after the
        ' dock is gone.
        AcceptButton = Nothing
        mnuWindow_search.Checked = False
    End Sub

    ''' <summary>
    ''' Rebuilds the snippet combo from the database, reading the database location from the
    ''' settings file on every call.
    ''' </summary>
    Public Sub load_snippets()

        ' Clearing the tree, the filter text and the combo first keeps a repeated call from
        ' appending duplicate names.
        tree_snippets.Nodes.Clear()
        txt_snippetsearch.Text = String.Empty
        cbo_snippets.Items.Clear()

        ' The path is taken from the first child node under the database elements and appended
        ' after "Data Source=", so that node must hold just the file path.
        Dim _xml As XElement = XElement.Load(_settingsFilePath)
        ' connect to the xml settings file to identify the db sdf file loaction
        Dim SqlConnection1 As New SqlCeConnection("Data Source=" & _xml.Descendants("database").Nodes()(0).ToString)
        Dim SqlCeCommand1 As SqlCeCommand
        Try
            SqlConnection1.Open()
            ' Only the Snippet_Name column is read below, once per row, in the order the reader
            ' returns the rows.
            SqlCeCommand1 = New SqlCeCommand("SELECT * FROM Snippets", SqlConnection1)
            ' The reader is held in the form field _dataReader rather than in a local variable.
            _dataReader = SqlCeCommand1.ExecuteReader()
            While _dataReader.Read()
                cbo_snippets.Items.Add(_dataReader.Item("Snippet_Name").ToString)
            End While
            SqlConnection1.Close()

            ' An empty table leaves the combo with no items and blank text, while any rows make
            ' the first name the selection.
            With cbo_snippets
                ' check if contains dataitems
                If .Items.Count > 0 Then
                    ' select first index for user convinience
                    cbo_snippets.SelectedIndex = 0
                Else
                    cbo_snippets.Text = String.Empty
                End If
            End With

        Catch ex As Exception
            ' Closing a connection that never opened is allowed in ADO.NET, so this also covers a
            ' failed Open. Names added before the failure stay in the combo.
            SqlConnection1.Close()
            MessageBoxEx.Show(ex.Message.ToString, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Highlights every occurrence of txt_search in the chosen editors using
    ''' CurrentStatementSpanIndicator marks.
    ''' </summary>
    Private Sub MarkAllMatches(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TabStrip.Tabs.Count <= 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Whitespace-only input counts as empty, but the untrimmed text is what gets searched,
            ' so leading or trailing spaces stay part of the pattern.
            If Trim(txt_search.Text) = String.Empty Then
                txt_search.Focus()
                MessageBoxEx.Show(StringLookup.ln(-1050521476), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' One options object is shared by every editor in the loop. The flags are only
                ' ever switched on, which gives the same result because the checkboxes cannot
                ' change during one click.
                Dim FindReplaceOptions1 As New FindReplaceOptions
                FindReplaceOptions1.FindText = txt_search.Text
                Dim results As New FindReplaceResultSet

                ' get the text of the combo box
                Dim ComboName As String = cbo_search.Text
                ' The match is on the exact combo text. Any other value falls to Case Else, which
                ' resets the combo without searching.
                Select Case ComboName

                    Case "Current File"
                        ' The typed For Each casts every child of the selected tab's panel to
                        ' SyntaxEditor, so that panel is expected to contain only editors.
                        For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                            With se
                                ' Now check the options given by te user and conduct the search accordingly
                                If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                    FindReplaceOptions1.MatchCase = True
                                    FindReplaceOptions1.MatchWholeWord = True
                                    results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                ElseIf chkbox_casematch.Checked = True Then
                                    FindReplaceOptions1.MatchCase = True
                                    results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                ElseIf chkbox_wordmatch.Checked = True Then
                                    FindReplaceOptions1.MatchWholeWord = True
                                    results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                Else
                                    results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                End If

                                ' The count is checked per editor. In the All Files branch, three
                                ' tabs with a match in only one of them produce two messages.
                                If results.Count = 0 Then
                                    MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End With
                        Next

                    Case "All Files"
                        For Each item As SuperTabItem In TabStrip.Tabs
                            ' TryCast skips any tab whose attached control is not a
                            ' SuperTabControlPanel, a check the Current File branch does not make.
                            Dim control = TryCast(item.AttachedControl, SuperTabControlPanel)

                            If control IsNot Nothing Then
                                For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In control.Controls
                                    With se
                                        ' Now check the options given by te user and conduct the search accordingly
                                        If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                            FindReplaceOptions1.MatchCase = True
                                            FindReplaceOptions1.MatchWholeWord = True
                                            results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                        ElseIf chkbox_casematch.Checked = True Then
                                            FindReplaceOptions1.MatchCase = True
                                            results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                        ElseIf chkbox_wordmatch.Checked = True Then
                                            FindReplaceOptions1.MatchWholeWord = True
                                            results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                        Else
                                            results = .SelectedView.FindReplace.MarkAll(FindReplaceOptions1, GetType(CurrentStatementSpanIndicator))

                                        End If

                                        If results.Count = 0 Then
                                            MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End With
                                Next

                            End If
                        Next

                    Case Else
                        ' Resetting the scope does not run the search, so the user has to click
                        ' again.
                        cbo_search.Text = "Current File"
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the replace text box and both replace buttons together, according to the
    ''' find-and-replace checkbox.
    ''' </summary>
    Private Sub ToggleOptionControls(sender As Object, e As EventArgs)
        If chkbox_findreplace.Checked = True Then
            btn_replace.Enabled = True
            btn_ReplaceAll.Enabled = True
            txt_replace.Enabled = True
        Else
            btn_replace.Enabled = False
            btn_ReplaceAll.Enabled = False
            txt_replace.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Calls the view-level Replace for each chosen editor, with the same guards and scope
    ''' selection as MarkAllMatches.
    ''' </summary>
    Private Sub ReplaceInEditors(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' As in MarkAllMatches, no open tab is answered before the Current File branch reads
        ' SelectedTab.
        If TabStrip.Tabs.Count <= 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Trim(txt_search.Text) = String.Empty Then
            txt_search.Focus()
            MessageBoxEx.Show(StringLookup.ln(-1050521476), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' results is overwritten by each editor's call, so the zero-count check always
            ' reflects only the editor just processed.
            Dim results As New FindReplaceResultSet

            ' get the text of the combo box
            Dim ComboName As String = cbo_search.Text
            Select Case ComboName

                Case "Current File"
                    For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                        With se
                            ' Now check the options given by te user and conduct the search accordingly
                            If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                ' Unlike MarkAllMatches, each branch builds fresh options and sets
                                ' both flags explicitly, so nothing carries over between editors.
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = True}
                                ' Replace goes through the editor's SelectedView, unlike
                                ' ReplaceAllInEditors, which works on the whole Document.
                                results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                            ElseIf chkbox_casematch.Checked = True Then
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = False}
                                results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                            ElseIf chkbox_wordmatch.Checked = True Then
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = True}
                                results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                            Else
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = False}
                                results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                            End If

                            ' One message per editor with no match, naming the search text after
                            ' the looked-up prefix.
                            If results.Count = 0 Then
                                MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End With
                    Next

                Case "All Files"
                    For Each item As SuperTabItem In TabStrip.Tabs
                        Dim control = TryCast(item.AttachedControl, SuperTabControlPanel)

                        If control IsNot Nothing Then
                            ' Every child of each panel is cast to SyntaxEditor, so every tab
                            ' panel is expected to hold only editors.
                            For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In control.Controls
                                With se
                                    ' Now check the options given by te user and conduct the search accordingly
                                    If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = True}
                                        results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                                    ElseIf chkbox_casematch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = False}
                                        results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                                    ElseIf chkbox_wordmatch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = True}
                                        results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                                    Else
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = False}
                                        results = .SelectedView.FindReplace.Replace(FindReplaceOptions)

                                    End If

                                    If results.Count = 0 Then
                                        MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End With
                            Next

                        End If
                    Next

                Case Else
                    ' Only resets the scope, so nothing is replaced on this click.
                    cbo_search.Text = "Current File"

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Replaces every occurrence in each chosen editor's Document, with the same guards and scope
    ''' selection as the other search handlers.
    ''' </summary>
    Private Sub ReplaceAllInEditors(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TabStrip.Tabs.Count <= 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Trim(txt_search.Text) = String.Empty Then
            txt_search.Focus()
            MessageBoxEx.Show(StringLookup.ln(-1050521476), "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim results As New FindReplaceResultSet

            ' get the text of the combo box
            Dim ComboName As String = cbo_search.Text
            Select Case ComboName

                Case "Current File"
                    For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                        With se
                            ' Now check the options given by te user and conduct the search accordingly
                            If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = True}
                                ' Working on the Document rather than the view means the caret
                                ' position does not limit which matches are replaced.
                                results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                            ElseIf chkbox_casematch.Checked = True Then
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = False}
                                results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                            ElseIf chkbox_wordmatch.Checked = True Then
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = True}
                                results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                            Else
                                Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = False}
                                results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                            End If

                            ' A zero count means nothing was found, so the document is unchanged.
                            If results.Count = 0 Then
                                MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End With
                    Next

                Case "All Files"
                    For Each item As SuperTabItem In TabStrip.Tabs
                        ' Tabs without a SuperTabControlPanel are skipped silently.
                        Dim control = TryCast(item.AttachedControl, SuperTabControlPanel)
                        If control IsNot Nothing Then
                            For Each se As ActiproSoftware.SyntaxEditor.SyntaxEditor In control.Controls
                                With se
                                    ' Now check the options given by te user and conduct the search accordingly
                                    If chkbox_casematch.Checked = True And chkbox_wordmatch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = True}
                                        ' Each tab's document is processed independently. Any
                                        ' message box therefore shows before the remaining tabs
                                        ' are processed.
                                        results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                                    ElseIf chkbox_casematch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = True, .MatchWholeWord = False}
                                        results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                                    ElseIf chkbox_wordmatch.Checked = True Then
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = True}
                                        results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                                    Else
                                        Dim FindReplaceOptions As New FindReplaceOptions With {.FindText = txt_search.Text, .ReplaceText = txt_replace.Text, .MatchCase = False, .MatchWholeWord = False}
                                        results = .Document.FindReplace.ReplaceAll(FindReplaceOptions)

                                    End If

                                    If results.Count = 0 Then
                                        MessageBoxEx.Show(StringLookup.ln(-1050521557) & txt_search.Text, "Webstract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End With
                            Next

                        End If
                    Next

                Case Else
                    ' Unlike the other two handlers, this branch first resets the scope and then
                    ' clicks btn_ReplaceAll in code.
                    cbo_search.Text = "Current File"
                    ' If btn_ReplaceAll is bound to this handler, this runs the replace-all again
                    ' with the scope now set to Current File.
                    btn_ReplaceAll.PerformClick()
            End Select
        End If

    End Sub

End Class
