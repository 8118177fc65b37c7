' Handles files dropped onto the form and switches the project and file panels between their
' editing and idle states. A drop is checked for a supported extension, matched against
' already-open tabs by full path, then read into a new SyntaxEditor. The editor is styled from the
' current menu settings, given a highlighting language by extension, and attached to a fresh tab.
' When the browser dock is visible, HTML and XML files are also shown there. The settings_*
' methods come in create/cancel pairs: each create step disables the file menus, sync buttons and
' MdiTabControl1, and the matching cancel step turns them back on.
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Microsoft.Win32
Imports System.TimeSpan
Imports System.IO
Imports System.Xml.XPath
Imports Skybound.Gecko
Partial Public Class frm_main
    Inherits Office2007Form

#Region " REGULAR variables"
#End Region

#Region " MDI "
    Private Sub HandleFileDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim xSyn As New SyntaxEditor
        Dim tagString() As String
        Dim myTab As SuperTabItem
        Dim filename, openfile As String
        Dim tab As SuperTabItem
        Dim panel As SuperTabControlPanel
        Dim ctl As SyntaxEditor
        Dim xSynList As List(Of String)

        ' Only the first path in the dropped list is used; any further files in the same drop are
        ' ignored.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True _
        Then
            tagString = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Try
                ' Extensions are lower-cased before comparing, so "Index.HTML" is accepted as
                ' ".html"; anything else falls through to the advisory message.
                If Path.GetExtension(tagString(0)).ToLower = ".net" Or
                    Path.GetExtension(tagString(0)).ToLower = ".con" Or
                    Path.GetExtension(tagString(0)).ToLower = ".js" Or
                    Path.GetExtension(tagString(0)).ToLower = ".html" Or
                    Path.GetExtension(tagString(0)).ToLower = ".htm" Or
                    Path.GetExtension(tagString(0)).ToLower = ".css" Or
                    Path.GetExtension(tagString(0)).ToLower = ".xml" Or
                    Path.GetExtension(tagString(0)).ToLower = ".xsl" Or
                    Path.GetExtension(tagString(0)).ToLower = ".xslt" Or
                    Path.GetExtension(tagString(0)).ToLower = ".sql" _
                    Then

                    ' A file is already open when an editor's Tag equals its full path; that tab
                    ' is selected and no second copy is created.
                    For Each tab In TabStrip.Tabs
                        panel = TryCast(tab.AttachedControl, SuperTabControlPanel)
                        If panel IsNot Nothing Then
                            For Each ctl In panel.Controls
                                If CStr(ctl.Tag) = Path.GetFullPath(tagString(0)) Then
                                    TabStrip.SelectedTab = tab
                                    Exit Sub
                                End If
                            Next
                        End If
                    Next

                    ' ".con" files are read through LoadDecrypted on the full path, while every
                    ' other accepted type is read as plain text.
                    If Path.GetExtension(tagString(0)).ToLower = ".con" Then
                        openfile = LoadDecrypted(Path.GetFullPath(tagString(0)))
                    Else
                        openfile = File.ReadAllText(tagString(0))
                    End If

                    With xSyn
                        .Dock = DockStyle.Fill
                        .Document.LineModificationMarkingEnabled = True
                        ' CSng throws if the font-size box holds non-numeric text; the Catch then
                        ' shows the exception, and no tab has been created yet.
                        .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text))
                        ' The full path kept in Tag is what the duplicate check compares against
                        ' and what the browsers navigate to.
                        .Tag = Path.GetFullPath(tagString(0))
                        .Text = openfile

                        If mnuEditor_line.Checked = True Then
                            .CurrentLineHighlightingVisible = True
                        End If
                        If mnuEditor_linenumbers.Checked = True Then
                            .LineNumberMarginVisible = True
                        End If
                        If mnuEditor_wordwrap.Checked = True Then
                            .WordWrap = WordWrapType.Word
                        End If
                        If mnuEditor_indentation.Checked = False Then
                            .IndentationGuidesVisible = False
                        End If
                        If mnuEditor_glyphs.Checked = True Then
                            .WordWrapGlyphVisible = True
                        End If
                        If mnuEditor_tabs.Checked = True Then
                            .Document.AutoConvertTabsToSpaces = True
                        End If
                        ' This is set after the menu-driven options, whichever of them are on.
                        .RendererResolved.CurrentLineHighlightExtendsToMargins = (True)

                    End With

                    AddHandler xSyn.SelectionChanged, AddressOf xSynSelectionChange
                    AddHandler xSyn.GotFocus, AddressOf xSynGotFocus
                    AddHandler xSyn.KeyTyping, AddressOf xSynKeyTyping
                    AddHandler xSyn.KeyTyped, AddressOf xSynKeyTyped


                    ' The tab caption is the bare file name, and the language checks below test
                    ' its ending rather than the path.
                    filename = Path.GetFileName(tagString(0))
                    myTab = TabStrip.CreateTab(filename)
                    myTab.AttachedControl.Controls.Add(xSyn)
                    TabStrip.SelectedTab = myTab

                    ' Each ending matches at most one branch because EndsWith is exact. For
                    ' example, "page.html" does not end with ".htm", and "a.xslt" does not end
                    ' with ".xsl". ".net" and ".sql" files get no language loaded here.
                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".html") Then

                        sbar_lbl_doctype.Text = "HTML"
                        ' HTML files load the first language from langs.xml. CSS, XML, XSL, XSLT
                        ' and JS files load the first language from langsX.xml instead.
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langs.xml", 0)
                        Change_format_language.Text = "Format Html"

                    End If

                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".htm") Then

                        sbar_lbl_doctype.Text = "HTML"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langs.xml", 0)
                        Change_format_language.Text = "Format Html"

                    End If

                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".css") Then
                        sbar_lbl_doctype.Text = "CSS"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langsX.xml", 0)
                    End If

                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".xml") _
                        Then
                        sbar_lbl_doctype.Text = "XML"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langsX.xml", 0)
                    End If

                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".xsl") _
                        Then
                        sbar_lbl_doctype.Text = "XSL"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langsX.xml", 0)
                    End If

                    If TabStrip.SelectedTab.Text _
                        .ToLower.EndsWith(".xslt") Then
                        sbar_lbl_doctype.Text = "XSLT"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langsX.xml", 0)
                    End If

                    If TabStrip.SelectedTab.Text.ToLower.EndsWith(".js") _
                        Then
                        sbar_lbl_doctype.Text = "Js"
                        xSyn.Document.LoadLanguageFromXml _
                          (Application.StartupPath & "\langsX.xml", 0)
                    End If

                    ' Config files only get a status label; no language definition is loaded for
                    ' them.
                    If TabStrip.SelectedTab.Text.ToLower _
                        .EndsWith(".con") Then
                        sbar_lbl_doctype.Text = "Webstract Config"
                    End If

                    sbar_lbl_editor_line.Text = String.Empty

                    ' The window caption becomes BaseTitle followed by the dropped file's name.
                    Me.Text = BaseTitle & " - " & filename

                    With xSyn
                        .Focus()
                        .Select()
                        ' Modified is cleared after Text was assigned, so the freshly loaded
                        ' content does not count as an unsaved change.
                        .Document.Modified = False
                    End With

                    conmnu_holder.SetContextMenuEx(xSyn, conmnu_xsyn)


                    If dock_browser.Visible = True Then

                        ' Browser previews happen only for .html, .htm and .xml files, and only
                        ' while the browser dock is showing.
                        If TabStrip.SelectedTab.Text.ToLower _
                             .EndsWith(".html") Or
                           TabStrip.SelectedTab.Text.ToLower _
                             .EndsWith(".htm") Or
                           TabStrip.SelectedTab.Text.ToLower _
                             .EndsWith(".xml") Then

                            browser_ie.Navigate(CStr(xSyn.Tag))
                            browser_ff.Navigate(CStr(xSyn.Tag))

                            ' Each match from FindMatches overwrites the dock caption, so only the
                            ' last one stays visible. An empty list leaves the caption unchanged.
                            xSynList = FindMatches _
                              ("SPECIAL_PATTERNS", xSyn.Text)

                            For Each subStrings As String In xSynList
                                dock_browser.Text = "<token>   " _
                                    & subStrings
                            Next

                        End If

                    End If

                Else
                    MessageBoxEx.Show("Cannot open the file type.", _
                                    "FILE TYPE ADVISORY", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any failure from reading, the font, language loading or navigation ends up here
                ' and shows the full exception text.
                MessageBoxEx.Show(ex.ToString, "FILE TYPE ADVISORY", _
                                MessageBoxButtons.OK)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Setting the Copy effect lets the later drop event fire for file lists. Other data leaves the
    ''' effect unchanged, so HandleFileDrop's own format check is a second guard.
    ''' </summary>
    Private Sub HandleFileDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.FileDrop) = True _
        Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

