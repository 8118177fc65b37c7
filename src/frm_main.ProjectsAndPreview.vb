' Drives the main form's project panel, its new-document panel, the two embedded page previews (a
' Gecko browser and a WebBrowser) and the pair of page rulers. Handlers share no in-memory copy of
' the settings: each one loads the XML at _settingsFilePath, changes the first matching child of
' the root and saves it straight back. The project database path is stored in the first database
' element, and every SQL CE connection here uses that stored text as its Data Source. Until
' NewProject has stored a path to an existing file, the project queries have no database to open.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Timers
Imports Microsoft.Win32
Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Editors
Imports System.Data.SqlServerCe
Imports System.Xml.Serialization
Imports Skybound.Gecko
Imports Lyquidity.UtilityLibrary.Controls
Imports System.Drawing.Drawing2D

Partial Public Class frm_main
    Inherits Office2007Form

    ''' <summary>
    ''' Runs as the project dock bar closes. As in OnBrowserDockClosing, a missing element makes
    ''' valueCollection(0) throw before the save.
    ''' </summary>
    Private Sub OnProjectDockClosing(sender As Object, e As BarClosingEventArgs)
        ' Runs while the bar closes: the button is unchecked and "False" is written to the
        ' project dock's element together.
        Me.mnuWindow_projectmanager.Checked = False
        Dim xmlDoc As XElement
        xmlDoc = XElement.Load(_settingsFilePath)
        Dim valueCollection = From data In xmlDoc.Elements(StringLookup.ln(-1050492664)) Select data
        valueCollection(0).SetValue("False")
        xmlDoc.Save(_settingsFilePath)
    End Sub

    Private Sub NewProject(sender As Object, e As EventArgs)

        Dim xmlDoc As XElement
        xmlDoc = XElement.Load(_settingsFilePath)
        ' Uses the first child node of the first database element found at any depth. An empty
        ' database element makes this index throw.
        If File.Exists(xmlDoc.Descendants("database").Nodes()(0).ToString) Then
            ' The project selector stays disabled while a project is being created.
            project_cbo_projects.Enabled = False
            settings_create_project()
        Else
            If MessageBoxEx.Show(nof1, titf1, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                With open_file_dialog
                    .Title = titf2
                    .FileName = FileName
                    .Filter = extbf1
                    If .ShowDialog() = DialogResult.OK Then
                        ' The settings are reloaded here instead of reusing xmlDoc, so the save
                        ' writes the file as it is after the dialog closes.
                        Dim xmlDoc2 As XElement = XElement.Load(_settingsFilePath)
                        Dim valueCollection = From data In xmlDoc2.Elements("database") Select data
                        ' The path (spelled as on disk) is wrapped in spc2 on both sides. This
                        ' stored text is what File.Exists and the Data Source connection
                        ' strings later read back.
                        valueCollection(0).SetValue(spc2 & Path.GetFullPath(.FileName.ToString) & spc2)
                        xmlDoc2.Save(_settingsFilePath)
                        ' Projects and snippets reload only after the new path has been
                        ' saved.
                        load_projects()
                        load_snippets()
                        MessageBoxEx.Show(fileload, titf1, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the project dock for the project named in the selector and fills the name and path
    ''' boxes from its database row.
    ''' </summary>
    Private Sub EditSelectedProject(sender As Object, e As EventArgs)
        With project_cbo_projects
            ' An empty selector text is checked before an empty item list, so an empty text always
            ' gets the missname warning.
            If .Text = String.Empty Then
                MessageBoxEx.Show(missname, prof1, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf .Items.Count = 0 Then
                MessageBoxEx.Show(missprofile, prof1, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                dock_project.AutoHide = False
                dock_project.Visible = True
                dock_project_container.Visible = True
                dock_project_panel.Visible = True
                ' settings_save_project runs before the query, so the panel is set up before its
                ' boxes are filled.
                settings_save_project()

                Dim xmlDoc As XElement
                xmlDoc = XElement.Load(_settingsFilePath)
                Dim sqlconn As New SqlCeConnection("Data Source = " + xmlDoc.Descendants("database").Nodes()(0).ToString)
                Try
                    sqlconn.Open()
                    Dim sqlcomm As New SqlCeCommand("SELECT Name, Desc FROM Project WHERE Name=@Name", sqlconn)
                    sqlcomm.Parameters.AddWithValue("@Name", project_cbo_projects.Text)
                    _dataReader = sqlcomm.ExecuteReader
                    ' If several rows share the name, the last one read fills the boxes. If no row
                    ' matches, the boxes keep their earlier text.
                    While _dataReader.Read
                        txb_file_path.Text = _dataReader("Desc").ToString
                        project_txt_project_name.Text = _dataReader("Name").ToString
                    End While
                    sqlconn.Close()
                Catch ex As Exception
                    MessageBoxEx.Show(Err.Number & errsplit & ex.Message.ToString, prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    sqlconn.Close()
                End Try

            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the selected row's columns into the text boxes, then colours each swatch button from
    ''' the hex text just copied.
    ''' </summary>
    Private Sub ShowSelectedProject(sender As Object, e As EventArgs)
        color_lbl_labels_white()
        ' With nothing selected, drv is Nothing and the first column read throws. The catch
        ' reports it, and the boxes filled so far keep their new text.
        Try
            Dim drv As DataRowView = project_cbo_projects.SelectedItem
            With project_cbo_projects
                txb_ftpacc.Text = drv("Face").ToString
                txb_thecac.Text = drv("Tool").ToString
                txb_notifs.Text = drv("Cyan").ToString
                txb_lineh.Text = drv("Yellow").ToString
                txb_anchors.Text = drv("Orange").ToString
                txb_links.Text = drv("Red").ToString
                txb_texts.Text = drv("Blue").ToString
                txb_tools.Text = drv("Green").ToString
                txb_functions.Text = drv("Turquois").ToString
                txb_snippets.Text = drv("Brown").ToString
                txb_file_path.Text = drv("Desc").ToString
                project_txt_project_name.Text = drv("Name").ToString

            End With

            ' The selector text is cleared only after every column has been read from the row.
            project_cbo_projects.Text = String.Empty
            load_files_explorer_tree()

            ' FromHtml throws on text it cannot parse, and the catch then stops the loop over
            ' buttons. Buttons coloured before the failing one keep their new colour.
            btn_color_face.BackColor = ColorTranslator.FromHtml(hashs & txb_ftpacc.Text)
            btn_color_tool.BackColor = ColorTranslator.FromHtml(hashs & txb_thecac.Text)
            btn_color_cyan.BackColor = ColorTranslator.FromHtml(hashs & txb_notifs.Text)
            btn_color_yellow.BackColor = ColorTranslator.FromHtml(hashs & txb_lineh.Text)
            btn_color_orange.BackColor = ColorTranslator.FromHtml(hashs & txb_anchors.Text)
            btn_color_red.BackColor = ColorTranslator.FromHtml(hashs & txb_links.Text)
            btn_color_blue.BackColor = ColorTranslator.FromHtml(hashs & txb_texts.Text)
            btn_color_green.BackColor = ColorTranslator.FromHtml(hashs & txb_tools.Text)
            btn_color_turquois.BackColor = ColorTranslator.FromHtml(hashs & txb_functions.Text)
            btn_color_brown.BackColor = ColorTranslator.FromHtml(hashs & txb_snippets.Text)

        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & errsplit & ex.Message.ToString, prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BrowseFolder(sender As Object, e As EventArgs)
        Dim pat As FolderBrowserDialog = browse_folder_dialog
        If pat.ShowDialog() = DialogResult.OK Then
            txb_file_path.Text = pat.SelectedPath
        End If
        ' This clears only the local reference; browse_folder_dialog itself is kept. Cancelling
        ' leaves the path text unchanged.
        pat = Nothing
    End Sub

    ''' <summary>
    ''' Saves the project in the name and path boxes, either as a new row or as a path change,
    ''' depending on the group's caption.
    ''' </summary>
    Private Sub SaveProject(sender As Object, e As EventArgs)
        ' And evaluates both tests, and a save goes ahead only when both boxes have text.
        If (project_txt_project_name.Text <> String.Empty) And (txb_file_path.Text <> String.Empty) Then
            Dim xmlDoc As XElement
            xmlDoc = XElement.Load(_settingsFilePath)
            Dim ssqlconn = New SqlCeConnection("Data Source = " + xmlDoc.Descendants("database").Nodes()(0).ToString)
            ' Only the captions pr1 (insert) and pr2 (update) do anything. With any other caption,
            ' nothing is written and the connection is never opened.
            Select Case project_group_project.Text
                Case pr1 'NEW FILE
                    Try
                        color_lbl_labels_white()
                        Dim sqlsave As String = "INSERT INTO Project (Name, Path) VALUES (@Name, @Path)"
                        Try
                            ssqlconn.Open()
                            Dim save_cmd As New SqlCeCommand(sqlsave, ssqlconn)
                            save_cmd.Parameters.AddWithValue("@Name", project_txt_project_name.Text)
                            save_cmd.Parameters.AddWithValue("@Path", txb_file_path.Text)
                            save_cmd.ExecuteNonQuery()
                            ssqlconn.Close()
                            ' The success message appears before the settings write. If that write
                            ' or the reload then fails, the inner catch reports an error for a row
                            ' that is already inserted.
                            MessageBoxEx.Show(profadded, prof2, MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Dim xmlDoc2 As XElement
                            xmlDoc2 = XElement.Load(_settingsFilePath)
                            Dim valueCollection = From data In xmlDoc2.Elements("settings") Select data
                            ' The new project's name becomes the value of the first settings
                            ' element, and that stored value is then read back to select the
                            ' project.
                            valueCollection(0).SetValue(project_txt_project_name.Text)
                            xmlDoc2.Save(_settingsFilePath)

                            settings_cancel_project()
                            ' The project list is reloaded before its text is set from the
                            ' settings, so the new project's name is what is left in the selector.
                            load_projects()
                            project_cbo_projects.Text = xmlDoc2.Descendants("settings").Nodes()(0).ToString
                            load_files_explorer_tree()


                        Catch ex As Exception
                            Dim merr As Int32 : merr = Err.Number
                            MessageBoxEx.Show(merr.ToString & errsplit & ex.Message.ToString, prof1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ssqlconn.Close()

                        End Try

                    Catch ex As Exception
                        Dim merr As Int32 : merr = Err.Number
                        MessageBoxEx.Show(merr.ToString & errsplit & ex.Message.ToString, prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                Case pr2 ' UPDATE PROJECT
                    Try
                        Dim sqlbup As String = "UPDATE Project SET Path=@Path WHERE Name=@Name"
                        ssqlconn.Open()
                        Dim sqlcomm As New SqlCeCommand(sqlbup, ssqlconn)
                        sqlcomm.Parameters.AddWithValue("@Path", txb_file_path.Text)
                        ' The update finds the row by the project's name, which stays locked while
                        ' it is edited.
                        sqlcomm.Parameters.AddWithValue("@Name", project_txt_project_name.Text)
                        sqlcomm.ExecuteNonQuery()
                        ssqlconn.Close()

                        MessageBoxEx.Show(updated, titf1, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        settings_cancel_project()
                        ' The explorer tree is rebuilt after the update so it reads the changed
                        ' path.
                        load_files_explorer_tree()
                    Catch ex As Exception
                        ssqlconn.Close()
                        MessageBoxEx.Show(ex.Message.ToString, prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End Try

            End Select


        Else
            MessageBoxEx.Show(missdetails, prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The first empty box gets focus, so with both empty the name box is focused.
            If project_txt_project_name.Text = String.Empty Then
                project_txt_project_name.Focus()
            Else
                txb_file_path.Focus()
            End If
        End If
    End Sub

    Private Sub CancelProjectSettings(sender As Object, e As EventArgs)
        settings_cancel_project()

    End Sub

    Private Sub OnExpandedChanged(sender As Object, e As ExpandedChangeEventArgs)
        ' Collapsing the web-docs panel drops the form's default button, so Enter no longer clicks
        ' a button on the hidden panel.
        If dock_box_web_docs_filesexpl.Expanded = False Then
            Me.AcceptButton = Nothing
        End If
    End Sub

    Private Sub ToggleEnabledForSelection(sender As Object, e As EventArgs)
        ' The comparison is exact and case-sensitive, so only the two values html1 and php1 enable
        ' the doctype selector.
        If (project_cbo_file_extension.Text = html1) Or (project_cbo_file_extension.Text = php1) Then
            project_cbo_file_doctype.Enabled = True
        Else
            project_cbo_file_doctype.Enabled = False
        End If
    End Sub

    Private Sub CreateDocumentEntry(sender As Object, e As EventArgs)
        If project_txt_file_name.Text <> String.Empty Then
            project_cbo_projects.Enabled = False
            ' add_new_document runs before the selections are saved, so if it throws, the settings
            ' file keeps the earlier values.
            add_new_document()
            Dim xmlDoc As XElement = XElement.Load(_settingsFilePath)
            Dim valueCollection = From data In xmlDoc.Elements("docname") Select data
            ' The two combo values go into the first docname and doctype elements of the settings
            ' root.
            valueCollection(0).SetValue(project_cbo_file_doctype.Text)
            Dim valueCollection1 = From data In xmlDoc.Elements("doctype") Select data
            valueCollection1(0).SetValue(project_cbo_file_extension.Text)
            xmlDoc.Save(_settingsFilePath)
        Else
            MessageBoxEx.Show("Please enter a name for the document.", prof1, MessageBoxButtons.OK, MessageBoxIcon.Error)
            project_txt_file_name.Focus()
        End If
    End Sub

    Private Sub CancelFileSettings(sender As Object, e As EventArgs)
        settings_cancel_file()
    End Sub

    ''' <summary>
    ''' Same as OnProjectDockClosing, but for the browser dock and its menu item.
    ''' </summary>
    Private Sub OnBrowserDockClosing(sender As Object, e As BarClosingEventArgs)
        mnuWindow_browsermanager.Checked = False
        Dim xmlDoc As XElement
        xmlDoc = XElement.Load(_settingsFilePath)
        Dim valueCollection = From data In xmlDoc.Elements(StringLookup.ln(-1050529326)) Select data
        valueCollection(0).SetValue("False")
        xmlDoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Returns every outer tag block for the given tag name, in order of appearance; the regex
    ''' never yields overlapping matches.
    ''' </summary>
    Private Function FindMatches(ByVal pattern As String, ByVal input As String) As List(Of String)
        Dim matches As New List(Of String)()
        ' The pattern goes into the regex unescaped, so regex metacharacters in it act as
        ' regex. With pattern "div", "<div id=""a""></div>", "<div><p>x</p></div>" and
        ' "<div>x</div>" match. The match is case-insensitive and may span lines.
        Dim given_pattern As New Regex("<" + pattern + "([|\s\t\n\r])*(.)*?>" + "(.)*?<\/" + pattern + ">", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        ' Both quantifiers are lazy, so each match stops at the first closing tag. For
        ' "<div><div>a</div></div>" the single match is "<div><div>a</div>". Nothing limits what
        ' follows the name, so with pattern "div", "<divider>x</div>" also matches.
        For Each m As Match In given_pattern.Matches(input)
            matches.Add(m.Value)
        Next
        Return matches
    End Function

    Private Sub ShowCurrentUrl(sender As Object, e As EventArgs)
        txb_web_doc_url.Text = browser_ff.Document.Url.ToString
    End Sub

    Private Sub UpdateGeckoProgress(ByVal sender As Object, ByVal e As GeckoProgressEventArgs)
        Dim progressBar As ProgressBarItem = progess_web_doc
        progressBar.Visible = True
        dock_browser.RecalcLayout()

        ' Maximum is set before Value, so the hide test below compares against this event's range.
        ' If an event reports both as 0, the bar hides at once.
        progressBar.Maximum = e.MaximumProgress

        progressBar.Value = e.CurrentProgress

        ' Like the WebBrowser handler below, the bar hides once Value reaches Maximum.
        If progressBar.Value = progressBar.Maximum Then progressBar.Visible = False
        ' Only the local variable is cleared; progess_web_doc keeps the item.
        progressBar = Nothing


    End Sub

    ''' <summary>
    ''' The WebBrowser version of UpdateGeckoProgress, driving progress_web_doc2 with the same
    ''' set-show-hide steps.
    ''' </summary>
    Private Sub UpdateWebProgress(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs)
        Dim progressBar As ProgressBarItem = progress_web_doc2
        progressBar.Visible = True
        dock_browser.RecalcLayout()

        progressBar.Maximum = e.MaximumProgress

        progressBar.Value = e.CurrentProgress

        If progressBar.Value = progressBar.Maximum Then progressBar.Visible = False
        progressBar = Nothing
    End Sub

    ''' <summary>
    ''' Writes the loaded page's address back into the address box, so redirects show their final
    ''' URL.
    ''' </summary>
    Private Sub UpdateUrlAfterLoad(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        txb_web_doc_url2.Text = browser_ie.Document.Url.ToString
    End Sub

    Private Sub NavigateWebBrowser(sender As Object, e As EventArgs)
        browser_ie.Navigate(txb_web_doc_url2.Text)
    End Sub

    Private Sub NavigateGecko(sender As Object, e As EventArgs)
        browser_ff.Navigate(txb_web_doc_url.Text)
    End Sub

    ''' <summary>
    ''' Form.AcceptButton is the button clicked when Enter is pressed. This handler and the three
    ''' after it set or clear it, so Enter navigates from whichever address box the pair targets.
    ''' </summary>
    Private Sub SetIeAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = btn_project_go
    End Sub

    Private Sub ClearIeAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = Nothing
    End Sub

    Private Sub SetGeckoAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = btn_new_web_doc_OK
    End Sub

    Private Sub ClearGeckoAcceptButton(sender As Object, e As EventArgs)
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Ruler tracking is switched on per ruler here; DisableBothRulerTracking switches both off and
    ''' blanks the shared label.
    ''' </summary>
    Private Sub EnableHorizontalRulerTracking(sender As Object, e As EventArgs)
        ruler_web_doc.MouseTrackingOn = True
    End Sub

    Private Sub EnableVerticalRulerTracking(sender As Object, e As EventArgs)
        ruler_web_doc_v.MouseTrackingOn = True
    End Sub

    Private Sub ShowRulerHoverText(sender As Object, e As RulerControl.HooverValueEventArgs)
        ' "0000" pads to four digits: 37 shows as "0037", -5 as "-0005", and 12345 stays
        ' "12345". Each hover handler reads the mouse location from its own ruler.
        lblRulerValue_doc.Text = "px : " + e.Value.ToString("0000") + " - X,Y : " + ruler_web_doc.MouseLocation.ToString
    End Sub

    ''' <summary>
    ''' Same format as ShowRulerHoverText, but it reads the vertical ruler's mouse location.
    ''' </summary>
    Private Sub ShowRulerHoverLabel(sender As Object, e As RulerControl.HooverValueEventArgs)
        lblRulerValue_doc.Text = "px : " + e.Value.ToString("0000") + " - X,Y : " + ruler_web_doc_v.MouseLocation.ToString
    End Sub

    Private Sub EnableBothRulerTracking(sender As Object, e As EventArgs)
        ruler_web_doc.MouseTrackingOn = True
        ruler_web_doc_v.MouseTrackingOn = True
    End Sub

    Private Sub DisableBothRulerTracking(sender As Object, e As EventArgs)
        ruler_web_doc.MouseTrackingOn = False
        ruler_web_doc_v.MouseTrackingOn = False
        lblRulerValue_doc.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The numeric mode is applied to both rulers, while the settings file stores the menu item's
    ''' name rather than the number.
    ''' </summary>
    Private Sub SetPixelScale(sender As Object, e As EventArgs)
        ' The clear runs first, so this item's Checked state is set after any reset done by
        ' clear_ruler_conmnu.
        clear_ruler_conmnu()
        conmnu_px_web_docs.Checked = True
        ruler_web_doc.ScaleMode = CType(2, enumScaleMode)
        ruler_web_doc_v.ScaleMode = CType(2, enumScaleMode)

        Dim xmlDoc As XElement
        xmlDoc = XElement.Load(_settingsFilePath)
        Dim valueCollection = From data In xmlDoc.Elements("ruler") Select data
        valueCollection(0).SetValue("conmnu_px_web_docs")
        xmlDoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Same steps as SetPixelScale, with mode 3 and the mm menu item's name stored in the first
    ''' ruler element.
    ''' </summary>
    Private Sub SetMillimetreScale(sender As Object, e As EventArgs)
        clear_ruler_conmnu()
        conmnu_mm_wdocs.Checked = True
        ruler_web_doc.ScaleMode = CType(3, enumScaleMode)
        ruler_web_doc_v.ScaleMode = CType(3, enumScaleMode)

        Dim xmlDoc As XElement
        xmlDoc = XElement.Load(_settingsFilePath)
        Dim valueCollection = From data In xmlDoc.Elements("ruler") Select data
        valueCollection(0).SetValue("conmnu_mm_wdocs")
        xmlDoc.Save(_settingsFilePath)
    End Sub
End Class
