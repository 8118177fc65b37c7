Imports DevComponents.DotNetBar
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Each setting is read as the string form of the first child node of the first-found element
    ''' with the looked-up name. If that element is missing or empty, ElementAtOrDefault returns
    ''' Nothing and ToString throws, so every key read here must exist in the settings file with a
    ''' value. XElement.Load also throws if _settingsFilePath does not exist.
    ''' </summary>
    Public Sub load_settings_objects()

        ' These encoding entries are appended without clearing the list first, so repeated calls
        ' add them again; the doctype and extension lists below are cleared first.
        cmb_prj_textencoding.Items.Add(StringLookup.ln(-1050494611))
        cmb_prj_textencoding.Items.Add(StringLookup.ln(-1050501104))

        Dim xmlDoc As XElement = XElement.Load(_settingsFilePath)

        ' The element read for the width doubles as the maximized flag. When it holds the
        ' looked-up constant the form is maximized; otherwise its text is the pixel width.
        If xmlDoc.Descendants(StringLookup.ln(-1050492307)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492351) Then
            Me.WindowState = FormWindowState.Maximized
        Else
            ' The node text is converted to Integer on assignment, so "1024" gives Width = 1024
            ' and non-numeric text throws.
            Me.Width = xmlDoc.Descendants(StringLookup.ln(-1050492307)).Nodes.ElementAtOrDefault(0).ToString
            Me.Height = xmlDoc.Descendants(StringLookup.ln(-1050492301)).Nodes.ElementAtOrDefault(0).ToString
        End If

        ' There is no Case Else, so an unrecognised style value keeps the designer's style and
        ' menu checks unchanged.
        Select Case xmlDoc.Descendants(StringLookup.ln(-1050497687)).Nodes.ElementAtOrDefault(0).ToString

            Case StringLookup.ln(-1050528000)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.Windows7Blue
                ' uncheck_mnuStyle runs before the matching menu item is checked, so the check set
                ' on the next line is not undone by it.
                Call uncheck_mnuStyle()
                mnuStyle_win7.Checked = True

            Case StringLookup.ln(-1050527969)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.VisualStudio2010Blue
                Call uncheck_mnuStyle()
                mnuStyle_darkblue.Checked = True

            Case StringLookup.ln(-1050527948)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue
                Call uncheck_mnuStyle()
                mnuStyle_blue.Checked = True

            Case StringLookup.ln(-1050528530)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Silver
                Call uncheck_mnuStyle()
                mnuStyle_silver.Checked = True

            Case StringLookup.ln(-1050528521)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Black
                Call uncheck_mnuStyle()
                mnuStyle_black.Checked = True

            Case StringLookup.ln(-1050528517)
                Me.styler.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007VistaGlass
                Call uncheck_mnuStyle()
                mnuStyle_vista.Checked = True

        End Select

        ' Each editor option here is only switched on when it matches the looked-up constant. Any
        ' other value leaves the menu item in its designer state rather than forcing it off.
        If xmlDoc.Descendants(StringLookup.ln(-1050529629)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_line.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529659)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_linenumbers.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529670)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_wordwrap.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529609)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_indentation.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529675)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_glyphs.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529777)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            ' Enabling the encoding option also unlocks the project text-encoding combo filled at
            ' the top of this method.
            mnuEncodingOption.Checked = True
            cmb_prj_textencoding.Enabled = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529685)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuEditor_tabs.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529326)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            ' For the browser, color and project docks, a match turns AutoHide off and shows the
            ' dock, its panel and its container together. Showing only the dock would leave its
            ' content hidden.
            mnuWindow_browsermanager.Checked = True
            dock_browser.AutoHide = False
            dock_browser.Visible = True
            dock_browser_panel.Visible = True
            dock_browser_container.Visible = True
        Else
            ' Only the dock itself is hidden on this branch; its panel and container keep whatever
            ' visibility they already had.
            dock_browser.Visible = False
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529369)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuWindow_colormanager.Checked = True
            dock_color.AutoHide = False
            dock_color.Visible = True
            dock_color_panel.Visible = True
            dock_color_container.Visible = True
        Else
            dock_color.Visible = False
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050492664)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuWindow_projectmanager.Checked = True
            dock_project.AutoHide = False
            dock_project.Visible = True
            dock_project_panel.Visible = True
            dock_project_container.Visible = True
        Else
            dock_project.Visible = False
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529377)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            ' Unlike the three docks above, the reference, snippet and search docks are shown
            ' without touching AutoHide.
            mnuWindow_referencelist.Checked = True
            dock_references.Visible = True
            dock_refer_panel.Visible = True
            dock_refer_container.Visible = True
        Else
            dock_references.Visible = False
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529398)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuWindow_snippitmanager.Checked = True
            dock_snippit.Visible = True
            dock_snippit_panel.Visible = True
            dock_snippit_container.Visible = True
        Else
            dock_snippit.Visible = False
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529437)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            mnuWindow_search.Checked = True
            dock_search.Visible = True
            dock_search_panel.Visible = True
            dock_search_container.Visible = True
        Else
            dock_search.Visible = False
        End If

        ' The matched case sets both the menu check and the TabStrip alignment, so the two stay in
        ' step. With no match, neither changes.
        Select Case xmlDoc.Descendants(StringLookup.ln(-1050529452)).Nodes.ElementAtOrDefault(0).ToString
            Case StringLookup.ln(-1050529478)
                mnuOptions_editorTabs_left.Checked = True
                TabStrip.TabAlignment = eTabStripAlignment.Left
            Case StringLookup.ln(-1050529488)
                mnuOptions_editorTabs_bottom.Checked = True
                TabStrip.TabAlignment = eTabStripAlignment.Bottom
            Case StringLookup.ln(-1050529524)
                mnuOptions_editorTabs_right.Checked = True
                TabStrip.TabAlignment = eTabStripAlignment.Right
            Case StringLookup.ln(-1050529511)
                mnuOptions_editorTabs_top.Checked = True
                TabStrip.TabAlignment = eTabStripAlignment.Top
        End Select

        ' These explorer options use the opposite rule: only a match on this other constant turns
        ' the feature off. Any other value, including an unexpected one, turns it on.
        If xmlDoc.Descendants(StringLookup.ln(-1050529412)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050527102) Then
            mnuOptions_expl_rowselect.Checked = False
            explorer_tree.FullRowSelect = False
        Else
            mnuOptions_expl_rowselect.Checked = True
            explorer_tree.FullRowSelect = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050529468)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050527102) Then
            mnuOptions_expl_lines.Checked = False
            explorer_tree.ShowLines = False
        Else
            mnuOptions_expl_lines.Checked = True
            explorer_tree.ShowLines = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050527077)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            ' My.Forms.frm_options is the default instance, so these assignments fill the options
            ' form before it is shown and create it if it does not yet exist.
            My.Forms.frm_options.chk_print_linenumbers.Checked = True
        End If

        If xmlDoc.Descendants(StringLookup.ln(-1050527122)).Nodes.ElementAtOrDefault(0).ToString = StringLookup.ln(-1050492643) Then
            My.Forms.frm_options.chk_print_pagecount.Checked = True
        End If

        ' The print title is copied verbatim from the node's string form, with no match against a
        ' constant.
        My.Forms.frm_options.txt_print_title.Text = xmlDoc.Descendants(StringLookup.ln(-1050527044)).Nodes.ElementAtOrDefault(0).ToString

        ' Exactly one search-engine radio button is checked when a case matches; otherwise the
        ' designer default stays selected.
        Select Case xmlDoc.Descendants(StringLookup.ln(-1050532974)).Nodes.ElementAtOrDefault(0).ToString

            Case StringLookup.ln(-1050533010)
                rb_searchengine_google.Checked = True

            Case StringLookup.ln(-1050533017)
                rb_searchengine_yahoo.Checked = True

            Case StringLookup.ln(-1050533048)
                rb_searchengine_bing.Checked = True

            Case StringLookup.ln(-1050533006)
                rb_searchengine_baidu.Checked = True

        End Select

        ' The list is cleared before refilling, so repeated calls do not duplicate the
        ' document-type entries.
        project_cbo_file_doctype.Items.Clear()
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050501104))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050486090))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050486229))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050485816))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050485913))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050484823))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050486610))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050486707))
        project_cbo_file_doctype.Items.Add(StringLookup.ln(-1050625128))

        project_cbo_file_extension.Items.Clear()
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492148))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492742))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492721))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492746))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492771))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492421))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492870))
        project_cbo_file_extension.Items.Add(StringLookup.ln(-1050492850))

        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625129))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625169))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625177))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625156))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625163))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625214))
        mnu_cbo_fontsize.ComboBoxEx.Items.Add(StringLookup.ln(-1050625189))

        ' Fonts are loaded before the saved font name is assigned at the end of the method, so the
        ' Text assignment can line up with a loaded entry.
        mnu_cbo_font.ComboBoxEx.LoadFonts()

        ' These Text assignments come after the lists are filled, so saved values can correspond
        ' to existing items. A value not in a list is still shown as free text.
        project_cbo_file_doctype.Text = xmlDoc.Descendants(StringLookup.ln(-1050533362)).Nodes.ElementAtOrDefault(0).ToString
        project_cbo_file_extension.Text = xmlDoc.Descendants(StringLookup.ln(-1050533348)).Nodes.ElementAtOrDefault(0).ToString
        mnu_cbo_font.Text = xmlDoc.Descendants(StringLookup.ln(-1050529294)).Nodes.ElementAtOrDefault(0).ToString
        mnu_cbo_fontsize.Text = xmlDoc.Descendants(StringLookup.ln(-1050529342)).Nodes.ElementAtOrDefault(0).ToString
        PopulateIconMap()

        Me.Panel4.AutoScroll = True

    End Sub

    Public Sub load_colormap()
        ' Image.FromFile throws if the file under the startup folder is missing. The loaded image
        ' keeps that file open for as long as the image is in use.
        Me.img_colormap.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & StringLookup.ln(-1050625200))
    End Sub

    ''' <summary>
    ''' The connection is created before the local-file check, so every branch below closes and
    ''' disposes it. That includes the early exits inside the read loop.
    ''' </summary>
    Public Sub document_load()

        Dim creditions As New Placeholder()
        Dim sqlserver_connection As New MySqlConnection(StringLookup.ln(-1050528169))
        Dim settings_database_path As String = BaseFolder & StringLookup.ln(-1050625224)

        If File.Exists(settings_database_path) Then

            ' The title carries a suffix while the check runs and is reset to BaseTitle only on
            ' the success path.
            Me.Text = BaseTitle & StringLookup.ln(-1050625268)

            ' The decrypted contents of the local file are later compared with a column of the
            ' first row the server returns.
            Dim decrypted_document_data As String = LoadDecrypted(settings_database_path)
            Dim sqlserver_query As String = creditions.ah()

            Try

                sqlserver_connection.Open()

                ' The command text is the looked-up prefix, the value from creditions.ah() and the
                ' looked-up suffix, joined as plain strings. The same value is also shown on the
                ' About form.
                Dim sqlserver_command As New MySqlCommand(StringLookup.ln(-1050625815) & sqlserver_query & StringLookup.ln(-1050528857), sqlserver_connection)
                Dim sqlserver_reader As MySqlDataReader = sqlserver_command.ExecuteReader()


                ' The loop never reaches a second row: both branches for the first row end in Exit
                ' Sub, so only one row is ever examined.
                While sqlserver_reader.Read

                    Dim crypted_name As String = sqlserver_reader.Item(StringLookup.ln(-1050625851)).ToString

                    ' A mismatch between the local data and the server's column sends the app into
                    ' the set_action path and leaves without loading projects.
                    If decrypted_document_data <> crypted_name Then
                        Call set_action()

                        sqlserver_connection.Close()
                        sqlserver_connection.Dispose()
                        Exit Sub
                    End If

                    ' The About text is built from two columns of the matched row and the query
                    ' value, joined by looked-up separators.
                    My.Forms.frmAbout.txt_documentdata.Text = StringLookup.ln(-1050625834) & sqlserver_reader.Item(StringLookup.ln(-1050625908)).ToString & StringLookup.ln(-1050625896) & sqlserver_reader.Item(StringLookup.ln(-1050625941)).ToString & StringLookup.ln(-1050625945) & sqlserver_query

                    ' The settings file is loaded, edited and saved as a whole here. Only the
                    ' first direct child element with that name is updated, and it must exist or
                    ' SetValue is called on Nothing.
                    Dim settings_file = XElement.Load(_settingsFilePath)
                    Dim settings_key = From key In settings_file.Elements(StringLookup.ln(-1050625929)) Select key
                    settings_key.ElementAtOrDefault(0).SetValue(sqlserver_reader.Item(StringLookup.ln(-1050625908)).ToString)
                    settings_file.Save(_settingsFilePath)

                    sqlserver_connection.Close()
                    sqlserver_connection.Dispose()

                    ' The reader is closed after the connection has been closed and disposed; this
                    ' order is kept on this path.
                    sqlserver_reader.Close()

                    Me.Text = BaseTitle

                    ' The settings file is reloaded from disk after the save above, so this read
                    ' sees the value just written.
                    Dim decrypted_projects_root As XElement = XElement.Load(_settingsFilePath)
                    ' The stored path must point to an existing file before projects and snippets
                    ' are loaded. Otherwise the user chooses between setting the path and running
                    ' with project features switched off.
                    If System.IO.File.Exists(decrypted_projects_root.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString) Then

                        load_projects()
                        load_snippets()

                    Else
                        If MessageBoxEx.Show(StringLookup.ln(-1050491142) _
                                             , StringLookup.ln(-1050506557), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then

                            ' After set_database_path the method ends without calling
                            ' load_projects or load_snippets here.
                            Call set_database_path()

                        Else
                            ' Cancelling leaves the project add button, the update check and the
                            ' navigation bar disabled for this session.
                            xbnProjects_additem.Enabled = False
                            mnuRepo_CheckForUpdates.Enabled = False
                            barNavigationio.Enabled = False
                        End If

                    End If
                    Exit Sub

                End While

                ' Control only reaches here when the first Read returned no row, because a row
                ' always exits inside the loop. This second Read therefore also returns False, and
                ' no row is handled like a mismatch.
                If sqlserver_reader.Read = False Then

                    Call set_action()

                    sqlserver_connection.Close()
                    sqlserver_connection.Dispose()

                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' Only MySqlException is caught here; any other exception from the query or the
                ' settings file propagates to the caller. Err.Number picks which of two messages
                ' is shown.
                If Err.Number = 5 Then

                    MessageBoxEx.Show(StringLookup.ln(-1050625983), StringLookup.ln(-1050506557), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Else
                    MessageBoxEx.Show(StringLookup.ln(-1050626026) & Err.Number & StringLookup.ln(-1050625541), StringLookup.ln(-1050625649), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' This mirrors set_action: the same settings element gets the same looked-up
                ' value, then items are disabled and the title and TabStrip text are set. Only the
                ' message shown differs.
                Dim settings_file = XElement.Load(_settingsFilePath)
                Dim settings_key = From key In settings_file.Elements(StringLookup.ln(-1050625929)) Select key
                settings_key.ElementAtOrDefault(0).SetValue(StringLookup.ln(-1050625644))
                settings_file.Save(_settingsFilePath)

                Call disable_items()

                Me.Text = BaseTitle & StringLookup.ln(-1050492515)
                TabStrip.Text = StringLookup.ln(-1050625139)

                sqlserver_connection.Close()
                sqlserver_connection.Dispose()

            End Try

        Else
            ' With no local file, the method shows the same error state without contacting the
            ' server at all.
            Call set_action()

            sqlserver_connection.Close()
            sqlserver_connection.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' This is called on three paths from document_load: no local file, a mismatched row and no
    ''' row. It shows the error, writes the looked-up value into the first matching settings element
    ''' and disables items.
    ''' </summary>
    Public Sub set_action()

        MessageBoxEx.Show(StringLookup.ln(-1050625693), StringLookup.ln(-1050625649), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Dim settings_file = XElement.Load(_settingsFilePath)
        ' The element is found among direct children only, not descendants. If none exists,
        ' ElementAtOrDefault returns Nothing and the SetValue call throws before anything is
        ' saved.
        Dim settings_key = From warranty In settings_file.Elements(StringLookup.ln(-1050625929)) Select warranty
        settings_key.ElementAtOrDefault(0).SetValue(StringLookup.ln(-1050625644))
        settings_file.Save(_settingsFilePath)

        Call disable_items()

        ' The title suffix and TabStrip text match those set in document_load's catch block, so
        ' both failure routes leave the form looking the same.
        Me.Text = BaseTitle & StringLookup.ln(-1050492515)
        TabStrip.Text = StringLookup.ln(-1050625139)

    End Sub

End Class