#End Region

#Region " ProjecTree "

    ''' <summary>
    ''' Opens the project panel for a new project. It clears both text boxes and leaves the name box
    ''' editable and focused. settings_cancel_project undoes this state.
    ''' </summary>
    Public Sub settings_create_project()

        mnuFile_new.Enabled = False
        mnuFile_project.Enabled = False

        project_txt_project_name.Text = String.Empty
        newsyncdirectory.Text = String.Empty
        Btn_sync_newsync.Enabled = False
        Btn_sync_newlinked.Enabled = False
        Btn_sync_newwebstract.Enabled = False
        MdiTabControl1.Enabled = False
        panel_create.Visible = False
        panel_create_proj.Visible = True
        PanelEx2.Expanded = True
        project_txt_project_name.Enabled = True
        project_txt_project_name.Focus()

    End Sub

    ''' <summary>
    ''' Uses the same panel as project creation, but the name box is disabled and focus goes to the
    ''' directory box. The group caption changes here, and settings_cancel_project restores it.
    ''' </summary>
    Public Sub settings_save_project()

        mnuFile_new.Enabled = False
        mnuFile_project.Enabled = False

        project_group_project.Text = "Manage Projects Save"
        Btn_sync_newsync.Enabled = False
        Btn_sync_newwebstract.Enabled = False
        Btn_sync_newlinked.Enabled = False
        MdiTabControl1.Enabled = False

        panel_create.Visible = False
        panel_create_proj.Visible = True
        PanelEx2.Expanded = True
        project_txt_project_name.Enabled = False
        newsyncdirectory.Focus()

    End Sub

    ''' <summary>
    ''' Re-enables the menus and MdiTabControl1. The sync buttons stay disabled while the tab strip
    ''' shows "Start Page" and are enabled otherwise.
    ''' </summary>
    Public Sub settings_cancel_project()

        project_group_project.Text = "Manage Projects"
        PanelEx2.Expanded = False
        mnuFile_new.Enabled = True
        mnuFile_project.Enabled = True

        ' This compares TabStrip.Text, not the selected tab's caption.
        If TabStrip.Text = "Start Page" Then
            Btn_sync_newsync.Enabled = False
            Btn_sync_newlinked.Enabled = False
            Btn_sync_newwebstract.Enabled = False

        Else

            Btn_sync_newsync.Enabled = True
            Btn_sync_newlinked.Enabled = True
            Btn_sync_newwebstract.Enabled = True

        End If


        MdiTabControl1.Enabled = True
        panel_create_proj.Visible = False

    End Sub

    'CLICK ADD FILE FOLDER
    Public Sub settings_create_file()

        ' Shows the file/folder panel and hides the project panel. Because each method sets both
        ' panels' visibility, only one of them shows at a time.
        project_txt_file_name.Text = String.Empty
        PanelEx2.Expanded = True

        mnuFile_new.Enabled = False
        mnuFile_project.Enabled = False
        Btn_sync_newsync.Enabled = False
        Btn_sync_newlinked.Enabled = False
        Btn_sync_newwebstract.Enabled = False
        MdiTabControl1.Enabled = False
        panel_create.Visible = True

        panel_create_proj.Visible = False
        project_txt_file_name.Focus()

    End Sub

    'CANCEL ADD FILE FOLDER
    Public Sub settings_cancel_file()

        ' Mirrors settings_create_file, but decides the sync buttons from whether Save is enabled
        ' rather than from the tab strip text.
        project_txt_file_name.Text = String.Empty
        PanelEx2.Expanded = False

        mnuFile_new.Enabled = True
        mnuFile_project.Enabled = True

        ' If Save is disabled, the three sync buttons stay off; otherwise they come back on.
        If mnuFile_save.Enabled = False Then

            Btn_sync_newsync.Enabled = False
            Btn_sync_newlinked.Enabled = False
            Btn_sync_newwebstract.Enabled = False

        Else

            Btn_sync_newsync.Enabled = True
            Btn_sync_newlinked.Enabled = True
            Btn_sync_newwebstract.Enabled = True

        End If

        MdiTabControl1.Enabled = True
        panel_create.Visible = False

    End Sub

    ''' <summary>
    ''' Clears all six style menu checks, leaving none checked; a caller that wants one style marked
    ''' must check it afterwards.
    ''' </summary>
    Public Sub uncheck_mnuStyle()

        mnuStyle_blue.Checked = False
        mnuStyle_win7.Checked = False
        mnuStyle_darkblue.Checked = False
        mnuStyle_silver.Checked = False
        mnuStyle_black.Checked = False
        mnuStyle_vista.Checked = False

    End Sub

#End Region


End Class
