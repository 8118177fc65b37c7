' Menu handlers of the main form that delete a project and change editor options. Deleting a
' project reads a connection string from the XML settings file at _settingsFilePath. It then
' removes the project's database record, and on Yes also its folder, and rebinds
' project_cbo_projects from a fresh query. The language handlers load a definition file from the
' startup folder into the editors of the selected tab only. The toggles flip a menu check, write
' an on or off string into one settings element, apply the option to every SyntaxEditor in every
' tab, and save the file. Each toggle reloads the file, so none depends on another having run
' first.
Imports System.Data.SqlServerCe
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ActiproSoftware.SyntaxEditor

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Asks whether to remove the project folder too. Yes deletes the folder and the record, No
    ''' deletes only the record, and Cancel does nothing. Both delete branches finish the same way:
    ''' rebind the combo from a fresh query, clear the tree and the combo text, and show a
    ''' confirmation.
    ''' </summary>
    Private Sub DeleteSelectedProject(ByVal sender As Object, ByVal e As EventArgs)

        ' Empty combo text means no project is chosen, so only the message in the Else branch is
        ' shown.
        If project_cbo_projects.Text <> String.Empty Then
            Dim xmlDoc = XElement.Load(_settingsFilePath)

            ' The connection string is a fixed lookup prefix followed by the text of the first
            ' child node of the first matching descendant. This runs outside any Try, so a missing
            ' settings file or element is not handled by the Catch blocks below.
            Dim ConString As String = StringLookup.ln(-1050529161) + xmlDoc.Descendants(StringLookup.ln(-1050491157)).Nodes()(0).ToString

            ' The connection is opened only inside the Yes and No branches, and each Catch closes
            ' it. Closing a connection that never opened does nothing in ADO.NET.
            Dim conn As New SqlCeConnection(ConString)

            Dim SaveWarning As New DialogResult

            SaveWarning = MessageBoxEx.Show(StringLookup.ln(-1050529190), StringLookup.ln(-1050485383), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Asterisk)

            Select Case SaveWarning


                Case DialogResult.Yes

                    Try
                        ' The path is the folder of the listed project record whose name the
                        ' combo shows; a name that is not listed throws into the Catch below.
                        Dim dir = CType(project_cbo_projects.Items(project_cbo_projects.FindStringExact(project_cbo_projects.Text)), DataRowView)("Desc").ToString

                        ' The folder is removed first, recursively with all its contents. If that
                        ' fails, the Catch runs before the database is touched, so the record and
                        ' the combo stay as they were.
                        Directory.Delete(dir, True)

                        ' Single quotes in the name are doubled, e.g. Joe's Site becomes Joe''s
                        ' Site, which keeps the quote literal inside a quoted SQL string. The
                        ' fixed text before and after the name comes from the lookup.
                        Dim Delete As String = StringLookup.ln(-1050528783) + project_cbo_projects.Text.Replace("'", "''") + StringLookup.ln(-1050528857)

                        conn.Open()

                        Dim cmdDel As New SqlCeCommand(Delete, conn)

                        cmdDel.ExecuteNonQuery()

                        ' Define the command text.

                        Dim cmdGetProjects As New SqlCeCommand(StringLookup.ln(-1050528833), conn)

                        ' Use the SqlCeCommand in a SqlCeDataAdapter to fill a DataSet.

                        Dim dadProjects As New SqlCeDataAdapter(cmdGetProjects)

                        Dim dstCustomers As New DataSet

                        ' The query result fills a named table that is bound straight to the
                        ' combo. This replaces the old item list, so the deleted project no longer
                        ' appears.
                        dadProjects.Fill(dstCustomers, StringLookup.ln(-1050528872))

                        With project_cbo_projects

                            .DataSource = dstCustomers.Tables(StringLookup.ln(-1050528872))

                            .DisplayMember = StringLookup.ln(-1050528917)

                        End With

                        conn.Close()

                        ' The tree is cleared because it showed the contents of the project just
                        ' removed.
                        explorer_tree.Nodes.Clear()

                        ' Clearing the text after rebinding leaves no project shown. A second
                        ' delete without a new choice therefore reaches the empty-text message.
                        project_cbo_projects.Text = String.Empty

                        MessageBoxEx.Show(StringLookup.ln(-1050528898), StringLookup.ln(-1050528989), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                    Catch ex As Exception

                        ' Any failure, such as a missing folder, a name not in the list or a
                        ' database error, shows the exception message and closes the connection.
                        ' Nothing already deleted is restored.
                        MessageBoxEx.Show(ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)

                        conn.Close()

                    End Try

                ' No removes the database record only and leaves the project folder on disk.
                Case DialogResult.No

                    Try


                        ' The same quote-doubled delete statement as in the Yes branch.
                        Dim Delete As String = StringLookup.ln(-1050528783) + project_cbo_projects.Text.Replace("'", "''") + StringLookup.ln(-1050528857)

                        conn.Open()

                        Dim cmdDel As New SqlCeCommand(Delete, conn)

                        cmdDel.ExecuteNonQuery()

                        Dim cmdGetProjects As New SqlCeCommand(StringLookup.ln(-1050528833), conn)

                        ' Use the SqlCeCommand in a SqlCeDataAdapter to fill a DataSet.

                        Dim dadProjects As New SqlCeDataAdapter(cmdGetProjects)

                        Dim dstCustomers As New DataSet

                        dadProjects.Fill(dstCustomers, StringLookup.ln(-1050528872))

                        project_cbo_projects.DataSource = dstCustomers.Tables(StringLookup.ln(-1050528872))

                        project_cbo_projects.DisplayMember = StringLookup.ln(-1050528917)

                        conn.Close()

                        explorer_tree.Nodes.Clear()

                        project_cbo_projects.Text = String.Empty

                        MessageBoxEx.Show(StringLookup.ln(-1050528971), StringLookup.ln(-1050529565), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                    Catch ex As Exception

                        MessageBoxEx.Show(ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)

                        conn.Close()

                    End Try

                Case DialogResult.Cancel

                    Exit Sub

            End Select
        Else
            MessageBoxEx.Show(StringLookup.ln(-1050529548), StringLookup.ln(-1050529584), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub ShowSettingsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shows the default instance of the settings form modally, so the main form waits until it
        ' closes.
        My.Forms.settings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads a language definition file from the startup folder into every SyntaxEditor on the
    ''' selected tab only; other open tabs keep their language. The four handlers below repeat this
    ''' pattern and differ only in the file they look up.
    ''' </summary>
    Private Sub LoadCssLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Integer = Me.TabStrip.Tabs.Count
        ' With no tabs open there is no selected tab to read, so the handler returns early.
        If c > 0 Then

            ' Every control on the selected tab's panel is cast to SyntaxEditor, so the panel is
            ' expected to hold only editors.
            For Each el As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
                el.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490973), 0)

            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as LoadCssLanguage, with a different definition file.
    ''' </summary>
    Private Sub LoadHtmlLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Integer = Me.TabStrip.Tabs.Count
        If c > 0 Then

            For Each el As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
                el.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490939), 0)

            Next
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Same as LoadCssLanguage, with a different definition file.
    ''' </summary>
    Private Sub LoadJsLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Integer = Me.TabStrip.Tabs.Count
        If c > 0 Then

            For Each el As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
                el.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491022), 0)

            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as LoadCssLanguage, with a different definition file.
    ''' </summary>
    Private Sub LoadPhpLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Integer = Me.TabStrip.Tabs.Count
        If c > 0 Then

            For Each el As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
                el.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050490987), 0)

            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as LoadCssLanguage, with a different definition file.
    ''' </summary>
    Private Sub LoadXmlLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Integer = Me.TabStrip.Tabs.Count
        If c > 0 Then

            For Each el As SyntaxEditor In Me.TabStrip.SelectedTab.AttachedControl.Controls
                el.Document.LoadLanguageFromXml(Application.StartupPath & StringLookup.ln(-1050491041), 0)

            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The menu's current check decides the direction: checked turns highlighting off and unchecked
    ''' turns it on. The handler loads the settings file fresh, writes one of two fixed lookup
    ''' strings into the first matching element, updates each editor in every tab, then saves. The
    ''' toggles below follow the same order.
    ''' </summary>
    Private Sub ToggleLineHighlighting(ByVal sender As Object, ByVal e As EventArgs)

        Dim xmlDoc = XElement.Load(_settingsFilePath)
        ' The first match is taken by index, so the settings file is expected to contain this
        ' element.
        Dim elements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529629)) Select ele

        If mnuEditor_line.Checked = True Then

            mnuEditor_line.Checked = False

            ' Every toggle here writes one shared lookup string for off and another for on. Each
            ' option's element therefore holds one of two values.
            elements(0).SetValue(StringLookup.ln(-1050527102))

            For Each item As SuperTabItem In TabStrip.Tabs

                ' Tabs whose attached control is not a SuperTabControlPanel are skipped rather
                ' than failing the cast.
                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.CurrentLineHighlightingVisible = False

                    Next

                End If

            Next

        Else

            mnuEditor_line.Checked = True

            elements(0).SetValue(StringLookup.ln(-1050492643))

            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.CurrentLineHighlightingVisible = True

                    Next

                End If

            Next

        End If
        ' Saving writes the whole file, including values other toggles stored earlier, because
        ' each handler reloaded it first.
        xmlDoc.Save(_settingsFilePath)

    End Sub

    ''' <summary>
    ''' Same flow as ToggleLineHighlighting, applied to indentation guides and their own settings
    ''' element.
    ''' </summary>
    Private Sub ToggleIndentationGuides(ByVal sender As Object, ByVal e As EventArgs)
        Dim xmlDoc = XElement.Load(_settingsFilePath)
        Dim elements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529609)) Select ele
        If Me.mnuEditor_indentation.Checked = True Then
            mnuEditor_indentation.Checked = False
            elements(0).SetValue(StringLookup.ln(-1050527102))


            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.IndentationGuidesVisible = False


                    Next

                End If

            Next


        Else

            mnuEditor_indentation.Checked = True
            elements(0).SetValue(StringLookup.ln(-1050492643))


            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.IndentationGuidesVisible = True


                    Next

                End If

            Next


        End If
        xmlDoc.Save(_settingsFilePath)

    End Sub
    ''' <summary>
    ''' Same flow as ToggleLineHighlighting, applied to the line number margin.
    ''' </summary>
    Private Sub ToggleLineNumberMargin(ByVal sender As Object, ByVal e As EventArgs)
        Dim xmlDoc = XElement.Load(_settingsFilePath)
        Dim elements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529659)) Select ele

        If Me.mnuEditor_linenumbers.Checked = True Then
            mnuEditor_linenumbers.Checked = False

            elements(0).SetValue(StringLookup.ln(-1050527102))

            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.LineNumberMarginVisible = False

                    Next

                End If

            Next

        Else

            mnuEditor_linenumbers.Checked = True
            elements(0).SetValue(StringLookup.ln(-1050492643))


            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.LineNumberMarginVisible = True

                    Next

                End If

            Next

        End If
        xmlDoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same flow as ToggleLineHighlighting, but the option is set on each editor's Document rather
    ''' than on the editor itself.
    ''' </summary>
    Private Sub ToggleTabsToSpaces(ByVal sender As Object, ByVal e As EventArgs)
        Dim xmlDoc = XElement.Load(_settingsFilePath)
        Dim elements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529685)) Select ele

        If Me.mnuEditor_tabs.Checked = True Then
            mnuEditor_tabs.Checked = False
            elements(0).SetValue(StringLookup.ln(-1050527102))

            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.Document.AutoConvertTabsToSpaces = False

                    Next

                End If

            Next

        Else


            mnuEditor_tabs.Checked = True
            elements(0).SetValue(StringLookup.ln(-1050492643))

            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        el.Document.AutoConvertTabsToSpaces = True

                    Next

                End If

            Next

        End If
        xmlDoc.Save(_settingsFilePath)

    End Sub


    ''' <summary>
    ''' Turning wrap off also clears the wrap glyphs and stores both; turning it on stores only the wrap.
    ''' </summary>
    Private Sub ToggleWordWrap(ByVal sender As Object, ByVal e As EventArgs)

        Dim xmlDoc = XElement.Load(_settingsFilePath)

        Dim elements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529670)) Select ele
        ' Both queries read from the same loaded document, so the single save at the end stores
        ' both changes together.
        Dim wordelements = From ele In xmlDoc.Elements(StringLookup.ln(-1050529675)) Select ele

        If Me.mnuEditor_wordwrap.Checked = True Then

            Me.mnuEditor_wordwrap.Checked = False

            ' Only turning wrapping off clears mnuEditor_glyphs and the wrap glyph. Turning it on
            ' leaves both as they are.
            Me.mnuEditor_glyphs.Checked = False
            elements(0).SetValue(StringLookup.ln(-1050527102))
            wordelements(0).SetValue(StringLookup.ln(-1050527102))

            For Each item As SuperTabItem In TabStrip.Tabs

                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)

                If tabasp IsNot Nothing Then

                    For Each el As SyntaxEditor In tabasp.Controls

                        ' Turning off sets WordWrapType.None and hides the glyph on every editor,
                        ' matching the cleared glyph menu item.
                        el.WordWrap = WordWrapType.None
                        el.WordWrapGlyphVisible = False

                    Next

                End If

            Next

        Else

            Me.mnuEditor_wordwrap.Checked = True
            elements(0).SetValue(StringLookup.ln(-1050492643))
            For Each item As SuperTabItem In TabStrip.Tabs
                Dim tabasp As SuperTabControlPanel = TryCast(item.AttachedControl, SuperTabControlPanel)
                If tabasp IsNot Nothing Then
                    For Each el As SyntaxEditor In tabasp.Controls
                        ' Turning on always selects character wrapping and leaves
                        ' WordWrapGlyphVisible as each editor already had it.
                        el.WordWrap = WordWrapType.Character
                    Next
                End If
            Next

        End If
        ' The save comes after all editors are updated, so a failure while updating editors leaves
        ' the file unchanged while the menu check has already flipped.
        xmlDoc.Save(_settingsFilePath)

    End Sub

End Class
