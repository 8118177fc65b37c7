Imports ActiproSoftware.SyntaxEditor
Imports Skybound.Gecko
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' GeckoFX needs XPCOM started before any Gecko browser navigates, so this runs first.
        Xpcom.Initialize() 'initialize geckofx
        txt_url_address.Text = String.Empty 'clear browser address
        btn_stop.Hide() 'hide stop Button

        'get capslock state
        Dim lbl_capslock As DevComponents.DotNetBar.LabelItem = sbar_lbl_caps
        ' The lock indicators are set once at load because the key handler only refreshes them
        ' after a key press. Bold means on and regular means off.
        If My.Computer.Keyboard.CapsLock = True Then
            lbl_capslock.Font = New Font(sbar.Font, FontStyle.Bold)
        Else
            lbl_capslock.Font = New Font(sbar.Font, FontStyle.Regular)
        End If
        lbl_capslock = Nothing 'release capslock object

        'get numlock state
        Dim lbl_numlock As DevComponents.DotNetBar.LabelItem = sbar_lbl_num
        If My.Computer.Keyboard.NumLock = True Then
            lbl_numlock.Font = New Font(sbar.Font, FontStyle.Bold)
        Else
            lbl_numlock.Font = New Font(sbar.Font, FontStyle.Regular)
        End If
        lbl_numlock = Nothing 'release numlock object

        'clear existing ctrl+[shortcut keys]
        clear_shortcuts_conmnuxsyn()
        'fill modify userline syntax editor, encoding combobox
        Dim cmb_encoding_conxsyn As DevComponents.DotNetBar.Controls.ComboBoxEx = cmb_prj_textencoding
        cmb_encoding_conxsyn.Items.Add("ANSI") 'ADD ANSI
        cmb_encoding_conxsyn.Items.Add("UTF-8") 'ADD UTF-8
        ' The text is set after both items are added, so the default matches a list entry.
        cmb_encoding_conxsyn.Text = "ANSI" 'SET ANSI AS DEFAULT ENCODING
        cmb_encoding_conxsyn = Nothing

        'Add iso639 codes to combo box and internal database
        add_iso_language()
        'Add internal http status codes
        add_http_messages_1xx() 'add http messages started with 1xx
        add_http_messages_2xx() 'add http messages started with 2xx
        add_http_messages_3xx() 'add http messages started with 3xx
        add_http_messages_4xx() 'add http messages started with 4xx
        add_http_messages_5xx() 'add http messages started with 5xx
        'Add columnheaders to Listview, "Character tree"
        create_columnheaders_charactertree()
        'Add reserved characters to Listview, "Character tree"
        add_reserved_characters()

        'Add iso-8859 synmbols
        add_iso8859_symbols()
        'Add iso-8859 character
        add_iso8859_characters()
        'Add math symbols
        add_math_symbols()
        'Add greek letters
        add_greek_letters()
        'Add other entities
        add_other_entities()


        load_settings_objects()
        load_colormap()
    End Sub

    Private Sub OnStartupCheck(sender As Object, e As EventArgs)
        'Check if required file xmlsettings.xml is on path
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) &
                                           "\" & BaseTitle & "\xmlsettings.xml") Then
            'Load document, try to load a file when program is startup by commandline
            document_load()
            ' Layouts are recalculated only after a document may have been loaded from the command
            ' line.
            RecalcAllLayouts()

        Else
            'xmlsettings settingsfile is not on disk so i will have to close the application
            MessageBoxEx.Show("The settings file xmlsettings.xml was not found, the application will now close.", "Error",
                              MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Without the settings file the application exits, because closing and the create
            ' commands all read that file.
            Application.Exit()
        End If
    End Sub

    Private Overloads Sub OnKeyDown(sender As Object, e As KeyEventArgs)
        Dim key As Keys
        ' KeyData includes modifier keys, so Escape and Insert only match when no modifier is
        ' held. Shift+Insert does not toggle the mode label.
        key = e.KeyData

        'if ESC button
        If key = Keys.Escape Then
            ' Both pending file and project settings are dropped before the panel collapses, so
            ' nothing half-entered carries over.
            If ExpandableSplitter1.Expanded Then 'if expanded then
                settings_cancel_file()
                settings_cancel_project()
                ExpandableSplitter1.Expanded = False
            End If
        End If

        'get capslock state
        Dim lbl_capslock As DevComponents.DotNetBar.LabelItem = sbar_lbl_caps
        If My.Computer.Keyboard.CapsLock Then
            lbl_capslock.Font = New Font(sbar.Font, FontStyle.Bold)
        Else
            lbl_capslock.Font = New Font(sbar.Font, FontStyle.Regular)
        End If
        lbl_capslock = Nothing 'release capslock object

        'get numlock state
        Dim lbl_numlock As DevComponents.DotNetBar.LabelItem = sbar_lbl_num
        If My.Computer.Keyboard.NumLock Then
            lbl_numlock.Font = New Font(sbar.Font, FontStyle.Bold)
        Else
            lbl_numlock.Font = New Font(sbar.Font, FontStyle.Regular)
        End If
        lbl_numlock = Nothing 'release numlock object


        'get insert state
        If e.KeyData = Keys.Insert Then
            Dim lbl_textmode As DevComponents.DotNetBar.LabelItem = sbar_lbl_ins
            ' Any label text other than "Overwrite" counts as Insert, so the first press always
            ' switches to Overwrite.
            If lbl_textmode.Text <> "Overwrite" Then
                lbl_textmode.Text = "Overwrite"
                lbl_textmode.Font = New Font(sbar.Font, FontStyle.Bold)
            Else
                lbl_textmode.Text = "Insert"
                lbl_textmode.Font = New Font(sbar.Font, FontStyle.Regular)
            End If
            lbl_textmode = Nothing
        End If
    End Sub

    Private Overloads Sub OnFormClosing(sender As Object, e As FormClosingEventArgs)

        ' The window size is written before the unsaved-changes prompt, so it is saved even when
        ' the close is cancelled. Both elements must already exist in the settings file.
        Dim xmlfilesetting As XElement = XElement.Load(_settingsFilePath)
        Dim filewidth = From el In xmlfilesetting.Elements(StringLookup.ln(-1050492307)) Select el
        Dim fileheight = From el In xmlfilesetting.Elements(StringLookup.ln(-1050492301)) Select el
        If Me.WindowState = FormWindowState.Maximized Then
            ' When maximized, the maximized value is stored instead of numbers, the value that
            ' load_settings_objects compares the width element with.
            filewidth(0).SetValue(StringLookup.ln(-1050492351))
            fileheight(0).SetValue(StringLookup.ln(-1050492351))
            xmlfilesetting.Save(_settingsFilePath)
        Else
            filewidth(0).SetValue(Width)
            fileheight(0).SetValue(Height)
            xmlfilesetting.Save(_settingsFilePath)
        End If

        'if document tabitem.count >=1 check for unsaved tabitems
        If TabStrip.Tabs.Count >= 1 Then
            Dim result As DialogResult = MessageBoxEx.Show("Do you want to save changes on unsaved documents before exit ?", "Close Webstract",
                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' Answering Yes saves every modified document first; a document left unsaved (its
            ' save dialog cancelled) keeps the window open.
            If result = DialogResult.Yes Then
                For Each tab As SuperTabItem In TabStrip.Tabs
                    For Each sb As SyntaxEditor In tab.AttachedControl.Controls
                        If sb.Document.Modified = True Then
                            TabStrip.SelectedTab = tab
                            save_file()
                            If sb.Document.Modified = True Then e.Cancel = True
                        End If
                    Next
                Next
            End If
            ' Answering No cancels the close while a document is modified. The loop below then
            ' asks once per tab that holds a modified editor, and answering Yes there lets the
            ' close go on.
            If result = DialogResult.No Then
                'Display message for every tab item in superab control
                e.Cancel = TabStrip.Tabs.Cast(Of SuperTabItem).Any(Function(t) t.AttachedControl.Controls.Cast(Of SyntaxEditor).Any(Function(sb) sb.Document.Modified))
                For Each tab As SuperTabItem In TabStrip.Tabs
                    Dim panel As SuperTabControlPanel = TryCast(tab.AttachedControl, SuperTabControlPanel)
                    ' Every control in each tab panel must be a SyntaxEditor and every tab must
                    ' carry a SuperTabControlPanel, otherwise this loop throws while the form is
                    ' closing.
                    For Each sb As SyntaxEditor In panel.Controls
                        'look in every syntaxeditor in that tabpage
                        If sb.Document.Modified = True Then
                            result = MessageBoxEx.Show("Do you really want to exit ?", "Choose to save unsaved document" _
                                                       , MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            If result = DialogResult.Yes Then
                                e.Cancel = False
                            End If
                            ' Only the first modified editor in a panel triggers a prompt, so
                            ' there is at most one question per tab.
                            Exit For
                        End If
                    Next
                Next
            End If
        End If

    End Sub

    Private Sub OnSelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs)
        If TabStrip.Tabs.Count > 0 Then
            Me.Text = BaseTitle & " - " & TabStrip.SelectedTab.Text

            ' Matching is done on lower case, so "Index.HTML" shows "HTML document". Extensions
            ' not listed here, including .php, clear the label.
            Dim mylowtext As String = TabStrip.SelectedTab.Text.ToLower()
            If mylowtext.EndsWith(".txt") Then
                sbar_lbl_doctype.Text = "Text document"
            Else
                If mylowtext.EndsWith(".lua") Then
                    sbar_lbl_doctype.Text = "Lua script"
                Else
                    If mylowtext.EndsWith(".htm") Then
                        sbar_lbl_doctype.Text = "HTML document"
                    Else
                        If mylowtext.EndsWith(".html") Then
                            sbar_lbl_doctype.Text = "HTML document"
                        Else
                            If mylowtext.EndsWith(".sql") Then
                                sbar_lbl_doctype.Text = "SQL script"
                            Else
                                If mylowtext.EndsWith(".xml") Then
                                    sbar_lbl_doctype.Text = "XML document"
                                Else
                                    If mylowtext.EndsWith(".css") Then
                                        sbar_lbl_doctype.Text = "Style sheet"
                                    Else
                                        If mylowtext.EndsWith(".py") Then
                                            sbar_lbl_doctype.Text = "Python script"
                                        Else
                                            If mylowtext.EndsWith(".js") Then
                                                sbar_lbl_doctype.Text = "JavaScript file"
                                            Else
                                                sbar_lbl_doctype.Text = String.Empty
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            mylowtext = Nothing

            For Each nm As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                Dim stc As SuperTabItem
                stc = TabStrip.SelectedTab
                'Looking for changes
                If nm.Document.Modified = True Then
                    mnuFile_save.Enabled = True
                End If
                ' Tag holds the file path of the editor. CStr turns a Nothing tag into an empty
                ' string, so unsaved documents skip the preview.
                If CStr(nm.Tag) <> String.Empty Then
                    If stc.Text.ToLower.EndsWith(".html") = True Or stc.Text.ToLower.EndsWith(".htm") = True Or stc.Text.ToLower.EndsWith(".php") = True Then
                        If dock_browser.Visible = True Then
                            If ProcessesRunning("php-cgi") >= 1 And nm.Tag.ToString.ToLower.Contains("php") Then
                                browser_ie.Navigate("file://" & CStr(nm.Tag))
                                browser_ff.Navigate("file://" & CStr(nm.Tag))
                            Else
                                'Goto webpage
                                On Error Resume Next
                                browser_ie.Navigate(CStr(nm.Tag))
                                browser_ff.Navigate(CStr(nm.Tag))
                            End If
                            'Navigate to HREF tag entries
                            'Find HREF ENTRIES in source code editor
                            'Then find all href entries
                            Dim mywordlist As List(Of String)
                            mywordlist = FindMatches("href", nm.Text)
                            'Print all href entries into superinputbox
                            For Each locatehref As String In mywordlist
                                ' Each match overwrites the toolbar text, so only the last href
                                ' stays visible. With no matches the text is left as it was.
                                dock_browser.Text = "href=" & locatehref
                            Next
                        End If
                    End If
                End If
                stc = Nothing
                ' This recomputes the refresh button from the same flag, so the earlier enable
                ' above has no lasting effect.
                If nm.Document.Modified = True Then
                    mnuFile_save.Enabled = True
                Else
                    mnuFile_save.Enabled = False
                End If
                Dim lbl_textmode As DevComponents.DotNetBar.LabelItem = sbar_lbl_ins
                If nm.OverwriteMode = True Then
                    lbl_textmode.Text = "Overwrite"
                    lbl_textmode.Font = New Font(sbar.Font, FontStyle.Bold)
                Else
                    lbl_textmode.Text = "Insert"
                    lbl_textmode.Font = New Font(sbar.Font, FontStyle.Regular)
                End If
                lbl_textmode = Nothing
                ' Focus returns to the editor of the newly selected tab.
                nm.Focus()
            Next
        End If
    End Sub

    Private Sub OnTabClosing(sender As Object, e As SuperTabStripTabItemCloseEventArgs)
        ' The tab being closed need not be the selected one. It is selected first, so the prompt
        ' and the saves below, which act on the selected tab, act on it.
        TabStrip.SelectedTab = CType(e.Tab, SuperTabItem)
        Dim supertabstrip1 As SuperTabControl = TabStrip
        If supertabstrip1.Tabs.Count = 1 And TabStrip.SelectedTab.Text.ToLower = "start page" Then
            'Change application title
            Me.Text = BaseTitle & " - Untitled"
            'Disable Menuitem_2, Cut item
            mnuFile_save.Enabled = False
            'Disable menuitem_2, Undo
            GetStopButton.Enabled = False
        Else
            'Change application title
            If TabStrip.Tabs.Count = 1 Then
                'Change application title
                Me.Text = BaseTitle
                'Disable menuitem_2, Cut item
                mnuFile_save.Enabled = False
                'Disable menuitem_2, undo
                GetStopButton.Enabled = False
            End If
        End If
        supertabstrip1 = Nothing

        For Each nm As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
            'Looking for changes
            If nm.Document.Modified = True Then
                Dim result As DialogResult
                result = MessageBoxEx.Show("File is modified, do you really wan't to save it ?", "Warning",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    ' Answering Yes keeps the tab open. A tab with a known path is saved and
                    ' closed here. An untitled one stays open until the Save As dialog finishes.
                    ' Answering No closes the tab and drops the changes.
                    e.Cancel = True
                    'Save as, untitled file
                    If CStr(nm.Tag) <> String.Empty Then
                        ' The file is written with CR+LF line endings whatever the document used.
                        nm.Document.SaveFile(CStr(nm.Tag), LineTerminator.CarriageReturnNewline)
                        'Reset modified flag
                        nm.Document.Modified = False
                        TabStrip.SelectedTab.Close()
                    Else
                        'Show the SaveAs dialog
                        Call save_file()
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub OnTabRemoved(sender As Object, e As SuperTabStripTabRemovedEventArgs)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''    
        'START ---- Restore webbrowser2 state to default, page not found
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If dock_browser.Visible = True Then
            Dim selection As String
            selection = "about:blank"
            browser_ff.Navigate(selection)
            browser_ie.Navigate(selection)
        Else
            Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''END ---- Restore webbrowser2 state to default, page not found
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    End Sub

    Private Sub OnCreateFileClick(sender As Object, e As EventArgs)
        Me.AcceptButton = true_button 'set accept button to true_button
        dock_project.AutoHide = False 'disable expandable splitter
        dock_project.Visible = True 'toggle toolwindow
        mnu_toolwin_setting.Visible = True 'make menuitem visible
        mnu_toolwin_webbrowser.Visible = True 'make menuitem visible
        mnuWindow_projectmanager.Checked = True 'check menuitem

        RecalcAllLayouts()

        Dim xmlfilesetting As XElement = XElement.Load(_settingsFilePath)
        Dim projectflags = From el In xmlfilesetting.Elements("filecontent") Select el

        ' The filecontent flag is reset to "none" and saved before the file settings panel opens.
        ' The element must already exist.
        projectflags(0).SetValue("none")
        xmlfilesetting.Save(_settingsFilePath)
        settings_create_file()
    End Sub

    Private Sub OnCreateProjectClick(sender As Object, e As EventArgs)

        Dim xmlfilesetting As XElement = XElement.Load(_settingsFilePath)

        'check database if it is valid
        If System.IO.File.Exists(xmlfilesetting.Descendants("database").Nodes()(0).ToString()) Then
            Me.AcceptButton = true_button_project 'set accept button to true_button_project
            dock_project.Visible = True 'toggle toolwindow
            mnu_toolwin_setting.Visible = True 'make menuitem visible
            mnu_toolwin_webbrowser.Visible = True 'make menuitem visible
            mnuWindow_projectmanager.Checked = True 'check menuitem


            ' The settings file is read again here, so filecontent is written to the current file
            ' contents.
            Dim xmlfilesetting1 As XElement = XElement.Load(_settingsFilePath)
            Dim projectflags = From el In xmlfilesetting1.Elements("filecontent") Select el

            projectflags(0).SetValue("none")
            xmlfilesetting1.Save(_settingsFilePath)


            settings_create_project()

        Else
            Dim result As DialogResult
            result = MessageBoxEx.Show("Database not found, please set a valid path to access to database." & vbNewLine & "Do you wan't to set path now?", "Warning",
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If result = DialogResult.OK Then
                Call set_database_path()
            Else
                ' After Cancel these three buttons stay disabled until something else enables
                ' them.
                buttonitem_3.Enabled = False
                buttonitem_7.Enabled = False
                buttonitem_11.Enabled = False
            End If
        End If
    End Sub

End Class
