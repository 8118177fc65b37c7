Partial Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents _browseFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _charLinesCountStatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _insertCommentMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _capsStatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _insStatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _numStatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _selStatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _editorWordWrapMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editorLineMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editorLineNumbersMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editorIndentationMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editorGlyphsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _fileSaveMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _fileSaveAsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editorMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _insertFolderMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editProjectMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editProjectDeleteMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editJsTemplateMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editPhpTemplateMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _editXmlTemplateMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _windowBrowserManagerMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _utf8StatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents _browserDock As DevComponents.DotNetBar.Bar
    Friend WithEvents _browserDockPanel As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents _browserTabControl As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents _firefoxTabPanel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents _firefoxTab As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents _ieTabPanel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents _ieTab As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents _browserDockContainer As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents _ieBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents _editorTabsMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _intelliIcons As System.Windows.Forms.ImageList
    Friend WithEvents _fileExitMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _explorerImageSplit As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents _explorerImagePanel As DevComponents.DotNetBar.PanelEx
    Friend WithEvents _explorerImagePreview As System.Windows.Forms.PictureBox
    Friend WithEvents _explorerBrowserPreview As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents _explorerTree As System.Windows.Forms.TreeView
    Friend WithEvents _helpMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _helpMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _helpForumMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents _helpRegisterMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents explorer_panel_tree As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ExplorerTreePanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ExplorerMessageLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmb_prj_textencoding As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents tbxFileType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbo_snippets As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txt_snippetsearch As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents conmnu_expl As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEncodingOption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_selectall As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetStopButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Change_format_language As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_toolwin_setting As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_toolwin_webbrowser As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btn_sync_newsync As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btn_sync_newlinked As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btn_sync_newwebstract As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_copy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_cut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_paste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_stop As DevComponents.DotNetBar.ButtonX
    Friend WithEvents InputTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbo_flashtypes As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents mnuEdit_starter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_asp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_html5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_html As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_nsis As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_php As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_python As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_starter_9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_entry As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_search As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents barNavigationio As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepo_CheckForUpdates As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xbnProjects_additem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents rb_searchengine_google As System.Windows.Forms.RadioButton
    Friend WithEvents rb_searchengine_yahoo As System.Windows.Forms.RadioButton
    Friend WithEvents ThirdButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SeventeenthButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EighteenthButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentiethButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentyFirstButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentySecondButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentyThirdButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentyFourthButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentySixthButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TwentySeventhButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetHistoryButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetTabButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetHelpButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetExitButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetBookmarkButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GetSettingsButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_open As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_save As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_check_errors As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_save_as_html As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_undo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_tools As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_encode_html_chars As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_find_multiple_files As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_snippet_enable_mobile_simulation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_project_close As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_update_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_download_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_file_save As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_strings_analyzer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_upload_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_new_table As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_table_designer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_file_properties As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_code_snippets As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_finder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_find_files As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_compresser_extracter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_preferences As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_codeview_properties As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_create_compressed_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_create_self_extracting_compressed_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_ssh_manager As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_incremental_search_files_list As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_file_rename As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_file_delete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents adv_http_messages As DevComponents.AdvTree.AdvTree
    Friend WithEvents btn_color_blue As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_brown As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_cyan As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_face As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_green As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_orange As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_red As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_tool As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_turquois As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_color_yellow As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_find_and_replace As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_formatSyntaxEditor_deleteblanklines As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_formatSyntaxEditor_deleteline As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_new_web_doc_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_project_go As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_replace As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReplaceAll As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_save_settings As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_search As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_undoredoXsyn_clearline_indicators As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_clearmarks As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_copy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_cut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_delete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_paste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_redo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_undoredoXsyn_undo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonitem_11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonitem_3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonitem_7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cbo_search As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents char_ast As System.Windows.Forms.ImageList
    Friend WithEvents chk_matchcase As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_wholeword As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkbox_casematch As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkbox_findreplace As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkbox_wordmatch As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmb_type As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents comb_direction As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents conmnu_mm_wdocs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conmnu_px_web_docs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents css_bgcolor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_bgcolor_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_margin_bottom_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_margin_bottom_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_margin_left_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_margin_left_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_margin_right_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_margin_right_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_margin_top_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_margin_top_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_padding_bottom_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_padding_bottom_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_padding_left_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_padding_left_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_padding_right_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_padding_right_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents css_padding_top_box As DevComponents.DotNetBar.LabelX
    Friend WithEvents css_padding_top_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dock_box_web_docs_filesexpl As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents ExplorerApplyButton As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ExplorerPathPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ExplorerPathTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ExplorerSettingsPanel As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents FileIconList As System.Windows.Forms.ImageList
    Friend WithEvents findGoButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents findInput As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GetFolderTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents imagelist_menu As System.Windows.Forms.ImageList
    Friend WithEvents img_expressions As System.Windows.Forms.ImageList
    Friend WithEvents imgl_main As System.Windows.Forms.ImageList
    Friend WithEvents lblRulerValue_doc As DevComponents.DotNetBar.LabelItem
    Friend WithEvents MdiTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents mnu_expl_delete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_new_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_new_folder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_open As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_expl_rename As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents newsyncdirectory As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents panel15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel41 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel43 As DevComponents.DotNetBar.LabelX
    Friend WithEvents panel_create As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents panel_create_proj As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents pnl_preview As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents progess_web_doc As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents progress_web_doc2 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents rb_searchengine_baidu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rb_searchengine_bing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ruler_web_doc As Lyquidity.UtilityLibrary.Controls.RulerControl
    Friend WithEvents ruler_web_doc_v As Lyquidity.UtilityLibrary.Controls.RulerControl
    Friend WithEvents SmallImages As System.Windows.Forms.ImageList
    Friend WithEvents textBox22 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox28 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox29 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox31 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox36 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox37 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox41 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox45 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox48 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textBox52 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents tree_snippets As System.Windows.Forms.TreeView
    Friend WithEvents true_button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents true_button_project As DevComponents.DotNetBar.ButtonX
    Friend WithEvents True_margin_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents tvSelectedTable As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents tvSelectTable As System.Windows.Forms.TreeView
    Friend WithEvents txb_anchors As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_file_path As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_ftpacc As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_functions As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_lineh As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_links As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_notifs As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_snippets As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_texts As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_thecac As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_tools As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_web_doc_url As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txb_web_doc_url2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_blue As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_caretproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_disabledtextbackgroundproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_disabledtextproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_find_words As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_green As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_hex As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_highlightbackgroundproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_highlightproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_inactiveselectedbackgroundproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_inactiveselectedproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_location_new_project As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_project_path As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_red As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_replace As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_search As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_selectedbackgroundproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_selectedproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_tenthproperty As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_url_address As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtTable As DevComponents.DotNetBar.Controls.TextBoxX

    Public Sub New()
        InitializeComponent()
        BaseTitle = "Webstract"
        Me.Text = BaseTitle
        BaseFolder = Application.StartupPath
        _settingsFilePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & BaseTitle & "\xmlsettings.xml"
        _extensionIcons = New SortedList(Of String, Integer)
        EncryptionKey = New Byte() {87, 101, 98, 115, 116, 114, 97, 99, 116, 32, 100, 111, 99, 117, 109, 101, 110, 116, 32, 107, 101, 121, 32, 48, 49, 50, 51, 52, 53, 54, 55, 56}
        EncryptionIv = New Byte() {87, 101, 98, 115, 116, 114, 97, 99, 116, 32, 105, 118, 32, 48, 49, 50}
        _placeholder = New Placeholder()
    End Sub

    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()
        Me.styler = New DevComponents.DotNetBar.StyleManager()
        Me.manager = New DevComponents.DotNetBar.DotNetBarManager()
        Me.dock_bottom = New DevComponents.DotNetBar.DockSite()
        Me.dock_left = New DevComponents.DotNetBar.DockSite()
        Me.dock_right = New DevComponents.DotNetBar.DockSite()
        Me.dock_panel_top = New DevComponents.DotNetBar.DockSite()
        Me.dock_panel_left = New DevComponents.DotNetBar.DockSite()
        Me.dock_panel_right = New DevComponents.DotNetBar.DockSite()
        Me.dock_top = New DevComponents.DotNetBar.DockSite()
        Me.dock_panel_bottom = New DevComponents.DotNetBar.DockSite()
        Me.sbar = New DevComponents.DotNetBar.Bar()
        Me.menu_bar = New DevComponents.DotNetBar.Bar()
        Me.dock_project = New DevComponents.DotNetBar.Bar()
        Me.dock_project_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.project_split_new = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.project_panel_new = New DevComponents.DotNetBar.PanelEx()
        Me.project_group_project = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.project_txt_project_name = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.project_txt_project_path = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.project_btn_project_folder = New DevComponents.DotNetBar.ButtonX()
        Me.project_btn_project_cancel = New DevComponents.DotNetBar.ButtonX()
        Me.project_btn_project_oksave = New DevComponents.DotNetBar.ButtonX()
        Me.project_group_file = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.project_txt_file_name = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.project_cbo_file_extension = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.project_cbo_file_doctype = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.project_btn_file_cancel = New DevComponents.DotNetBar.ButtonX()
        Me.project_btn_file_ok = New DevComponents.DotNetBar.ButtonX()
        Me.project_toolbar = New DevComponents.DotNetBar.Bar()
        Me.project_toolbar_project_new = New DevComponents.DotNetBar.ButtonItem()
        Me.project_toolbar_project_edit = New DevComponents.DotNetBar.ButtonItem()
        Me.project_toolbar_project_delete = New DevComponents.DotNetBar.ButtonItem()
        Me.dock_project_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.dock_color = New DevComponents.DotNetBar.Bar()
        Me.dock_color_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.colors_panel_project_colors = New DevComponents.DotNetBar.PanelEx()
        Me.color_lbl_appcolor10 = New DevComponents.DotNetBar.LabelX()
        Me.color_lbl_appcolor9 = New DevComponents.DotNetBar.LabelX()
        Me.color_lbl_appcolor8 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_del_appcolor10 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_btn_del_appcolor9 = New DevComponents.DotNetBar.ButtonX()
        Me.color_lbl_appcolor7 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_del_appcolor8 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_add_appcolor5 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_btn_add_appcolor4 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor9 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_lbl_appcolor2 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_add_appcolor10 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_txt_appcolor10 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_lbl_appcolor5 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_add_appcolor9 = New DevComponents.DotNetBar.ButtonX()
        Me.color_lbl_appcolor3 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_add_appcolor8 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_del_appcolor7 = New DevComponents.DotNetBar.ButtonX()
        Me.color_lbl_appcolor1 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_add_appcolor6 = New DevComponents.DotNetBar.ButtonX()
        Me.color_lbl_appcolor4 = New DevComponents.DotNetBar.LabelX()
        Me.color_lbl_appcolor6 = New DevComponents.DotNetBar.LabelX()
        Me.color_btn_add_appcolor1 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_add_appcolor7 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_del_appcolor1 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_del_appcolor2 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_add_appcolor3 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_del_appcolor6 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_add_appcolor2 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_btn_del_appcolor3 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_btn_del_appcolor5 = New DevComponents.DotNetBar.ButtonX()
        Me.color_btn_del_appcolor4 = New DevComponents.DotNetBar.ButtonX()
        Me.color_txt_appcolor4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_txt_appcolor6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_txt_appcolor5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_toolbar_project_colors = New DevComponents.DotNetBar.Bar()
        Me.color_lbl_title2 = New DevComponents.DotNetBar.LabelItem()
        Me.color_split_colorpicker = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.color_panel_colorpicker = New DevComponents.DotNetBar.PanelEx()
        Me.color_pick = New Colors.EyeDropper()
        Me.color_map_txt_r = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_map_lbl_hex = New DevComponents.DotNetBar.LabelX()
        Me.color_map_txt_hex = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_map_lbl_r = New DevComponents.DotNetBar.LabelX()
        Me.color_map_lbl_b = New DevComponents.DotNetBar.LabelX()
        Me.color_map_txt_g = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_map_txt_b = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.color_map_lbl_g = New DevComponents.DotNetBar.LabelX()
        Me.color_toolbar_colorpicker = New DevComponents.DotNetBar.Bar()
        Me.color_lbl_title1 = New DevComponents.DotNetBar.LabelItem()
        Me.color_split_colormap = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.color_panel_colormap = New DevComponents.DotNetBar.PanelEx()
        Me.img_colormap = New System.Windows.Forms.PictureBox()
        Me.dock_color_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.mnuFile_new = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_project = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_open = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_html5 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_401_frame = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_401_strict = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_401_trans = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_xhtml_frame = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_xhtml_strict = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_xhtml_trans = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_doctype_xhtml11 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_lorem = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_doctype = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_doctype_html5 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_doctype_401_frame = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_doctype_401_strict = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_doctype_401_trans = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_xhtml_frame = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_xhtml_strict = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_xhtml_trans = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_xhtml_11 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_css_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_lorem_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuWindow = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuWindow_colormanager = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuWindow_projectmanager = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_cbo_font = New DevComponents.DotNetBar.ComboBoxItem()
        Me.mnu_cbo_fontsize = New DevComponents.DotNetBar.ComboBoxItem()
        Me.mnuStyle = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_black = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_blue = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_silver = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_vista = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_win7 = New DevComponents.DotNetBar.ButtonItem()
        Me.document_tab = New DevComponents.DotNetBar.SuperTabControl()
        Me.mnuFile = New DevComponents.DotNetBar.ButtonItem()
        Me.sbar_lbl_doctype = New DevComponents.DotNetBar.LabelItem()
        Me.sbar_lbl_editor_line = New DevComponents.DotNetBar.LabelItem()
        Me.browse_folder_dialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.open_file_dialog = New System.Windows.Forms.OpenFileDialog()
        Me.sbar_lbl_char_lines_count = New DevComponents.DotNetBar.LabelItem()
        Me.mnuInsert_comment = New DevComponents.DotNetBar.ButtonItem()
        Me.sbar_lbl_caps = New DevComponents.DotNetBar.LabelItem()
        Me.sbar_lbl_ins = New DevComponents.DotNetBar.LabelItem()
        Me.sbar_lbl_num = New DevComponents.DotNetBar.LabelItem()
        Me.sbar_lbl_sel = New DevComponents.DotNetBar.LabelItem()
        Me.mnuEditor_wordwrap = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_line = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_linenumbers = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_indentation = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_glyphs = New DevComponents.DotNetBar.ButtonItem()
        Me.save_file_dialog = New System.Windows.Forms.SaveFileDialog()
        Me.mnuFile_save = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_save_as = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_folder = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_project = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_project_delete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_js_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_php_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_xml_template = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuWindow_browsermanager = New DevComponents.DotNetBar.ButtonItem()
        Me.sbar_lbl_utf8 = New DevComponents.DotNetBar.LabelItem()
        Me.dock_browser = New DevComponents.DotNetBar.Bar()
        Me.dock_browser_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.browser_tab = New DevComponents.DotNetBar.SuperTabControl()
        Me.browser_tab_ff_panel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.browser_tab_ff = New DevComponents.DotNetBar.SuperTabItem()
        Me.browser_tab_ie_panel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.browser_tab_ie = New DevComponents.DotNetBar.SuperTabItem()
        Me.dock_browser_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.browser_ie = New System.Windows.Forms.WebBrowser()
        Me.mnuEditor_tabs = New DevComponents.DotNetBar.ButtonItem()
        Me.intelli_icons = New System.Windows.Forms.ImageList()
        Me.mnuFile_exit = New DevComponents.DotNetBar.ButtonItem()
        Me.explorer_split_image = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.explorer_panel_image = New DevComponents.DotNetBar.PanelEx()
        Me.explorer_image_preview = New System.Windows.Forms.PictureBox()
        Me.explorer_browser_preview = New Skybound.Gecko.GeckoWebBrowser()
        Me.explorer_tree = New System.Windows.Forms.TreeView()
        Me.mnuHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuHelp_help = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuHelp_forum = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuHelp_register = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuHelp_about = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuHelp_update = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_snippit = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_holder = New DevComponents.DotNetBar.ContextMenuBar()
        Me.conmnu_expl_file = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_new = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_open = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_delete = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_rename = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_refresh = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_expand = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_collapse = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_folder = New DevComponents.DotNetBar.ButtonItem()
        Me.tooltip = New DevComponents.DotNetBar.SuperTooltip()
        Me.mnuWindow_snippitmanager = New DevComponents.DotNetBar.ButtonItem()
        Me.dock_snippit = New DevComponents.DotNetBar.Bar()
        Me.dock_snippit_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.dock_snippit_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.snippit_panel_bottom = New DevComponents.DotNetBar.PanelEx()
        Me.snippit_toolbar = New DevComponents.DotNetBar.Bar()
        Me.snippit_btn_new = New DevComponents.DotNetBar.ButtonItem()
        Me.snippit_tree = New System.Windows.Forms.TreeView()
        Me.snippit_split_bottom = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.mnuWindow_referencelist = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuInsert_htaccess = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.tree_icons = New System.Windows.Forms.ImageList()
        Me.mnuOptions_expl = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_expl_rowselect = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_expl_lines = New DevComponents.DotNetBar.ButtonItem()
        Me.explorer_search_btn = New DevComponents.DotNetBar.ButtonX()
        Me.explorer_txt_search = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.conmnu_expl_openlocation = New DevComponents.DotNetBar.ButtonItem()
        Me.project_explorer_top = New DevComponents.DotNetBar.PanelEx()
        Me.explorer_lbl_split = New DevComponents.DotNetBar.LabelX()
        Me.web_lbl_point = New DevComponents.DotNetBar.LabelItem()
        Me.conmnu_ruler = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_ruler_cm = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_ruler_inch = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_ruler_pix = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_ruler_pt = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_lang = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_langCSS = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_langHTML = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_langJS = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_langPHP = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_langXML = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_htaccess = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_asp = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_html5 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_html = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_4 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_5 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_nsis = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_php = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_python = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_starter_9 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEdit_entry = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_expl_search = New DevComponents.DotNetBar.ButtonItem()
        Me.progress_ff = New DevComponents.DotNetBar.ProgressBarItem()
        Me.progress_ie = New DevComponents.DotNetBar.ProgressBarItem()
        Me.snippit_txt_example = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.nav_bar_ie = New DevComponents.DotNetBar.Bar()
        Me.nav_bar_btn_ie = New DevComponents.DotNetBar.ButtonX()
        Me.nav_bar_txt_ie = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.nav_bar_lbl_ie = New DevComponents.DotNetBar.LabelItem()
        Me.nav_bar_ff = New DevComponents.DotNetBar.Bar()
        Me.nav_bar_btn_ff = New DevComponents.DotNetBar.ButtonX()
        Me.nav_bar_txt_ff = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.nav_bar_lbl_ff = New DevComponents.DotNetBar.LabelItem()
        Me.color_panel_lbl_lower = New DevComponents.DotNetBar.LabelX()
        Me.mnuOptions_editorTabs = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_editorTabs_top = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_editorTabs_right = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_editorTabs_bottom = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOptions_editorTabs_left = New DevComponents.DotNetBar.ButtonItem()
        Me.browser_ff = New Skybound.Gecko.GeckoWebBrowser()
        Me.mnuOptions_lang = New DevComponents.DotNetBar.ButtonItem()
        Me.nodes_icons = New System.Windows.Forms.ImageList()
        Me.mnuOptions_proj_path = New DevComponents.DotNetBar.ButtonItem()
        Me.sbar_cbo_reference = New DevComponents.DotNetBar.ComboBoxItem()
        Me.project_cbo_projects = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.snippet_cbo_type = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.conmnu_xsyn = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_undo = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_redo = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_cut = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_copy = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_paste = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_print = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_printsettings = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_pagesetup = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFile_printpreview = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_del = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_del_del = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_del_curline = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_del_empline = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_ins_comm = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_ins_lorem = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_win_snippet = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEditor_intellisense = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuStyle_darkblue = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_editor_intellisense = New DevComponents.DotNetBar.ButtonItem()
        Me.dock_search = New DevComponents.DotNetBar.Bar()
        Me.dock_search_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.dock_search_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.search_btn_markall = New DevComponents.DotNetBar.ButtonX()
        Me.search_panel_match = New DevComponents.DotNetBar.PanelEx()
        Me.search_chk_case = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.search_chk_word = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.search_txt_search = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.search_lbl_find = New DevComponents.DotNetBar.LabelX()
        Me.search_btn_findnext = New DevComponents.DotNetBar.ButtonX()
        Me.mnuWindow_search = New DevComponents.DotNetBar.ButtonItem()
        Me.conmnu_xsyn_markers = New DevComponents.DotNetBar.ButtonItem()
        Me.dock_references = New DevComponents.DotNetBar.Bar()
        Me.dock_refer_panel = New DevComponents.DotNetBar.PanelDockContainer()
        Me.tab_refer_stab = New DevComponents.DotNetBar.SuperTabControl()
        Me.dock_refer_stab_charpanel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.character_tree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.dock_refer_stab_char = New DevComponents.DotNetBar.SuperTabItem()
        Me.dock_refer_stab_httppanel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.dock_refer_stab_http = New DevComponents.DotNetBar.SuperTabItem()
        Me.dock_refer_stab_isolangpanel = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.dock_refer_stab_isoloang = New DevComponents.DotNetBar.SuperTabItem()
        Me.dock_refer_container = New DevComponents.DotNetBar.DockContainerItem()
        Me.dock_refer_isolang_tree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.dock_refer_httpmess_tree = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector3 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle()
        Me.search_chk_replace = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.search_txt_replace = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.search_btn_replaceall = New DevComponents.DotNetBar.ButtonX()
        Me.search_btn_replace = New DevComponents.DotNetBar.ButtonX()
        Me.search_lbl_lookin = New DevComponents.DotNetBar.LabelX()
        Me.search_cbo_lookin = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.conmnu_xsyn_markers_all = New DevComponents.DotNetBar.ButtonItem()
        Me.explorer_panel_tree = New DevComponents.DotNetBar.PanelEx()
        Me.ExplorerMessageLabel = New DevComponents.DotNetBar.LabelX()
        Me.cmb_prj_textencoding = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.tbxFileType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txt_snippetsearch = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.conmnu_expl = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuEncodingOption = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_undoredoXsyn_selectall = New DevComponents.DotNetBar.ButtonItem()
        Me.GetStopButton = New DevComponents.DotNetBar.ButtonItem()
        Me.Change_format_language = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_toolwin_setting = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_toolwin_webbrowser = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_sync_newsync = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_sync_newlinked = New DevComponents.DotNetBar.ButtonItem()
        Me.Btn_sync_newwebstract = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_expl_copy = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_expl_cut = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu_expl_paste = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_stop = New DevComponents.DotNetBar.ButtonX()
        Me.cbo_flashtypes = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.barNavigationio = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepo_CheckForUpdates = New DevComponents.DotNetBar.ButtonItem()
        Me.xbnProjects_additem = New DevComponents.DotNetBar.ButtonItem()
        Me.rb_searchengine_google = New System.Windows.Forms.RadioButton()
        Me.rb_searchengine_yahoo = New System.Windows.Forms.RadioButton()
        Me.ThirdButton = New DevComponents.DotNetBar.ButtonItem()
        Me.SeventeenthButton = New DevComponents.DotNetBar.ButtonItem()
        Me.EighteenthButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentiethButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentyFirstButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentySecondButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentyThirdButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentyFourthButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentySixthButton = New DevComponents.DotNetBar.ButtonItem()
        Me.TwentySeventhButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetHistoryButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetTabButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetHelpButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetExitButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetBookmarkButton = New DevComponents.DotNetBar.ButtonItem()
        Me.GetSettingsButton = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_open = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_save = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_check_errors = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_save_as_html = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_undo = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_tools = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_encode_html_chars = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_find_multiple_files = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_snippet_enable_mobile_simulation = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_project_close = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_update_file = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_download_file = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_file_save = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_strings_analyzer = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_upload_file = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_new_table = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_table_designer = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_file_properties = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_code_snippets = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_finder = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_find_files = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_compresser_extracter = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_preferences = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_codeview_properties = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_create_compressed_file = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_create_self_extracting_compressed_file = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_ssh_manager = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_incremental_search_files_list = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_file_rename = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_file_delete = New DevComponents.DotNetBar.ButtonItem()
        Me.Ruler1 = New Lyquidity.UtilityLibrary.Controls.RulerControl()
        Me.VRuler1 = New Lyquidity.UtilityLibrary.Controls.RulerControl()
        Me.RulerCMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulerCMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulerInchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulerInchesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        Me.document_tab.Dock = DockStyle.Fill
        Me.Controls.Add(Me.document_tab)
        Me.dock_panel_bottom.Dock = DockStyle.Bottom
        Me.dock_panel_bottom.Height = 230
        Me.Controls.Add(Me.dock_panel_bottom)
        Me.dock_right.Dock = DockStyle.Right
        Me.dock_right.Width = 320
        Me.Controls.Add(Me.dock_right)
        Me.dock_left.Dock = DockStyle.Left
        Me.dock_left.Width = 290
        Me.Controls.Add(Me.dock_left)
        Me.dock_panel_left.Dock = DockStyle.Left
        Me.dock_panel_left.Width = 230
        Me.Controls.Add(Me.dock_panel_left)
        Me.dock_panel_right.Dock = DockStyle.Right
        Me.dock_panel_right.Width = 0
        Me.Controls.Add(Me.dock_panel_right)
        Me.dock_panel_top.Dock = DockStyle.Top
        Me.dock_panel_top.Height = 0
        Me.Controls.Add(Me.dock_panel_top)
        Me.dock_bottom.Dock = DockStyle.Bottom
        Me.dock_bottom.Height = 26
        Me.Controls.Add(Me.dock_bottom)
        Me.dock_top.Dock = DockStyle.Top
        Me.dock_top.Height = 26
        Me.Controls.Add(Me.dock_top)
        Me.menu_bar.Dock = DockStyle.Fill
        Me.dock_top.Controls.Add(Me.menu_bar)
        Me.sbar.Dock = DockStyle.Fill
        Me.dock_bottom.Controls.Add(Me.sbar)
        Me.project_cbo_projects.Dock = DockStyle.Top
        Me.dock_project_panel.Controls.Add(Me.project_cbo_projects)
        Me.project_toolbar.Dock = DockStyle.Top
        Me.project_toolbar.Height = 26
        Me.dock_project_panel.Controls.Add(Me.project_toolbar)
        Me.explorer_panel_tree.Dock = DockStyle.Fill
        Me.dock_project_panel.Controls.Add(Me.explorer_panel_tree)
        Me.explorer_panel_tree.BringToFront()
        Me.explorer_tree.Dock = DockStyle.Fill
        Me.explorer_tree.HideSelection = False
        Me.explorer_tree.AllowDrop = True
        Me.explorer_tree.ImageList = Me.tree_icons
        Me.explorer_panel_tree.Controls.Add(Me.explorer_tree)
        Me.project_explorer_top.Dock = DockStyle.Top
        Me.project_explorer_top.Height = 28
        Me.explorer_panel_tree.Controls.Add(Me.project_explorer_top)
        Me.explorer_txt_search.Dock = DockStyle.Fill
        Me.project_explorer_top.Controls.Add(Me.explorer_txt_search)
        Me.explorer_search_btn.Dock = DockStyle.Right
        Me.explorer_search_btn.Width = 60
        Me.explorer_search_btn.Text = "Search"
        Me.project_explorer_top.Controls.Add(Me.explorer_search_btn)
        Me.explorer_lbl_split.Dock = DockStyle.Bottom
        Me.explorer_lbl_split.Height = 18
        Me.explorer_lbl_split.Text = "Preview"
        Me.explorer_panel_tree.Controls.Add(Me.explorer_lbl_split)
        Me.explorer_split_image.Dock = DockStyle.Bottom
        Me.explorer_split_image.ExpandableControl = Me.explorer_panel_image
        Me.explorer_split_image.Expanded = False
        Me.explorer_panel_tree.Controls.Add(Me.explorer_split_image)
        Me.explorer_panel_image.Dock = DockStyle.Bottom
        Me.explorer_panel_image.Height = 150
        Me.explorer_panel_tree.Controls.Add(Me.explorer_panel_image)
        Me.explorer_browser_preview.Dock = DockStyle.Fill
        Me.explorer_panel_image.Controls.Add(Me.explorer_browser_preview)
        Me.explorer_image_preview.Dock = DockStyle.Fill
        Me.explorer_image_preview.SizeMode = PictureBoxSizeMode.Zoom
        Me.explorer_panel_image.Controls.Add(Me.explorer_image_preview)
        Me.project_panel_new.Dock = DockStyle.Top
        Me.project_panel_new.Height = 190
        Me.dock_project_panel.Controls.Add(Me.project_panel_new)
        Me.project_split_new.Dock = DockStyle.Top
        Me.project_split_new.ExpandableControl = Me.project_panel_new
        Me.project_split_new.Expanded = False
        Me.dock_project_panel.Controls.Add(Me.project_split_new)
        Me.project_group_project.Dock = DockStyle.Fill
        Me.project_group_project.Text = "Manage Projects"
        Me.project_group_project.Visible = False
        Me.project_panel_new.Controls.Add(Me.project_group_project)
        Me.project_group_file.Dock = DockStyle.Fill
        Me.project_group_file.Text = "New document"
        Me.project_group_file.Visible = False
        Me.project_panel_new.Controls.Add(Me.project_group_file)
        Me.project_txt_project_name.Location = New Point(6, 22)
        Me.project_txt_project_name.Width = 250
        Me.project_group_project.Controls.Add(Me.project_txt_project_name)
        Me.project_txt_project_path.Location = New Point(6, 48)
        Me.project_txt_project_path.Width = 190
        Me.project_group_project.Controls.Add(Me.project_txt_project_path)
        Me.project_btn_project_folder.Location = New Point(200, 47)
        Me.project_btn_project_folder.Width = 56
        Me.project_btn_project_folder.Text = "Browse"
        Me.project_group_project.Controls.Add(Me.project_btn_project_folder)
        Me.ExplorerMessageLabel.Location = New Point(6, 76)
        Me.ExplorerMessageLabel.Width = 250
        Me.ExplorerMessageLabel.Height = 30
        Me.project_group_project.Controls.Add(Me.ExplorerMessageLabel)
        Me.project_btn_project_oksave.Location = New Point(6, 110)
        Me.project_btn_project_oksave.Width = 80
        Me.project_btn_project_oksave.Text = "OK"
        Me.project_group_project.Controls.Add(Me.project_btn_project_oksave)
        Me.project_btn_project_cancel.Location = New Point(92, 110)
        Me.project_btn_project_cancel.Width = 80
        Me.project_btn_project_cancel.Text = "Cancel"
        Me.project_group_project.Controls.Add(Me.project_btn_project_cancel)
        Me.project_txt_file_name.Location = New Point(6, 22)
        Me.project_txt_file_name.Width = 160
        Me.project_group_file.Controls.Add(Me.project_txt_file_name)
        Me.project_cbo_file_extension.Location = New Point(172, 22)
        Me.project_cbo_file_extension.Width = 84
        Me.project_group_file.Controls.Add(Me.project_cbo_file_extension)
        Me.project_cbo_file_doctype.Location = New Point(6, 50)
        Me.project_cbo_file_doctype.Width = 160
        Me.project_cbo_file_doctype.Enabled = False
        Me.project_group_file.Controls.Add(Me.project_cbo_file_doctype)
        Me.cmb_prj_textencoding.Location = New Point(172, 50)
        Me.cmb_prj_textencoding.Width = 84
        Me.cmb_prj_textencoding.Enabled = False
        Me.project_group_file.Controls.Add(Me.cmb_prj_textencoding)
        Me.tbxFileType.Location = New Point(6, 78)
        Me.tbxFileType.Width = 250
        Me.tbxFileType.Enabled = False
        Me.project_group_file.Controls.Add(Me.tbxFileType)
        Me.project_btn_file_ok.Location = New Point(6, 110)
        Me.project_btn_file_ok.Width = 80
        Me.project_btn_file_ok.Text = "OK"
        Me.project_group_file.Controls.Add(Me.project_btn_file_ok)
        Me.project_btn_file_cancel.Location = New Point(92, 110)
        Me.project_btn_file_cancel.Width = 80
        Me.project_btn_file_cancel.Text = "Cancel"
        Me.project_group_file.Controls.Add(Me.project_btn_file_cancel)
        Me.colors_panel_project_colors.Dock = DockStyle.Fill
        Me.colors_panel_project_colors.AutoScroll = True
        Me.dock_color_panel.Controls.Add(Me.colors_panel_project_colors)
        Me.color_toolbar_project_colors.Dock = DockStyle.Top
        Me.color_toolbar_project_colors.Height = 26
        Me.dock_color_panel.Controls.Add(Me.color_toolbar_project_colors)
        Me.color_panel_lbl_lower.Dock = DockStyle.Top
        Me.color_panel_lbl_lower.Height = 18
        Me.color_panel_lbl_lower.Text = "Project colours"
        Me.dock_color_panel.Controls.Add(Me.color_panel_lbl_lower)
        Me.color_panel_colormap.Dock = DockStyle.Top
        Me.color_panel_colormap.Height = 120
        Me.dock_color_panel.Controls.Add(Me.color_panel_colormap)
        Me.img_colormap.Dock = DockStyle.Fill
        Me.img_colormap.SizeMode = PictureBoxSizeMode.StretchImage
        Me.color_panel_colormap.Controls.Add(Me.img_colormap)
        Me.color_split_colormap.Dock = DockStyle.Top
        Me.color_split_colormap.ExpandableControl = Me.color_panel_colormap
        Me.color_split_colormap.Expanded = False
        Me.dock_color_panel.Controls.Add(Me.color_split_colormap)
        Me.color_panel_colorpicker.Dock = DockStyle.Top
        Me.color_panel_colorpicker.Height = 86
        Me.dock_color_panel.Controls.Add(Me.color_panel_colorpicker)
        Me.color_split_colorpicker.Dock = DockStyle.Top
        Me.color_split_colorpicker.ExpandableControl = Me.color_panel_colorpicker
        Me.dock_color_panel.Controls.Add(Me.color_split_colorpicker)
        Me.color_toolbar_colorpicker.Dock = DockStyle.Top
        Me.color_toolbar_colorpicker.Height = 26
        Me.dock_color_panel.Controls.Add(Me.color_toolbar_colorpicker)
        Me.color_pick.Location = New Point(6, 6)
        Me.color_pick.Size = New Size(70, 70)
        Me.color_panel_colorpicker.Controls.Add(Me.color_pick)
        Me.color_map_lbl_r.Location = New Point(84, 8)
        Me.color_map_lbl_r.Width = 34
        Me.color_map_lbl_r.Text = "R"
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_lbl_r)
        Me.color_map_txt_r.Location = New Point(120, 6)
        Me.color_map_txt_r.Width = 70
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_txt_r)
        Me.color_map_lbl_g.Location = New Point(194, 8)
        Me.color_map_lbl_g.Width = 34
        Me.color_map_lbl_g.Text = "G"
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_lbl_g)
        Me.color_map_txt_g.Location = New Point(230, 6)
        Me.color_map_txt_g.Width = 70
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_txt_g)
        Me.color_map_lbl_b.Location = New Point(84, 38)
        Me.color_map_lbl_b.Width = 34
        Me.color_map_lbl_b.Text = "B"
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_lbl_b)
        Me.color_map_txt_b.Location = New Point(120, 36)
        Me.color_map_txt_b.Width = 70
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_txt_b)
        Me.color_map_lbl_hex.Location = New Point(194, 38)
        Me.color_map_lbl_hex.Width = 34
        Me.color_map_lbl_hex.Text = "HEX"
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_lbl_hex)
        Me.color_map_txt_hex.Location = New Point(230, 36)
        Me.color_map_txt_hex.Width = 70
        Me.color_panel_colorpicker.Controls.Add(Me.color_map_txt_hex)
        Me.color_lbl_appcolor1.Location = New Point(6, 6)
        Me.color_lbl_appcolor1.Size = New Size(40, 22)
        Me.color_lbl_appcolor1.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor1)
        Me.color_txt_appcolor1.Location = New Point(52, 6)
        Me.color_txt_appcolor1.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor1)
        Me.color_btn_add_appcolor1.Location = New Point(168, 6)
        Me.color_btn_add_appcolor1.Width = 50
        Me.color_btn_add_appcolor1.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor1)
        Me.color_btn_del_appcolor1.Location = New Point(222, 6)
        Me.color_btn_del_appcolor1.Width = 50
        Me.color_btn_del_appcolor1.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor1)
        Me.color_lbl_appcolor2.Location = New Point(6, 34)
        Me.color_lbl_appcolor2.Size = New Size(40, 22)
        Me.color_lbl_appcolor2.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor2)
        Me.color_txt_appcolor2.Location = New Point(52, 34)
        Me.color_txt_appcolor2.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor2)
        Me.color_btn_add_appcolor2.Location = New Point(168, 34)
        Me.color_btn_add_appcolor2.Width = 50
        Me.color_btn_add_appcolor2.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor2)
        Me.color_btn_del_appcolor2.Location = New Point(222, 34)
        Me.color_btn_del_appcolor2.Width = 50
        Me.color_btn_del_appcolor2.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor2)
        Me.color_lbl_appcolor3.Location = New Point(6, 62)
        Me.color_lbl_appcolor3.Size = New Size(40, 22)
        Me.color_lbl_appcolor3.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor3)
        Me.color_txt_appcolor3.Location = New Point(52, 62)
        Me.color_txt_appcolor3.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor3)
        Me.color_btn_add_appcolor3.Location = New Point(168, 62)
        Me.color_btn_add_appcolor3.Width = 50
        Me.color_btn_add_appcolor3.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor3)
        Me.color_btn_del_appcolor3.Location = New Point(222, 62)
        Me.color_btn_del_appcolor3.Width = 50
        Me.color_btn_del_appcolor3.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor3)
        Me.color_lbl_appcolor4.Location = New Point(6, 90)
        Me.color_lbl_appcolor4.Size = New Size(40, 22)
        Me.color_lbl_appcolor4.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor4)
        Me.color_txt_appcolor4.Location = New Point(52, 90)
        Me.color_txt_appcolor4.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor4)
        Me.color_btn_add_appcolor4.Location = New Point(168, 90)
        Me.color_btn_add_appcolor4.Width = 50
        Me.color_btn_add_appcolor4.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor4)
        Me.color_btn_del_appcolor4.Location = New Point(222, 90)
        Me.color_btn_del_appcolor4.Width = 50
        Me.color_btn_del_appcolor4.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor4)
        Me.color_lbl_appcolor5.Location = New Point(6, 118)
        Me.color_lbl_appcolor5.Size = New Size(40, 22)
        Me.color_lbl_appcolor5.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor5)
        Me.color_txt_appcolor5.Location = New Point(52, 118)
        Me.color_txt_appcolor5.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor5)
        Me.color_btn_add_appcolor5.Location = New Point(168, 118)
        Me.color_btn_add_appcolor5.Width = 50
        Me.color_btn_add_appcolor5.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor5)
        Me.color_btn_del_appcolor5.Location = New Point(222, 118)
        Me.color_btn_del_appcolor5.Width = 50
        Me.color_btn_del_appcolor5.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor5)
        Me.color_lbl_appcolor6.Location = New Point(6, 146)
        Me.color_lbl_appcolor6.Size = New Size(40, 22)
        Me.color_lbl_appcolor6.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor6)
        Me.color_txt_appcolor6.Location = New Point(52, 146)
        Me.color_txt_appcolor6.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor6)
        Me.color_btn_add_appcolor6.Location = New Point(168, 146)
        Me.color_btn_add_appcolor6.Width = 50
        Me.color_btn_add_appcolor6.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor6)
        Me.color_btn_del_appcolor6.Location = New Point(222, 146)
        Me.color_btn_del_appcolor6.Width = 50
        Me.color_btn_del_appcolor6.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor6)
        Me.color_lbl_appcolor7.Location = New Point(6, 174)
        Me.color_lbl_appcolor7.Size = New Size(40, 22)
        Me.color_lbl_appcolor7.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor7)
        Me.color_txt_appcolor7.Location = New Point(52, 174)
        Me.color_txt_appcolor7.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor7)
        Me.color_btn_add_appcolor7.Location = New Point(168, 174)
        Me.color_btn_add_appcolor7.Width = 50
        Me.color_btn_add_appcolor7.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor7)
        Me.color_btn_del_appcolor7.Location = New Point(222, 174)
        Me.color_btn_del_appcolor7.Width = 50
        Me.color_btn_del_appcolor7.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor7)
        Me.color_lbl_appcolor8.Location = New Point(6, 202)
        Me.color_lbl_appcolor8.Size = New Size(40, 22)
        Me.color_lbl_appcolor8.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor8)
        Me.color_txt_appcolor8.Location = New Point(52, 202)
        Me.color_txt_appcolor8.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor8)
        Me.color_btn_add_appcolor8.Location = New Point(168, 202)
        Me.color_btn_add_appcolor8.Width = 50
        Me.color_btn_add_appcolor8.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor8)
        Me.color_btn_del_appcolor8.Location = New Point(222, 202)
        Me.color_btn_del_appcolor8.Width = 50
        Me.color_btn_del_appcolor8.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor8)
        Me.color_lbl_appcolor9.Location = New Point(6, 230)
        Me.color_lbl_appcolor9.Size = New Size(40, 22)
        Me.color_lbl_appcolor9.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor9)
        Me.color_txt_appcolor9.Location = New Point(52, 230)
        Me.color_txt_appcolor9.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor9)
        Me.color_btn_add_appcolor9.Location = New Point(168, 230)
        Me.color_btn_add_appcolor9.Width = 50
        Me.color_btn_add_appcolor9.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor9)
        Me.color_btn_del_appcolor9.Location = New Point(222, 230)
        Me.color_btn_del_appcolor9.Width = 50
        Me.color_btn_del_appcolor9.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor9)
        Me.color_lbl_appcolor10.Location = New Point(6, 258)
        Me.color_lbl_appcolor10.Size = New Size(40, 22)
        Me.color_lbl_appcolor10.BackColor = Color.White
        Me.colors_panel_project_colors.Controls.Add(Me.color_lbl_appcolor10)
        Me.color_txt_appcolor10.Location = New Point(52, 258)
        Me.color_txt_appcolor10.Width = 110
        Me.colors_panel_project_colors.Controls.Add(Me.color_txt_appcolor10)
        Me.color_btn_add_appcolor10.Location = New Point(168, 258)
        Me.color_btn_add_appcolor10.Width = 50
        Me.color_btn_add_appcolor10.Text = "Add"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_add_appcolor10)
        Me.color_btn_del_appcolor10.Location = New Point(222, 258)
        Me.color_btn_del_appcolor10.Width = 50
        Me.color_btn_del_appcolor10.Text = "Clear"
        Me.colors_panel_project_colors.Controls.Add(Me.color_btn_del_appcolor10)
        Me.tab_refer_stab.Dock = DockStyle.Fill
        Me.dock_refer_panel.Controls.Add(Me.tab_refer_stab)
        Me.snippit_tree.Dock = DockStyle.Fill
        Me.dock_snippit_panel.Controls.Add(Me.snippit_tree)
        Me.txt_snippetsearch.Dock = DockStyle.Top
        Me.dock_snippit_panel.Controls.Add(Me.txt_snippetsearch)
        Me.snippet_cbo_type.Dock = DockStyle.Top
        Me.dock_snippit_panel.Controls.Add(Me.snippet_cbo_type)
        Me.snippit_toolbar.Dock = DockStyle.Top
        Me.snippit_toolbar.Height = 26
        Me.dock_snippit_panel.Controls.Add(Me.snippit_toolbar)
        Me.snippit_split_bottom.Dock = DockStyle.Bottom
        Me.snippit_split_bottom.ExpandableControl = Me.snippit_panel_bottom
        Me.dock_snippit_panel.Controls.Add(Me.snippit_split_bottom)
        Me.snippit_panel_bottom.Dock = DockStyle.Bottom
        Me.snippit_panel_bottom.Height = 90
        Me.dock_snippit_panel.Controls.Add(Me.snippit_panel_bottom)
        Me.snippit_txt_example.Dock = DockStyle.Fill
        Me.snippit_txt_example.Multiline = True
        Me.snippit_txt_example.ReadOnly = True
        Me.snippit_txt_example.ScrollBars = ScrollBars.Both
        Me.snippit_panel_bottom.Controls.Add(Me.snippit_txt_example)
        Me.search_lbl_find.Location = New Point(6, 9)
        Me.search_lbl_find.Width = 60
        Me.search_lbl_find.Text = "Find"
        Me.dock_search_panel.Controls.Add(Me.search_lbl_find)
        Me.search_txt_search.Location = New Point(70, 6)
        Me.search_txt_search.Width = 240
        Me.dock_search_panel.Controls.Add(Me.search_txt_search)
        Me.search_btn_findnext.Location = New Point(316, 5)
        Me.search_btn_findnext.Width = 90
        Me.search_btn_findnext.Text = "Find next"
        Me.dock_search_panel.Controls.Add(Me.search_btn_findnext)
        Me.search_btn_markall.Location = New Point(412, 5)
        Me.search_btn_markall.Width = 90
        Me.search_btn_markall.Text = "Mark all"
        Me.dock_search_panel.Controls.Add(Me.search_btn_markall)
        Me.search_chk_replace.Location = New Point(6, 34)
        Me.search_chk_replace.Width = 64
        Me.search_chk_replace.Text = "Replace"
        Me.dock_search_panel.Controls.Add(Me.search_chk_replace)
        Me.search_txt_replace.Location = New Point(70, 34)
        Me.search_txt_replace.Width = 240
        Me.search_txt_replace.Enabled = False
        Me.dock_search_panel.Controls.Add(Me.search_txt_replace)
        Me.search_btn_replace.Location = New Point(316, 33)
        Me.search_btn_replace.Width = 90
        Me.search_btn_replace.Text = "Replace"
        Me.search_btn_replace.Enabled = False
        Me.dock_search_panel.Controls.Add(Me.search_btn_replace)
        Me.search_btn_replaceall.Location = New Point(412, 33)
        Me.search_btn_replaceall.Width = 90
        Me.search_btn_replaceall.Text = "Replace all"
        Me.search_btn_replaceall.Enabled = False
        Me.dock_search_panel.Controls.Add(Me.search_btn_replaceall)
        Me.search_lbl_lookin.Location = New Point(6, 65)
        Me.search_lbl_lookin.Width = 60
        Me.search_lbl_lookin.Text = "Look in"
        Me.dock_search_panel.Controls.Add(Me.search_lbl_lookin)
        Me.search_cbo_lookin.Location = New Point(70, 62)
        Me.search_cbo_lookin.Width = 240
        Me.search_cbo_lookin.Items.AddRange(New Object() {"Current File", "All Files", StringLookup.ln(-1050489590)})
        Me.search_cbo_lookin.SelectedIndex = 0
        Me.dock_search_panel.Controls.Add(Me.search_cbo_lookin)
        Me.search_panel_match.Location = New Point(316, 60)
        Me.search_panel_match.Size = New Size(200, 28)
        Me.dock_search_panel.Controls.Add(Me.search_panel_match)
        Me.search_chk_case.Location = New Point(0, 4)
        Me.search_chk_case.Width = 95
        Me.search_chk_case.Text = "Match case"
        Me.search_panel_match.Controls.Add(Me.search_chk_case)
        Me.search_chk_word.Location = New Point(98, 4)
        Me.search_chk_word.Width = 100
        Me.search_chk_word.Text = "Whole word"
        Me.search_panel_match.Controls.Add(Me.search_chk_word)
        Me.browser_tab.Dock = DockStyle.Fill
        Me.dock_browser_panel.Controls.Add(Me.browser_tab)
        Me.browser_ff.Dock = DockStyle.Fill
        Me.browser_tab_ff_panel.Controls.Add(Me.browser_ff)
        Me.VRuler1.Dock = DockStyle.Left
        Me.VRuler1.Width = 24
        Me.VRuler1.Orientation = Orientation.Vertical
        Me.browser_tab_ff_panel.Controls.Add(Me.VRuler1)
        Me.Ruler1.Dock = DockStyle.Top
        Me.Ruler1.Height = 24
        Me.Ruler1.Orientation = Orientation.Horizontal
        Me.browser_tab_ff_panel.Controls.Add(Me.Ruler1)
        Me.nav_bar_txt_ff.Dock = DockStyle.Top
        Me.browser_tab_ff_panel.Controls.Add(Me.nav_bar_txt_ff)
        Me.nav_bar_btn_ff.Dock = DockStyle.Right
        Me.nav_bar_btn_ff.Width = 50
        Me.nav_bar_btn_ff.Text = "Go"
        Me.nav_bar_ff.Controls.Add(Me.nav_bar_btn_ff)
        Me.nav_bar_ff.Dock = DockStyle.Top
        Me.nav_bar_ff.Height = 26
        Me.browser_tab_ff_panel.Controls.Add(Me.nav_bar_ff)
        Me.browser_ie.Dock = DockStyle.Fill
        Me.browser_tab_ie_panel.Controls.Add(Me.browser_ie)
        Me.nav_bar_txt_ie.Dock = DockStyle.Top
        Me.browser_tab_ie_panel.Controls.Add(Me.nav_bar_txt_ie)
        Me.nav_bar_btn_ie.Dock = DockStyle.Right
        Me.nav_bar_btn_ie.Width = 50
        Me.nav_bar_btn_ie.Text = "Go"
        Me.nav_bar_ie.Controls.Add(Me.nav_bar_btn_ie)
        Me.nav_bar_ie.Dock = DockStyle.Top
        Me.nav_bar_ie.Height = 26
        Me.browser_tab_ie_panel.Controls.Add(Me.nav_bar_ie)
        Me.character_tree.Dock = DockStyle.Fill
        Me.dock_refer_stab_charpanel.Controls.Add(Me.character_tree)
        Me.dock_refer_httpmess_tree.Dock = DockStyle.Fill
        Me.dock_refer_stab_httppanel.Controls.Add(Me.dock_refer_httpmess_tree)
        Me.dock_refer_isolang_tree.Dock = DockStyle.Fill
        Me.dock_refer_stab_isolangpanel.Controls.Add(Me.dock_refer_isolang_tree)
        Me.dock_project.Text = "Projects"
        Me.dock_project.Dock = DockStyle.Fill
        Me.dock_project.Width = 280
        Me.dock_left.Controls.Add(Me.dock_project)
        Me.dock_project_panel.Dock = DockStyle.Fill
        Me.dock_project.Controls.Add(Me.dock_project_panel)
        Me.dock_project_container.Text = "Projects"
        Me.dock_project_container.Control = Me.dock_project_panel
        Me.dock_color.Text = "Colors"
        Me.dock_color.Dock = DockStyle.Fill
        Me.dock_color.Width = 310
        Me.dock_right.Controls.Add(Me.dock_color)
        Me.dock_color_panel.Dock = DockStyle.Fill
        Me.dock_color.Controls.Add(Me.dock_color_panel)
        Me.dock_color_container.Text = "Colors"
        Me.dock_color_container.Control = Me.dock_color_panel
        Me.dock_references.Text = "References"
        Me.dock_references.Dock = DockStyle.Fill
        Me.dock_references.Width = 310
        Me.dock_right.Controls.Add(Me.dock_references)
        Me.dock_refer_panel.Dock = DockStyle.Fill
        Me.dock_references.Controls.Add(Me.dock_refer_panel)
        Me.dock_refer_container.Text = "References"
        Me.dock_refer_container.Control = Me.dock_refer_panel
        Me.dock_snippit.Text = "Snippets"
        Me.dock_snippit.Dock = DockStyle.Fill
        Me.dock_snippit.Width = 220
        Me.dock_panel_left.Controls.Add(Me.dock_snippit)
        Me.dock_snippit_panel.Dock = DockStyle.Fill
        Me.dock_snippit.Controls.Add(Me.dock_snippit_panel)
        Me.dock_snippit_container.Text = "Snippets"
        Me.dock_snippit_container.Control = Me.dock_snippit_panel
        Me.dock_search.Text = "Find and Replace"
        Me.dock_search.Dock = DockStyle.Fill
        Me.dock_search.Height = 110
        Me.dock_panel_bottom.Controls.Add(Me.dock_search)
        Me.dock_search_panel.Dock = DockStyle.Fill
        Me.dock_search.Controls.Add(Me.dock_search_panel)
        Me.dock_search_container.Text = "Find and Replace"
        Me.dock_search_container.Control = Me.dock_search_panel
        Me.dock_browser.Text = "Browser"
        Me.dock_browser.Dock = DockStyle.Fill
        Me.dock_browser.Height = 300
        Me.dock_panel_bottom.Controls.Add(Me.dock_browser)
        Me.dock_browser_panel.Dock = DockStyle.Fill
        Me.dock_browser.Controls.Add(Me.dock_browser_panel)
        Me.dock_browser_container.Text = "Browser"
        Me.dock_browser_container.Control = Me.dock_browser_panel
        Me.project_toolbar_project_new.Text = "New"
        Me.project_toolbar_project_edit.Text = "Edit"
        Me.project_toolbar_project_delete.Text = "Delete"
        Me.color_lbl_title2.Text = "Project colours"
        Me.color_lbl_title1.Text = "Colour picker"
        Me.mnuFile_new.Text = "&New document"
        Me.mnuFile_project.Text = "New &project"
        Me.mnuFile_open.Text = "&Open..."
        Me.mnuInsert.Text = "&Insert"
        Me.mnuInsert_doctype.Text = "Doctype"
        Me.mnuInsert_doctype_html5.Text = "HTML 5"
        Me.mnuInsert_doctype_401_frame.Text = "HTML 4.01 Frameset"
        Me.mnuInsert_doctype_401_strict.Text = "HTML 4.01 Strict"
        Me.mnuInsert_doctype_401_trans.Text = "HTML 4.01 Transitional"
        Me.mnuInsert_doctype_xhtml_frame.Text = "XHTML 1.0 Frameset"
        Me.mnuInsert_doctype_xhtml_strict.Text = "XHTML 1.0 Strict"
        Me.mnuInsert_doctype_xhtml_trans.Text = "XHTML 1.0 Transitional"
        Me.mnuInsert_doctype_xhtml11.Text = "XHTML 1.1"
        Me.mnuInsert_lorem.Text = "Lorem ipsum"
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEdit_doctype.Text = "Doctype templates"
        Me.mnuEdit_doctype_html5.Text = "HTML 5"
        Me.mnuEdit_doctype_401_frame.Text = "HTML 4.01 Frameset"
        Me.mnuEdit_doctype_401_strict.Text = "HTML 4.01 Strict"
        Me.mnuEdit_doctype_401_trans.Text = "HTML 4.01 Transitional"
        Me.mnuEdit_xhtml_frame.Text = "XHTML 1.0 Frameset"
        Me.mnuEdit_xhtml_strict.Text = "XHTML 1.0 Strict"
        Me.mnuEdit_xhtml_trans.Text = "XHTML 1.0 Transitional"
        Me.mnuEdit_xhtml_11.Text = "XHTML 1.1"
        Me.mnuEdit_template.Text = "Templates"
        Me.mnuEdit_css_template.Text = "CSS"
        Me.mnuEdit_lorem_template.Text = "Lorem ipsum"
        Me.mnuWindow.Text = "&Window"
        Me.mnuWindow_colormanager.Text = "Colours"
        Me.mnuWindow_projectmanager.Text = "Projects"
        Me.mnu_cbo_font.Text = "Font"
        Me.mnu_cbo_fontsize.Text = "Size"
        Me.mnuStyle.Text = "&Style"
        Me.mnuStyle_black.Text = "Office 2010 Black"
        Me.mnuStyle_blue.Text = "Office 2010 Blue"
        Me.mnuStyle_silver.Text = "Office 2010 Silver"
        Me.mnuStyle_vista.Text = "Vista Glass"
        Me.mnuStyle_win7.Text = "Windows 7 Blue"
        Me.mnuFile.Text = "&File"
        Me.sbar_lbl_doctype.Text = ""
        Me.sbar_lbl_editor_line.Text = ""
        Me.sbar_lbl_char_lines_count.Text = ""
        Me.mnuInsert_comment.Text = "Comment"
        Me.sbar_lbl_caps.Text = "CAPS"
        Me.sbar_lbl_ins.Text = "Insert"
        Me.sbar_lbl_num.Text = "NUM"
        Me.sbar_lbl_sel.Text = ""
        Me.mnuEditor_wordwrap.Text = "Word wrap"
        Me.mnuEditor_line.Text = "Highlight current line"
        Me.mnuEditor_linenumbers.Text = "Line numbers"
        Me.mnuEditor_indentation.Text = "Indentation guides"
        Me.mnuEditor_glyphs.Text = "Word wrap glyphs"
        Me.mnuFile_save.Text = "&Save"
        Me.mnuFile_save_as.Text = "Save &as..."
        Me.mnuEditor.Text = "E&ditor"
        Me.mnuInsert_folder.Text = "Stored text"
        Me.mnuEdit_project.Text = "Edit project"
        Me.mnuEdit_project_delete.Text = "Delete project"
        Me.mnuEdit_js_template.Text = "JavaScript"
        Me.mnuEdit_php_template.Text = "PHP"
        Me.mnuEdit_xml_template.Text = "XML"
        Me.mnuWindow_browsermanager.Text = "Browser"
        Me.sbar_lbl_utf8.Text = "Encoding"
        Me.mnuEditor_tabs.Text = "Tabs to spaces"
        Me.mnuFile_exit.Text = "E&xit"
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp_help.Text = "Help"
        Me.mnuHelp_forum.Text = "Forum"
        Me.mnuHelp_register.Text = "Register"
        Me.mnuHelp_about.Text = "About"
        Me.mnuHelp_update.Text = "Check for updates"
        Me.mnuEdit_snippit.Text = "Snippets"
        Me.conmnu_expl_file.Text = "File"
        Me.conmnu_expl_new.Text = "New"
        Me.conmnu_expl_open.Text = "Open"
        Me.conmnu_expl_delete.Text = "Delete"
        Me.conmnu_expl_rename.Text = "Rename"
        Me.conmnu_expl_refresh.Text = "Refresh"
        Me.conmnu_expl_expand.Text = "Expand all"
        Me.conmnu_expl_collapse.Text = "Collapse all"
        Me.conmnu_expl_folder.Text = "Folder"
        Me.mnuWindow_snippitmanager.Text = "Snippets"
        Me.snippit_btn_new.Text = "New"
        Me.mnuWindow_referencelist.Text = "References"
        Me.mnuInsert_htaccess.Text = ".htaccess"
        Me.mnuOptions.Text = "&Options"
        Me.mnuOptions_expl.Text = "Explorer"
        Me.mnuOptions_expl_rowselect.Text = "Full row select"
        Me.mnuOptions_expl_lines.Text = "Tree lines"
        Me.conmnu_expl_openlocation.Text = "Open location"
        Me.web_lbl_point.Text = ""
        Me.conmnu_ruler_cm.Text = "Centimetres"
        Me.conmnu_ruler_inch.Text = "Inches"
        Me.conmnu_ruler_pix.Text = "Pixels"
        Me.conmnu_ruler_pt.Text = "Points"
        Me.mnuEditor_lang.Text = "Language"
        Me.mnuEditor_langCSS.Text = "CSS"
        Me.mnuEditor_langHTML.Text = "HTML"
        Me.mnuEditor_langJS.Text = "JavaScript"
        Me.mnuEditor_langPHP.Text = "PHP"
        Me.mnuEditor_langXML.Text = "XML"
        Me.mnuEdit_htaccess.Text = ".htaccess"
        Me.mnuEdit_starter.Text = "Starter files"
        Me.mnuEdit_starter_asp.Text = "ASP"
        Me.mnuEdit_starter_html5.Text = "HTML 5"
        Me.mnuEdit_starter_html.Text = "HTML"
        Me.mnuEdit_starter_4.Text = "Starter 4"
        Me.mnuEdit_starter_5.Text = "Starter 5"
        Me.mnuEdit_starter_nsis.Text = "NSIS"
        Me.mnuEdit_starter_php.Text = "PHP"
        Me.mnuEdit_starter_python.Text = "Python"
        Me.mnuEdit_starter_9.Text = "Starter 9"
        Me.mnuEdit_entry.Text = "Entry..."
        Me.conmnu_expl_search.Text = "Search results"
        Me.nav_bar_lbl_ie.Text = "Internet Explorer"
        Me.nav_bar_lbl_ff.Text = "Gecko"
        Me.mnuOptions_editorTabs.Text = "Document tabs"
        Me.mnuOptions_editorTabs_top.Text = "Top"
        Me.mnuOptions_editorTabs_right.Text = "Right"
        Me.mnuOptions_editorTabs_bottom.Text = "Bottom"
        Me.mnuOptions_editorTabs_left.Text = "Left"
        Me.mnuOptions_lang.Text = "Settings..."
        Me.mnuOptions_proj_path.Text = "Project database..."
        Me.conmnu_xsyn_undo.Text = "Undo"
        Me.conmnu_xsyn_redo.Text = "Redo"
        Me.conmnu_xsyn_cut.Text = "Cut"
        Me.conmnu_xsyn_copy.Text = "Copy"
        Me.conmnu_xsyn_paste.Text = "Paste"
        Me.conmnu_xsyn_undo.Enabled = False : Me.conmnu_xsyn_redo.Enabled = False : Me.conmnu_xsyn_cut.Enabled = False
        Me.conmnu_xsyn_copy.Enabled = False : Me.conmnu_xsyn_paste.Enabled = False : Me.conmnu_xsyn_del_del.Enabled = False
        Me.mnuFile_print.Text = "&Print"
        Me.mnuFile_printsettings.Text = "Print op&tions"
        Me.mnuFile_pagesetup.Text = "Page set&up"
        Me.mnuFile_printpreview.Text = "Print pre&view"
        Me.ButtonItem1.Text = "Print all documents"
        Me.conmnu_xsyn_del.Text = "Delete"
        Me.conmnu_xsyn_del_del.Text = "Selection"
        Me.conmnu_xsyn_del_curline.Text = "Current line"
        Me.conmnu_xsyn_del_empline.Text = "Blank lines"
        Me.conmnu_xsyn_ins_comm.Text = "Insert comment"
        Me.conmnu_xsyn_ins_lorem.Text = "Insert lorem ipsum"
        Me.conmnu_xsyn_win_snippet.Text = "Snippets"
        Me.mnuEditor_intellisense.Text = "Code completion..."
        Me.mnuStyle_darkblue.Text = "Visual Studio 2010 Blue"
        Me.conmnu_xsyn_editor_intellisense.Text = "Code completion..."
        Me.mnuWindow_search.Text = "Find and replace"
        Me.conmnu_xsyn_markers.Text = "Clear marks in this document"
        Me.conmnu_xsyn_markers_all.Text = "Clear marks in all documents"
        Me.mnuEncodingOption.Text = "Text encoding option"
        Me.btn_undoredoXsyn_selectall.Text = "Select all"
        Me.RulerCMToolStripMenuItem.Text = "Centimetres"
        Me.RulerCMToolStripMenuItem1.Text = "Centimetres"
        Me.RulerInchesToolStripMenuItem.Text = "Inches"
        Me.RulerInchesToolStripMenuItem1.Text = "Inches"
        Me.mnuInsert_lorem.BeginGroup = True
        Me.mnuEdit_htaccess.BeginGroup = True
        Me.mnuFile_print.BeginGroup = True
        Me.conmnu_xsyn_ins_comm.BeginGroup = True
        Me.conmnu_expl_rename.BeginGroup = True
        Me.sbar_lbl_caps.BeginGroup = True
        Me.conmnu_xsyn_cut.BeginGroup = True
        Me.mnu_cbo_font.BeginGroup = True
        Me.mnuEditor_intellisense.BeginGroup = True
        Me.mnuOptions_lang.BeginGroup = True
        Me.mnuFile_exit.BeginGroup = True
        Me.mnuEditor_lang.BeginGroup = True
        Me.mnuFile_save.BeginGroup = True
        Me.mnuHelp_about.BeginGroup = True
        Me.conmnu_expl_openlocation.BeginGroup = True
        Me.conmnu_expl_refresh.BeginGroup = True
        Me.conmnu_xsyn_markers.BeginGroup = True
        Me.menu_bar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuFile, Me.mnuInsert, Me.mnuEdit, Me.mnuEditor, Me.mnuWindow, Me.mnuOptions, Me.mnuStyle, Me.mnuHelp})
        Me.mnuFile.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuFile_new, Me.mnuFile_project, Me.mnuFile_open, Me.mnuFile_save, Me.mnuFile_save_as, Me.mnuFile_print, Me.mnuFile_printpreview, Me.mnuFile_pagesetup, Me.mnuFile_printsettings, Me.ButtonItem1, Me.mnuFile_exit})
        Me.mnuInsert.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuInsert_doctype, Me.mnuInsert_lorem, Me.mnuInsert_comment, Me.mnuInsert_folder, Me.mnuInsert_htaccess})
        Me.mnuInsert_doctype.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuInsert_doctype_html5, Me.mnuInsert_doctype_401_frame, Me.mnuInsert_doctype_401_strict, Me.mnuInsert_doctype_401_trans, Me.mnuInsert_doctype_xhtml_frame, Me.mnuInsert_doctype_xhtml_strict, Me.mnuInsert_doctype_xhtml_trans, Me.mnuInsert_doctype_xhtml11})
        Me.mnuEdit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEdit_doctype, Me.mnuEdit_template, Me.mnuEdit_starter, Me.mnuEdit_htaccess, Me.mnuEdit_project, Me.mnuEdit_project_delete, Me.mnuEdit_entry, Me.mnuEdit_snippit})
        Me.mnuEdit_starter.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEdit_starter_asp, Me.mnuEdit_starter_html5, Me.mnuEdit_starter_html, Me.mnuEdit_starter_4, Me.mnuEdit_starter_5, Me.mnuEdit_starter_nsis, Me.mnuEdit_starter_php, Me.mnuEdit_starter_python, Me.mnuEdit_starter_9})
        Me.mnuEdit_doctype.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEdit_doctype_html5, Me.mnuEdit_doctype_401_frame, Me.mnuEdit_doctype_401_strict, Me.mnuEdit_doctype_401_trans, Me.mnuEdit_xhtml_frame, Me.mnuEdit_xhtml_strict, Me.mnuEdit_xhtml_trans, Me.mnuEdit_xhtml_11})
        Me.mnuEdit_template.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEdit_css_template, Me.mnuEdit_lorem_template, Me.mnuEdit_js_template, Me.mnuEdit_php_template, Me.mnuEdit_xml_template})
        Me.mnuEditor.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEditor_line, Me.mnuEditor_linenumbers, Me.mnuEditor_indentation, Me.mnuEditor_tabs, Me.mnuEditor_wordwrap, Me.mnuEditor_glyphs, Me.mnu_cbo_font, Me.mnu_cbo_fontsize, Me.mnuEditor_lang, Me.mnuEditor_intellisense})
        Me.mnuEditor_lang.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuEditor_langCSS, Me.mnuEditor_langHTML, Me.mnuEditor_langJS, Me.mnuEditor_langPHP, Me.mnuEditor_langXML})
        Me.mnuWindow.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuWindow_projectmanager, Me.mnuWindow_colormanager, Me.mnuWindow_browsermanager, Me.mnuWindow_snippitmanager, Me.mnuWindow_referencelist, Me.mnuWindow_search})
        Me.mnuOptions.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuOptions_expl, Me.mnuOptions_editorTabs, Me.mnuEncodingOption, Me.mnuOptions_lang, Me.mnuOptions_proj_path})
        Me.mnuOptions_expl.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuOptions_expl_rowselect, Me.mnuOptions_expl_lines})
        Me.mnuOptions_editorTabs.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuOptions_editorTabs_top, Me.mnuOptions_editorTabs_right, Me.mnuOptions_editorTabs_bottom, Me.mnuOptions_editorTabs_left})
        Me.mnuStyle.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuStyle_blue, Me.mnuStyle_silver, Me.mnuStyle_black, Me.mnuStyle_vista, Me.mnuStyle_win7, Me.mnuStyle_darkblue})
        Me.mnuHelp.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuHelp_help, Me.mnuHelp_forum, Me.mnuHelp_register, Me.mnuHelp_update, Me.mnuHelp_about})
        Me.sbar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sbar_lbl_doctype, Me.sbar_lbl_editor_line, Me.sbar_lbl_char_lines_count, Me.sbar_lbl_sel, Me.sbar_lbl_utf8, Me.sbar_cbo_reference, Me.sbar_lbl_caps, Me.sbar_lbl_num, Me.sbar_lbl_ins})
        Me.conmnu_holder.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_xsyn, Me.conmnu_expl, Me.conmnu_ruler})
        Me.conmnu_xsyn.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_xsyn_undo, Me.conmnu_xsyn_redo, Me.conmnu_xsyn_cut, Me.conmnu_xsyn_copy, Me.conmnu_xsyn_paste, Me.conmnu_xsyn_del, Me.btn_undoredoXsyn_selectall, Me.conmnu_xsyn_markers, Me.conmnu_xsyn_markers_all, Me.conmnu_xsyn_ins_comm, Me.conmnu_xsyn_ins_lorem, Me.conmnu_xsyn_win_snippet, Me.conmnu_xsyn_editor_intellisense})
        Me.conmnu_xsyn_del.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_xsyn_del_del, Me.conmnu_xsyn_del_curline, Me.conmnu_xsyn_del_empline})
        Me.conmnu_expl.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_expl_open, Me.conmnu_expl_new, Me.conmnu_expl_rename, Me.conmnu_expl_delete, Me.conmnu_expl_refresh, Me.conmnu_expl_expand, Me.conmnu_expl_collapse, Me.conmnu_expl_openlocation, Me.conmnu_expl_search})
        Me.conmnu_expl_new.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_expl_file, Me.conmnu_expl_folder})
        Me.conmnu_ruler.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.conmnu_ruler_pix, Me.conmnu_ruler_pt, Me.conmnu_ruler_cm, Me.conmnu_ruler_inch})
        Me.project_toolbar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.project_toolbar_project_new, Me.project_toolbar_project_edit, Me.project_toolbar_project_delete})
        Me.color_toolbar_project_colors.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.color_lbl_title2})
        Me.color_toolbar_colorpicker.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.color_lbl_title1})
        Me.snippit_toolbar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.snippit_btn_new})
        Me.nav_bar_ff.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.nav_bar_lbl_ff, Me.progress_ff, Me.web_lbl_point})
        Me.nav_bar_ie.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.nav_bar_lbl_ie, Me.progress_ie})
        Me.dock_project.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_project_container})
        Me.dock_color.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_color_container})
        Me.dock_browser.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_browser_container})
        Me.dock_snippit.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_snippit_container})
        Me.dock_search.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_search_container})
        Me.dock_references.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.dock_refer_container})
        ' The bottom site shrank to a strip while its bars had no items; it gets its designed height back.
        Me.dock_panel_bottom.Height = 230
        Me.browser_tab_ff.Text = "Gecko"
        Me.browser_tab_ff_panel.Dock = DockStyle.Fill
        Me.browser_tab.Controls.Add(Me.browser_tab_ff_panel)
        Me.browser_tab_ff.AttachedControl = Me.browser_tab_ff_panel
        Me.browser_tab.Tabs.Add(Me.browser_tab_ff)
        Me.browser_tab_ie.Text = "Internet Explorer"
        Me.browser_tab_ie_panel.Dock = DockStyle.Fill
        Me.browser_tab.Controls.Add(Me.browser_tab_ie_panel)
        Me.browser_tab_ie.AttachedControl = Me.browser_tab_ie_panel
        Me.browser_tab.Tabs.Add(Me.browser_tab_ie)
        Me.dock_refer_stab_char.Text = "Characters"
        Me.dock_refer_stab_charpanel.Dock = DockStyle.Fill
        Me.tab_refer_stab.Controls.Add(Me.dock_refer_stab_charpanel)
        Me.dock_refer_stab_char.AttachedControl = Me.dock_refer_stab_charpanel
        Me.tab_refer_stab.Tabs.Add(Me.dock_refer_stab_char)
        Me.dock_refer_stab_http.Text = "HTTP messages"
        Me.dock_refer_stab_httppanel.Dock = DockStyle.Fill
        Me.tab_refer_stab.Controls.Add(Me.dock_refer_stab_httppanel)
        Me.dock_refer_stab_http.AttachedControl = Me.dock_refer_stab_httppanel
        Me.tab_refer_stab.Tabs.Add(Me.dock_refer_stab_http)
        Me.dock_refer_stab_isoloang.Text = "ISO-639 languages"
        Me.dock_refer_stab_isolangpanel.Dock = DockStyle.Fill
        Me.tab_refer_stab.Controls.Add(Me.dock_refer_stab_isolangpanel)
        Me.dock_refer_stab_isoloang.AttachedControl = Me.dock_refer_stab_isolangpanel
        Me.tab_refer_stab.Tabs.Add(Me.dock_refer_stab_isoloang)
        For i As Integer = 0 To 6
            Me.nodes_icons.Images.Add(New Bitmap(16, 16))
        Next
        For i As Integer = 0 To 15
            Me.tree_icons.Images.Add(New Bitmap(16, 16))
        Next
        Me.document_tab.AllowDrop = True
        Me.document_tab.CloseButtonOnTabsVisible = True
        Me.conmnu_holder.SetContextMenuEx(Me.explorer_tree, Me.conmnu_expl)
        Me.conmnu_px_web_docs = New System.Windows.Forms.ToolStripMenuItem("Pixels")
        Me.conmnu_mm_wdocs = New System.Windows.Forms.ToolStripMenuItem("Millimetres")
        Me.Ruler1.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip()
        Me.Ruler1.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.conmnu_px_web_docs, Me.conmnu_mm_wdocs, Me.RulerCMToolStripMenuItem, Me.RulerInchesToolStripMenuItem})
        Me.VRuler1.ContextMenuStrip = Me.Ruler1.ContextMenuStrip
        Me.ClientSize = New Size(1100, 720)
        Me.KeyPreview = True
        Me.Controls.Add(Me.conmnu_holder)
        Me.adv_http_messages = Me.dock_refer_httpmess_tree
        Me.btn_color_blue = Me.color_lbl_appcolor7
        Me.btn_color_brown = Me.color_lbl_appcolor10
        Me.btn_color_cyan = Me.color_lbl_appcolor3
        Me.btn_color_face = Me.color_lbl_appcolor1
        Me.btn_color_green = Me.color_lbl_appcolor8
        Me.btn_color_orange = Me.color_lbl_appcolor5
        Me.btn_color_red = Me.color_lbl_appcolor6
        Me.btn_color_tool = Me.color_lbl_appcolor2
        Me.btn_color_turquois = Me.color_lbl_appcolor9
        Me.btn_color_yellow = Me.color_lbl_appcolor4
        Me.btn_find_and_replace = Me.search_btn_findnext
        Me.btn_formatSyntaxEditor_deleteblanklines = Me.conmnu_xsyn_del_empline
        Me.btn_formatSyntaxEditor_deleteline = Me.conmnu_xsyn_del_curline
        Me.btn_new_web_doc_OK = Me.nav_bar_btn_ff
        Me.btn_project_go = Me.nav_bar_btn_ie
        Me.btn_replace = Me.search_btn_replace
        Me.btn_ReplaceAll = Me.search_btn_replaceall
        Me.btn_save_settings = Me.project_btn_file_ok
        Me.btn_search = Me.explorer_search_btn
        Me.btn_undoredoXsyn_clearline_indicators = Me.conmnu_xsyn_markers
        Me.btn_undoredoXsyn_clearmarks = Me.conmnu_xsyn_markers_all
        Me.btn_undoredoXsyn_copy = Me.conmnu_xsyn_copy
        Me.btn_undoredoXsyn_cut = Me.conmnu_xsyn_cut
        Me.btn_undoredoXsyn_delete = Me.conmnu_xsyn_del_del
        Me.btn_undoredoXsyn_paste = Me.conmnu_xsyn_paste
        Me.btn_undoredoXsyn_redo = Me.conmnu_xsyn_redo
        Me.btn_undoredoXsyn_undo = Me.conmnu_xsyn_undo
        Me.buttonitem_11 = Me.project_toolbar_project_delete
        Me.buttonitem_3 = Me.project_toolbar_project_new
        Me.buttonitem_7 = Me.project_toolbar_project_edit
        Me.cbo_search = Me.search_cbo_lookin
        Me.char_ast = Me.nodes_icons
        Me.chk_matchcase = Me.search_chk_case
        Me.chk_wholeword = Me.search_chk_word
        Me.chkbox_casematch = Me.search_chk_case
        Me.chkbox_findreplace = Me.search_chk_replace
        Me.chkbox_wordmatch = Me.search_chk_word
        Me.cmb_type = Me.snippet_cbo_type
        Me.cbo_snippets = Me.snippet_cbo_type
        Me.comb_direction = Me.search_cbo_lookin
        Me.css_bgcolor = Me.color_txt_appcolor1
        Me.css_bgcolor_box = Me.color_lbl_appcolor1
        Me.css_margin_bottom_box = Me.color_lbl_appcolor8
        Me.css_margin_bottom_text = Me.color_txt_appcolor8
        Me.css_margin_left_box = Me.color_lbl_appcolor6
        Me.css_margin_left_text = Me.color_txt_appcolor6
        Me.css_margin_right_box = Me.color_lbl_appcolor7
        Me.css_margin_right_text = Me.color_txt_appcolor7
        Me.css_margin_top_box = Me.color_lbl_appcolor9
        Me.css_margin_top_text = Me.color_txt_appcolor9
        Me.css_padding_bottom_box = Me.color_lbl_appcolor4
        Me.css_padding_bottom_text = Me.color_txt_appcolor4
        Me.css_padding_left_box = Me.color_lbl_appcolor2
        Me.css_padding_left_text = Me.color_txt_appcolor2
        Me.css_padding_right_box = Me.color_lbl_appcolor3
        Me.css_padding_right_text = Me.color_txt_appcolor3
        Me.css_padding_top_box = Me.color_lbl_appcolor5
        Me.css_padding_top_text = Me.color_txt_appcolor5
        Me.DataGridView8 = Me.character_tree
        Me.dock_box_web_docs_filesexpl = Me.project_split_new
        Me.ExpandableSplitter1 = Me.project_split_new
        Me.ExplorerApplyButton = Me.project_txt_project_name
        Me.ExplorerPathPanel = Me.project_group_project
        Me.ExplorerTreePanel = Me.project_group_file
        Me.ExplorerPathTextBox = Me.project_txt_project_path
        Me.ExplorerSettingsPanel = Me.project_split_new
        Me.FileIconList = Me.tree_icons
        Me.findGoButton = Me.search_btn_findnext
        Me.findInput = Me.search_txt_search
        Me.GetFolderTextBox = Me.project_txt_project_path
        Me.ImageList2 = Me.nodes_icons
        Me.ImageList5 = Me.nodes_icons
        Me.imagelist_menu = Me.nodes_icons
        Me.img_expressions = Me.nodes_icons
        Me.imgl_main = Me.nodes_icons
        Me.InputTextBox = Me.project_txt_project_path
        Me.lblRulerValue_doc = Me.web_lbl_point
        Me.MdiTabControl1 = Me.document_tab
        Me.mnu_expl_delete = Me.conmnu_expl_delete
        Me.mnu_expl_new_file = Me.conmnu_expl_file
        Me.mnu_expl_new_folder = Me.conmnu_expl_folder
        Me.mnu_expl_open = Me.conmnu_expl_open
        Me.mnu_expl_rename = Me.conmnu_expl_rename
        Me.newsyncdirectory = Me.project_txt_project_path
        Me.panel15 = Me.color_lbl_appcolor10
        Me.panel19 = Me.color_lbl_appcolor1
        Me.panel28 = Me.color_lbl_appcolor3
        Me.panel32 = Me.color_lbl_appcolor4
        Me.panel35 = Me.color_lbl_appcolor5
        Me.panel37 = Me.color_lbl_appcolor6
        Me.panel39 = Me.color_lbl_appcolor7
        Me.panel4 = Me.color_lbl_appcolor2
        Me.panel41 = Me.color_lbl_appcolor8
        Me.panel43 = Me.color_lbl_appcolor9
        Me.panel_create = Me.project_group_file
        Me.panel_create_proj = Me.project_group_project
        Me.PanelEx2 = Me.project_split_new
        Me.pnl_preview = Me.explorer_split_image
        Me.progess_web_doc = Me.progress_ff
        Me.progress_web_doc2 = Me.progress_ie
        Me.rb_searchengine_baidu = Me.RulerCMToolStripMenuItem
        Me.rb_searchengine_bing = Me.RulerInchesToolStripMenuItem
        Me.ruler_web_doc = Me.Ruler1
        Me.ruler_web_doc_v = Me.VRuler1
        Me.SmallImages = Me.nodes_icons
        Me.TabStrip = Me.document_tab
        Me.textBox22 = Me.color_txt_appcolor10
        Me.textBox28 = Me.color_txt_appcolor1
        Me.textBox29 = Me.color_txt_appcolor2
        Me.textBox31 = Me.color_txt_appcolor3
        Me.textBox36 = Me.color_txt_appcolor4
        Me.textBox37 = Me.color_txt_appcolor5
        Me.textBox41 = Me.color_txt_appcolor6
        Me.textBox45 = Me.color_txt_appcolor7
        Me.textBox48 = Me.color_txt_appcolor8
        Me.textBox52 = Me.color_txt_appcolor9
        Me.TextBoxX3 = Me.project_txt_project_path
        Me.tree_snippets = Me.snippit_tree
        Me.true_button = Me.project_btn_file_ok
        Me.true_button_project = Me.project_btn_project_oksave
        Me.True_margin_text = Me.color_txt_appcolor10
        Me.tvSelectedTable = Me.snippit_txt_example
        Me.tvSelectTable = Me.snippit_tree
        Me.txb_anchors = Me.color_txt_appcolor5
        Me.txb_file_path = Me.project_txt_project_path
        Me.txb_ftpacc = Me.color_txt_appcolor1
        Me.txb_functions = Me.color_txt_appcolor9
        Me.txb_lineh = Me.color_txt_appcolor4
        Me.txb_links = Me.color_txt_appcolor6
        Me.txb_notifs = Me.color_txt_appcolor3
        Me.txb_snippets = Me.color_txt_appcolor10
        Me.txb_texts = Me.color_txt_appcolor7
        Me.txb_thecac = Me.color_txt_appcolor2
        Me.txb_tools = Me.color_txt_appcolor8
        Me.txb_web_doc_url = Me.nav_bar_txt_ff
        Me.txb_web_doc_url2 = Me.nav_bar_txt_ie
        Me.txt_blue = Me.color_map_txt_b
        Me.txt_caretproperty = Me.color_txt_appcolor9
        Me.txt_disabledtextbackgroundproperty = Me.color_txt_appcolor8
        Me.txt_disabledtextproperty = Me.color_txt_appcolor7
        Me.txt_find_words = Me.search_txt_search
        Me.txt_green = Me.color_map_txt_g
        Me.txt_hex = Me.color_map_txt_hex
        Me.txt_highlightbackgroundproperty = Me.color_txt_appcolor1
        Me.txt_highlightproperty = Me.color_txt_appcolor2
        Me.txt_inactiveselectedbackgroundproperty = Me.color_txt_appcolor6
        Me.txt_inactiveselectedproperty = Me.color_txt_appcolor5
        Me.txt_location_new_project = Me.project_txt_project_path
        Me.txt_project_path = Me.project_txt_project_path
        Me.txt_red = Me.color_map_txt_r
        Me.txt_replace = Me.search_txt_replace
        Me.txt_search = Me.search_txt_search
        Me.txt_selectedbackgroundproperty = Me.color_txt_appcolor4
        Me.txt_selectedproperty = Me.color_txt_appcolor3
        Me.txt_tenthproperty = Me.color_txt_appcolor10
        Me.txt_url_address = Me.nav_bar_txt_ie
        Me.txtTable = Me.snippit_txt_example
        Me._browseFolderDialog = Me.browse_folder_dialog
        Me._openFileDialog = Me.open_file_dialog
        Me._charLinesCountStatusLabel = Me.sbar_lbl_char_lines_count
        Me._insertCommentMenuItem = Me.mnuInsert_comment
        Me._capsStatusLabel = Me.sbar_lbl_caps
        Me._insStatusLabel = Me.sbar_lbl_ins
        Me._numStatusLabel = Me.sbar_lbl_num
        Me._selStatusLabel = Me.sbar_lbl_sel
        Me._editorWordWrapMenuItem = Me.mnuEditor_wordwrap
        Me._editorLineMenuItem = Me.mnuEditor_line
        Me._editorLineNumbersMenuItem = Me.mnuEditor_linenumbers
        Me._editorIndentationMenuItem = Me.mnuEditor_indentation
        Me._editorGlyphsMenuItem = Me.mnuEditor_glyphs
        Me._saveFileDialog = Me.save_file_dialog
        Me._fileSaveMenuItem = Me.mnuFile_save
        Me._fileSaveAsMenuItem = Me.mnuFile_save_as
        Me._editorMenu = Me.mnuEditor
        Me._insertFolderMenuItem = Me.mnuInsert_folder
        Me._editProjectMenuItem = Me.mnuEdit_project
        Me._editProjectDeleteMenuItem = Me.mnuEdit_project_delete
        Me._editJsTemplateMenuItem = Me.mnuEdit_js_template
        Me._editPhpTemplateMenuItem = Me.mnuEdit_php_template
        Me._editXmlTemplateMenuItem = Me.mnuEdit_xml_template
        Me._windowBrowserManagerMenuItem = Me.mnuWindow_browsermanager
        Me._utf8StatusLabel = Me.sbar_lbl_utf8
        Me._browserDock = Me.dock_browser
        Me._browserDockPanel = Me.dock_browser_panel
        Me._browserTabControl = Me.browser_tab
        Me._firefoxTabPanel = Me.browser_tab_ff_panel
        Me._firefoxTab = Me.browser_tab_ff
        Me._ieTabPanel = Me.browser_tab_ie_panel
        Me._ieTab = Me.browser_tab_ie
        Me._browserDockContainer = Me.dock_browser_container
        Me._ieBrowser = Me.browser_ie
        Me._editorTabsMenuItem = Me.mnuEditor_tabs
        Me._intelliIcons = Me.intelli_icons
        Me._fileExitMenuItem = Me.mnuFile_exit
        Me._explorerImageSplit = Me.explorer_split_image
        Me._explorerImagePanel = Me.explorer_panel_image
        Me._explorerImagePreview = Me.explorer_image_preview
        Me._explorerBrowserPreview = Me.explorer_browser_preview
        Me._explorerTree = Me.explorer_tree
        Me._helpMenu = Me.mnuHelp
        Me._helpMenuItem = Me.mnuHelp_help
        Me._helpForumMenuItem = Me.mnuHelp_forum
        Me._helpRegisterMenuItem = Me.mnuHelp_register
        Me._fileNewMenuItem = Me.mnuFile_new
        Me._fileProjectMenuItem = Me.mnuFile_project
        Me._fileOpenMenuItem = Me.mnuFile_open
        Me._insertMenu = Me.mnuInsert
        Me._insertDoctypeMenu = Me.mnuInsert_doctype
        Me._insertDoctypeHtml5MenuItem = Me.mnuInsert_doctype_html5
        Me._insertDoctype401FrameMenuItem = Me.mnuInsert_doctype_401_frame
        Me._insertDoctype401StrictMenuItem = Me.mnuInsert_doctype_401_strict
        Me._insertDoctype401TransMenuItem = Me.mnuInsert_doctype_401_trans
        Me._insertDoctypeXhtmlFrameMenuItem = Me.mnuInsert_doctype_xhtml_frame
        Me._insertDoctypeXhtmlStrictMenuItem = Me.mnuInsert_doctype_xhtml_strict
        Me._insertDoctypeXhtmlTransMenuItem = Me.mnuInsert_doctype_xhtml_trans
        Me._insertDoctypeXhtml11MenuItem = Me.mnuInsert_doctype_xhtml11
        Me._insertLoremMenuItem = Me.mnuInsert_lorem
        Me._editMenu = Me.mnuEdit
        Me._editDoctypeMenu = Me.mnuEdit_doctype
        Me._editDoctypeHtml5MenuItem = Me.mnuEdit_doctype_html5
        Me._editDoctype401FrameMenuItem = Me.mnuEdit_doctype_401_frame
        Me._editDoctype401StrictMenuItem = Me.mnuEdit_doctype_401_strict
        Me._editDoctype401TransMenuItem = Me.mnuEdit_doctype_401_trans
        Me._editXhtmlFrameMenuItem = Me.mnuEdit_xhtml_frame
        Me._editXhtmlStrictMenuItem = Me.mnuEdit_xhtml_strict
        Me._editXhtmlTransMenuItem = Me.mnuEdit_xhtml_trans
        Me._editXhtml11MenuItem = Me.mnuEdit_xhtml_11
        Me._editTemplateMenu = Me.mnuEdit_template
        Me._editCssTemplateMenuItem = Me.mnuEdit_css_template
        Me._editLoremTemplateMenuItem = Me.mnuEdit_lorem_template
        Me._windowMenu = Me.mnuWindow
        Me._windowColorManagerMenuItem = Me.mnuWindow_colormanager
        Me._windowProjectManagerMenuItem = Me.mnuWindow_projectmanager
        Me._fontComboBox = Me.mnu_cbo_font
        Me._fontSizeComboBox = Me.mnu_cbo_fontsize
        Me._styleMenu = Me.mnuStyle
        Me._styleBlackMenuItem = Me.mnuStyle_black
        Me._styleBlueMenuItem = Me.mnuStyle_blue
        Me._styleSilverMenuItem = Me.mnuStyle_silver
        Me._styleVistaMenuItem = Me.mnuStyle_vista
        Me._styleWin7MenuItem = Me.mnuStyle_win7
        Me._documentTabControl = Me.document_tab
        Me._fileMenu = Me.mnuFile
        Me._doctypeStatusLabel = Me.sbar_lbl_doctype
        Me._editorLineStatusLabel = Me.sbar_lbl_editor_line
        AddHandler Me.Load, AddressOf OnFormLoad
        AddHandler Me.Shown, AddressOf OnStartupCheck
        AddHandler Me.KeyDown, AddressOf OnKeyDown
        AddHandler Me.FormClosing, AddressOf OnFormClosing
        AddHandler Me.document_tab.SelectedTabChanged, AddressOf OnSelectedTabChanged
        AddHandler Me.document_tab.TabItemClose, AddressOf OnTabClosing
        AddHandler Me.document_tab.TabRemoved, AddressOf OnTabRemoved
        AddHandler Me.document_tab.DragEnter, AddressOf HandleFileDragEnter
        AddHandler Me.document_tab.DragDrop, AddressOf HandleFileDrop
        AddHandler Me.mnuFile_new.Click, AddressOf OnCreateFileClick
        AddHandler Me.mnuFile_project.Click, AddressOf OnCreateProjectClick
        AddHandler Me.mnuFile_open.Click, AddressOf OpenFile
        AddHandler Me.mnuFile_save.Click, AddressOf SaveMenuClick
        AddHandler Me.mnuFile_save_as.Click, AddressOf SaveFileAs
        AddHandler Me.mnuFile_print.Click, AddressOf PrintDocument
        AddHandler Me.mnuFile_printpreview.Click, AddressOf PrintPreviewDocument
        AddHandler Me.mnuFile_pagesetup.Click, AddressOf ShowPageSetup
        AddHandler Me.mnuFile_printsettings.Click, AddressOf ShowPrintOptions
        AddHandler Me.ButtonItem1.Click, AddressOf PrintAllSyntaxEditors
        AddHandler Me.mnuFile_exit.Click, AddressOf ExitApplication
        AddHandler Me.mnuInsert_doctype_html5.Click, AddressOf InsertDoctypeHtml5
        AddHandler Me.mnuInsert_doctype_401_frame.Click, AddressOf InsertDoctype401Frame
        AddHandler Me.mnuInsert_doctype_401_strict.Click, AddressOf InsertDoctype401Strict
        AddHandler Me.mnuInsert_doctype_401_trans.Click, AddressOf InsertDoctype401Trans
        AddHandler Me.mnuInsert_doctype_xhtml_frame.Click, AddressOf InsertDoctypeXhtmlFrame
        AddHandler Me.mnuInsert_doctype_xhtml_strict.Click, AddressOf InsertDoctypeXhtmlStrict
        AddHandler Me.mnuInsert_doctype_xhtml_trans.Click, AddressOf InsertDoctypeXhtmlTrans
        AddHandler Me.mnuInsert_doctype_xhtml11.Click, AddressOf InsertDoctypeXhtml11
        AddHandler Me.mnuInsert_comment.Click, AddressOf InsertMarkupAtSelection
        AddHandler Me.mnuInsert_folder.Click, AddressOf InsertPersonalFolderPathIntoTabs
        AddHandler Me.mnuEdit_htaccess.Click, AddressOf OpenHtaccessTemplate
        AddHandler Me.mnuEdit_css_template.Click, AddressOf OpenCssTemplate
        AddHandler Me.mnuEdit_lorem_template.Click, AddressOf OpenLoremTemplate
        AddHandler Me.mnuEdit_js_template.Click, AddressOf OpenJsTemplate
        AddHandler Me.mnuEdit_php_template.Click, AddressOf OpenPhpTemplate
        AddHandler Me.mnuEdit_xml_template.Click, AddressOf OpenXmlTemplate
        AddHandler Me.mnuEdit_starter_asp.Click, AddressOf OpenAspStarter
        AddHandler Me.mnuEdit_starter_html5.Click, AddressOf OpenHtml5Starter
        AddHandler Me.mnuEdit_starter_html.Click, AddressOf OpenHtmlStarter
        AddHandler Me.mnuEdit_starter_4.Click, AddressOf OpenStarter4
        AddHandler Me.mnuEdit_starter_5.Click, AddressOf OpenStarter5
        AddHandler Me.mnuEdit_starter_nsis.Click, AddressOf OpenNsisStarter
        AddHandler Me.mnuEdit_starter_php.Click, AddressOf OpenPhpStarter
        AddHandler Me.mnuEdit_starter_python.Click, AddressOf OpenPythonStarter
        AddHandler Me.mnuEdit_starter_9.Click, AddressOf OpenStarter9
        AddHandler Me.mnuEdit_entry.Click, AddressOf OpenFormIfTextEntered
        AddHandler Me.mnuEdit_project.Click, AddressOf EditSelectedProject
        AddHandler Me.mnuEdit_project_delete.Click, AddressOf DeleteSelectedProject
        AddHandler Me.mnuEditor_line.Click, AddressOf ToggleLineHighlighting
        AddHandler Me.mnuEditor_indentation.Click, AddressOf ToggleIndentationGuides
        AddHandler Me.mnuEditor_linenumbers.Click, AddressOf ToggleLineNumberMargin
        AddHandler Me.mnuEditor_tabs.Click, AddressOf ToggleTabsToSpaces
        AddHandler Me.mnuEditor_wordwrap.Click, AddressOf ToggleWordWrap
        AddHandler Me.mnuEditor_glyphs.Click, AddressOf ToggleWordWrapGlyphs
        AddHandler Me.mnuEncodingOption.Click, AddressOf ToggleEncodingOption
        AddHandler Me.mnu_cbo_font.SelectedIndexChanged, AddressOf ApplyEditorFontName
        AddHandler Me.mnu_cbo_fontsize.SelectedIndexChanged, AddressOf ApplyEditorFontSize
        AddHandler Me.mnuEditor_langCSS.Click, AddressOf LoadCssLanguage
        AddHandler Me.mnuEditor_langHTML.Click, AddressOf LoadHtmlLanguage
        AddHandler Me.mnuEditor_langJS.Click, AddressOf LoadJsLanguage
        AddHandler Me.mnuEditor_langPHP.Click, AddressOf LoadPhpLanguage
        AddHandler Me.mnuEditor_langXML.Click, AddressOf LoadXmlLanguage
        AddHandler Me.mnuEditor_intellisense.Click, AddressOf ShowCodeCompletionOptions
        AddHandler Me.conmnu_xsyn_editor_intellisense.Click, AddressOf ShowCodeCompletionOptions
        AddHandler Me.mnuWindow_browsermanager.Click, AddressOf ToggleBrowserDock
        AddHandler Me.mnuWindow_colormanager.Click, AddressOf ToggleColorDock
        AddHandler Me.mnuWindow_projectmanager.Click, AddressOf ToggleProjectDock
        AddHandler Me.mnuWindow_snippitmanager.Click, AddressOf ToggleSnippetsDock
        AddHandler Me.mnuWindow_referencelist.Click, AddressOf ToggleReferencesDock
        AddHandler Me.mnuWindow_search.Click, AddressOf ToggleSearchDock
        AddHandler Me.mnuOptions_expl_rowselect.Click, AddressOf ToggleFullRowSelect
        AddHandler Me.mnuOptions_expl_lines.Click, AddressOf ToggleTreeLines
        AddHandler Me.mnuOptions_editorTabs_top.Click, AddressOf SetTabStripTop
        AddHandler Me.mnuOptions_editorTabs_right.Click, AddressOf SetTabStripRight
        AddHandler Me.mnuOptions_editorTabs_bottom.Click, AddressOf SetTabStripBottom
        AddHandler Me.mnuOptions_editorTabs_left.Click, AddressOf SetTabStripLeft
        AddHandler Me.mnuOptions_proj_path.Click, AddressOf ChooseProjectDatabase
        AddHandler Me.mnuOptions_lang.Click, AddressOf ShowSettingsWindow
        AddHandler Me.mnuStyle_blue.Click, AddressOf SelectOffice2010BlueStyle
        AddHandler Me.mnuStyle_win7.Click, AddressOf SelectWindows7BlueStyle
        AddHandler Me.mnuStyle_darkblue.Click, AddressOf SelectVisualStudio2010BlueStyle
        AddHandler Me.mnuStyle_silver.Click, AddressOf SelectOffice2010SilverStyle
        AddHandler Me.mnuStyle_vista.Click, AddressOf SelectOffice2007VistaGlassStyle
        AddHandler Me.mnuStyle_black.Click, AddressOf SelectOffice2010BlackStyle
        AddHandler Me.mnuHelp_help.Click, AddressOf OpenAppFolder
        AddHandler Me.mnuHelp_update.Click, AddressOf CheckVersion
        AddHandler Me.mnuHelp_about.Click, AddressOf ShowAboutDialog
        AddHandler Me.dock_project.Closing, AddressOf OnProjectDockClosing
        AddHandler Me.dock_browser.Closing, AddressOf OnBrowserDockClosing
        AddHandler Me.dock_color.Closing, AddressOf OnColorDockClosing
        AddHandler Me.dock_references.Closing, AddressOf OnReferencesDockClosing
        AddHandler Me.dock_snippit.Closing, AddressOf OnSnippetsDockClosing
        AddHandler Me.dock_search.Closing, AddressOf OnSearchDockClosing
        AddHandler Me.project_toolbar_project_new.Click, AddressOf NewProject
        AddHandler Me.project_toolbar_project_edit.Click, AddressOf EditSelectedProject
        AddHandler Me.project_toolbar_project_delete.Click, AddressOf DeleteSelectedProject
        AddHandler Me.project_cbo_projects.SelectionChangeCommitted, AddressOf ShowSelectedProject
        AddHandler Me.project_btn_project_folder.Click, AddressOf BrowseFolder
        AddHandler Me.project_btn_project_oksave.Click, AddressOf SaveProject
        AddHandler Me.project_btn_project_cancel.Click, AddressOf CancelProjectSettings
        AddHandler Me.project_split_new.ExpandedChanged, AddressOf OnExpandedChanged
        AddHandler Me.project_cbo_file_extension.SelectedIndexChanged, AddressOf ToggleEnabledForSelection
        AddHandler Me.project_btn_file_ok.Click, AddressOf CreateDocumentEntry
        AddHandler Me.project_btn_file_cancel.Click, AddressOf CancelFileSettings
        AddHandler Me.explorer_tree.BeforeExpand, AddressOf ExpandFolderTree
        AddHandler Me.explorer_tree.BeforeCollapse, AddressOf CollapseFolderNode
        AddHandler Me.explorer_tree.NodeMouseDoubleClick, AddressOf OpenTabOnNodeClick
        AddHandler Me.explorer_tree.NodeMouseClick, AddressOf ShowFilePreview
        AddHandler Me.explorer_tree.MouseUp, AddressOf UpdateContextMenu
        AddHandler Me.explorer_tree.KeyDown, AddressOf HandleExplorerKeyDown
        AddHandler Me.explorer_tree.AfterLabelEdit, AddressOf CommitNodeRename
        AddHandler Me.explorer_tree.ItemDrag, AddressOf StartNodeDrag
        AddHandler Me.explorer_tree.DragOver, AddressOf UpdateDragTarget
        AddHandler Me.explorer_tree.DragDrop, AddressOf HandleNodeDrop
        AddHandler Me.explorer_search_btn.Click, AddressOf SearchNodeTree
        AddHandler Me.explorer_txt_search.Enter, AddressOf EnableAcceptButton
        AddHandler Me.explorer_txt_search.Leave, AddressOf DisableAcceptButton
        AddHandler Me.explorer_txt_search.Click, AddressOf SelectAllText
        AddHandler Me.conmnu_expl_open.Click, AddressOf OpenSelectedNode
        AddHandler Me.conmnu_expl_rename.Click, AddressOf RenameSelectedNode
        AddHandler Me.conmnu_expl_delete.Click, AddressOf DeleteSelectedItem
        AddHandler Me.conmnu_expl_refresh.Click, AddressOf RefreshExplorerTree
        AddHandler Me.conmnu_expl_expand.Click, AddressOf ExpandTree
        AddHandler Me.conmnu_expl_collapse.Click, AddressOf CollapseTree
        AddHandler Me.conmnu_expl_openlocation.Click, AddressOf OpenPathInExplorer
        AddHandler Me.conmnu_expl_search.Click, AddressOf ShowSearchResults
        AddHandler Me.conmnu_expl_file.Click, AddressOf NewFileFromExplorer
        AddHandler Me.conmnu_xsyn.PopupOpen, AddressOf OnEditorPopupOpening
        AddHandler Me.conmnu_xsyn.PopupClose, AddressOf ClearEditMenuState
        AddHandler Me.conmnu_xsyn_undo.Click, AddressOf UndoActiveEditor
        AddHandler Me.conmnu_xsyn_redo.Click, AddressOf RedoActiveEditor
        AddHandler Me.conmnu_xsyn_cut.Click, AddressOf CutActiveSelection
        AddHandler Me.conmnu_xsyn_copy.Click, AddressOf CopyActiveSelection
        AddHandler Me.conmnu_xsyn_paste.Click, AddressOf PasteClipboardIntoEditor
        AddHandler Me.conmnu_xsyn_del_del.Click, AddressOf DeleteActiveSelection
        AddHandler Me.conmnu_xsyn_del_curline.Click, AddressOf DeleteActiveLine
        AddHandler Me.conmnu_xsyn_del_empline.Click, AddressOf DeleteActiveBlankLines
        AddHandler Me.conmnu_xsyn_markers.Click, AddressOf ClearActiveTabIndicators
        AddHandler Me.conmnu_xsyn_markers_all.Click, AddressOf ClearAllTabIndicators
        AddHandler Me.conmnu_xsyn_ins_comm.Click, AddressOf InsertMarkupAtSelection
        AddHandler Me.snippet_cbo_type.SelectedIndexChanged, AddressOf LoadTreeNodes
        AddHandler Me.snippit_tree.NodeMouseClick, AddressOf ShowNodeDetails
        AddHandler Me.snippit_tree.NodeMouseDoubleClick, AddressOf InsertNodeIntoEditor
        AddHandler Me.search_btn_findnext.Click, AddressOf FindNextAcrossTabs
        AddHandler Me.search_txt_search.Enter, AddressOf ApplyDefaultButtonAndSelectText
        AddHandler Me.search_btn_markall.Click, AddressOf MarkAllMatches
        AddHandler Me.search_chk_replace.CheckedChanged, AddressOf ToggleOptionControls
        AddHandler Me.search_btn_replace.Click, AddressOf ReplaceInEditors
        AddHandler Me.search_btn_replaceall.Click, AddressOf ReplaceAllInEditors
        AddHandler Me.character_tree.NodeDoubleClick, AddressOf InsertSelectedCharacter
        AddHandler Me.color_pick.SelectedColorChanged, AddressOf PickColorToFields
        AddHandler Me.browser_ff.ProgressChanged, AddressOf UpdateGeckoProgress
        AddHandler Me.browser_ff.DocumentCompleted, AddressOf ShowCurrentUrl
        AddHandler Me.browser_ie.ProgressChanged, AddressOf UpdateWebProgress
        AddHandler Me.browser_ie.DocumentCompleted, AddressOf UpdateUrlAfterLoad
        AddHandler Me.nav_bar_btn_ff.Click, AddressOf NavigateGecko
        AddHandler Me.nav_bar_btn_ie.Click, AddressOf NavigateWebBrowser
        AddHandler Me.nav_bar_txt_ff.Enter, AddressOf SetGeckoAcceptButton
        AddHandler Me.nav_bar_txt_ff.Leave, AddressOf ClearGeckoAcceptButton
        AddHandler Me.nav_bar_txt_ie.Enter, AddressOf SetIeAcceptButton
        AddHandler Me.nav_bar_txt_ie.Leave, AddressOf ClearIeAcceptButton
        AddHandler Me.Ruler1.MouseEnter, AddressOf EnableHorizontalRulerTracking
        AddHandler Me.VRuler1.MouseEnter, AddressOf EnableVerticalRulerTracking
        AddHandler Me.Ruler1.HooverValue, AddressOf ShowRulerHoverText
        AddHandler Me.VRuler1.HooverValue, AddressOf ShowRulerHoverLabel
        AddHandler Me.browser_ff.MouseEnter, AddressOf EnableBothRulerTracking
        AddHandler Me.browser_ff.MouseLeave, AddressOf DisableBothRulerTracking
        AddHandler Me.Ruler1.MouseLeave, AddressOf DisableBothRulerTracking
        AddHandler Me.VRuler1.MouseLeave, AddressOf DisableBothRulerTracking
        AddHandler Me.conmnu_px_web_docs.Click, AddressOf SetPixelScale
        AddHandler Me.conmnu_mm_wdocs.Click, AddressOf SetMillimetreScale
        AddHandler Me.RulerCMToolStripMenuItem.Click, AddressOf SetMetricScale
        AddHandler Me.RulerCMToolStripMenuItem1.Click, AddressOf SetMetricScale
        AddHandler Me.RulerInchesToolStripMenuItem.Click, AddressOf SetImperialScale
        AddHandler Me.RulerInchesToolStripMenuItem1.Click, AddressOf SetImperialScale
        AddHandler Me.color_btn_add_appcolor1.Click, AddressOf SaveAppColor1
        AddHandler Me.color_lbl_appcolor1.Click, AddressOf InsertAppColor1
        AddHandler Me.color_btn_del_appcolor1.Click, AddressOf ClearAppColor1
        AddHandler Me.color_txt_appcolor1.TextChanged, AddressOf PreviewAppColor1
        AddHandler Me.color_btn_add_appcolor2.Click, AddressOf SaveAppColor2
        AddHandler Me.color_lbl_appcolor2.Click, AddressOf InsertAppColor2
        AddHandler Me.color_btn_del_appcolor2.Click, AddressOf ClearAppColor2
        AddHandler Me.color_txt_appcolor2.TextChanged, AddressOf PreviewAppColor2
        AddHandler Me.color_btn_add_appcolor3.Click, AddressOf SaveAppColor3
        AddHandler Me.color_lbl_appcolor3.Click, AddressOf InsertAppColor3
        AddHandler Me.color_btn_del_appcolor3.Click, AddressOf ClearAppColor3
        AddHandler Me.color_txt_appcolor3.TextChanged, AddressOf PreviewAppColor3
        AddHandler Me.color_btn_add_appcolor4.Click, AddressOf SaveAppColor4
        AddHandler Me.color_lbl_appcolor4.Click, AddressOf InsertAppColor4
        AddHandler Me.color_btn_del_appcolor4.Click, AddressOf ClearAppColor4
        AddHandler Me.color_txt_appcolor4.TextChanged, AddressOf PreviewAppColor4
        AddHandler Me.color_btn_add_appcolor5.Click, AddressOf SaveAppColor5
        AddHandler Me.color_lbl_appcolor5.Click, AddressOf InsertAppColor5
        AddHandler Me.color_btn_del_appcolor5.Click, AddressOf ClearAppColor5
        AddHandler Me.color_txt_appcolor5.TextChanged, AddressOf PreviewAppColor5
        AddHandler Me.color_btn_add_appcolor6.Click, AddressOf SaveAppColor6
        AddHandler Me.color_lbl_appcolor6.Click, AddressOf InsertAppColor6
        AddHandler Me.color_btn_del_appcolor6.Click, AddressOf ClearAppColor6
        AddHandler Me.color_txt_appcolor6.TextChanged, AddressOf PreviewAppColor6
        AddHandler Me.color_btn_add_appcolor7.Click, AddressOf SaveAppColor7
        AddHandler Me.color_lbl_appcolor7.Click, AddressOf InsertAppColor7
        AddHandler Me.color_btn_del_appcolor7.Click, AddressOf ClearAppColor7
        AddHandler Me.color_txt_appcolor7.TextChanged, AddressOf PreviewAppColor7
        AddHandler Me.color_btn_add_appcolor8.Click, AddressOf SaveAppColor8
        AddHandler Me.color_lbl_appcolor8.Click, AddressOf InsertAppColor8
        AddHandler Me.color_btn_del_appcolor8.Click, AddressOf ClearAppColor8
        AddHandler Me.color_txt_appcolor8.TextChanged, AddressOf PreviewAppColor8
        AddHandler Me.color_btn_add_appcolor9.Click, AddressOf SaveAppColor9
        AddHandler Me.color_lbl_appcolor9.Click, AddressOf InsertAppColor9
        AddHandler Me.color_btn_del_appcolor9.Click, AddressOf ClearAppColor9
        AddHandler Me.color_txt_appcolor9.TextChanged, AddressOf PreviewAppColor9
        AddHandler Me.color_btn_add_appcolor10.Click, AddressOf SaveAppColor10
        AddHandler Me.color_lbl_appcolor10.Click, AddressOf InsertAppColor10
        AddHandler Me.color_btn_del_appcolor10.Click, AddressOf ClearAppColor10
        AddHandler Me.color_txt_appcolor10.TextChanged, AddressOf PreviewAppColor10
        Me.ResumeLayout(False)
    End Sub
End Class
