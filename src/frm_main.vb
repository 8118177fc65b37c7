Imports System.Data.SqlServerCe
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' When an IContainer is disposed, it disposes every component that was added to it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is declared WithEvents, so Handles clauses bind through the field.
    ''' Assigning a new object to one of these fields detaches the handlers from the old object and
    ''' attaches them to the new one, which a plain field would not do. Friend access lets any code
    ''' in the same assembly reach these controls.
    ''' </summary>
    Friend WithEvents styler As DevComponents.DotNetBar.StyleManager
    ''' <summary>
    ''' DotNetBarManager coordinates the Bars docked in the form's DockSites and the items they
    ''' carry. A Bar placed on one of the DockSite fields below therefore takes part in its docking,
    ''' floating and layout handling.
    ''' </summary>
    Friend WithEvents manager As DevComponents.DotNetBar.DotNetBarManager

#Region "Dock Sites"
    ''' <summary>
    ''' The eight DockSite fields pair up by edge, with a plain site and a panel site for each of
    ''' top, bottom, left and right. A docked Bar is a child of the site it sits on, so moving a Bar
    ''' to another edge changes which site owns it.
    ''' </summary>
    Friend WithEvents dock_bottom As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_left As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_right As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_panel_top As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_panel_left As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_panel_right As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_top As DevComponents.DotNetBar.DockSite
    Friend WithEvents dock_panel_bottom As DevComponents.DotNetBar.DockSite
#End Region

#Region "Bars"
    ''' <summary>
    ''' The sbar_ prefix groups the status fields, such as sbar_lbl_doctype and sbar_cbo_reference,
    ''' with this Bar. A Bar shows its items in the order of its Items collection, so inserting an
    ''' item moves every item after it.
    ''' </summary>
    Friend WithEvents sbar As DevComponents.DotNetBar.Bar
    ''' <summary>
    ''' A Bar lists its top-level ButtonItems in Items order, and each ButtonItem keeps its submenu
    ''' entries in its own SubItems collection. Menu nesting and order follow those collections, not
    ''' the order in which these fields are declared.
    ''' </summary>
    Friend WithEvents menu_bar As DevComponents.DotNetBar.Bar
#End Region

#Region "Project Dock"
    ''' <summary>
    ''' Each dock is built from three parts that share a name stem. The Bar is dock_project, the
    ''' PanelDockContainer holding the controls is dock_project_panel, and the DockContainerItem
    ''' linking that panel into the Bar is dock_project_container. The color, browser, snippit and
    ''' search docks use the same stems.
    ''' </summary>
    Friend WithEvents dock_project As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_project_panel As DevComponents.DotNetBar.PanelDockContainer
    ''' <summary>
    ''' An ExpandableSplitter collapses and restores the control set as its ExpandableControl. The
    ''' same pairing of splitter and panel repeats for the colour picker, the colour map, the
    ''' explorer image and the snippit bottom panel.
    ''' </summary>
    Friend WithEvents project_split_new As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents project_panel_new As DevComponents.DotNetBar.PanelEx

#Region "Project New"
    ''' <summary>
    ''' A GroupPanel is a container control, so hiding, moving or disabling it applies to every
    ''' input and button placed on it.
    ''' </summary>
    Friend WithEvents project_group_project As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' A project name that becomes part of a file or folder path cannot contain the characters
    ''' returned by Path.GetInvalidFileNameChars, such as ':' or '?'.
    ''' </summary>
    Friend WithEvents project_txt_project_name As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents project_txt_project_path As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents project_btn_project_folder As DevComponents.DotNetBar.ButtonX
    Friend WithEvents project_btn_project_cancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents project_btn_project_oksave As DevComponents.DotNetBar.ButtonX

    Friend WithEvents project_group_file As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' If the name and the chosen extension are joined with Path.ChangeExtension, the name "index"
    ''' with "html" becomes "index.html", because that call adds the dot itself.
    ''' </summary>
    Friend WithEvents project_txt_file_name As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' While nothing is chosen, a ComboBoxEx reports SelectedIndex -1 and SelectedItem Nothing. Its
    ''' Text can also hold typed text that matches no item, so reading the extension or the doctype
    ''' has to handle the unselected case.
    ''' </summary>
    Friend WithEvents project_cbo_file_extension As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents project_cbo_file_doctype As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents project_btn_file_cancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents project_btn_file_ok As DevComponents.DotNetBar.ButtonX
#End Region

    ''' <summary>
    ''' ButtonItem derives from BaseItem, not Control, so the new, edit and delete items live in
    ''' this Bar's Items collection and are not found through any Controls collection.
    ''' </summary>
    Friend WithEvents project_toolbar As DevComponents.DotNetBar.Bar
    Friend WithEvents project_toolbar_project_new As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents project_toolbar_project_edit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents project_toolbar_project_delete As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A DockContainerItem shows a panel inside a Bar through its Control property. Removing this
    ''' item from dock_project takes the project panel out of the dock, but the panel object and its
    ''' controls remain.
    ''' </summary>
    Friend WithEvents dock_project_container As DevComponents.DotNetBar.DockContainerItem
#End Region

#Region "Color Map Dock"
    Friend WithEvents dock_color As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_color_panel As DevComponents.DotNetBar.PanelDockContainer
    ''' <summary>
    ''' The prefix here is colors_, while the rest of the colour dock uses color_, so a search on
    ''' one spelling misses the other.
    ''' </summary>
    Friend WithEvents colors_panel_project_colors As DevComponents.DotNetBar.PanelEx

    ''' <summary>
    ''' The colour slots are numbered 1 to 10, and each slot has exactly four controls:
    ''' color_lbl_appcolorN, color_txt_appcolorN, color_btn_add_appcolorN and
    ''' color_btn_del_appcolorN. They are declared out of order, so match them by the number in the
    ''' name, and add or remove all four together when the slot count changes.
    ''' </summary>
    Friend WithEvents color_lbl_appcolor10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_lbl_appcolor9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_lbl_appcolor8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_del_appcolor10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_btn_del_appcolor9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_lbl_appcolor7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_del_appcolor8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_add_appcolor5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor8 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_btn_add_appcolor4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_lbl_appcolor2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_add_appcolor10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_txt_appcolor10 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_lbl_appcolor5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_add_appcolor9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_lbl_appcolor3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_add_appcolor8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_del_appcolor7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_lbl_appcolor1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_add_appcolor6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_lbl_appcolor4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_lbl_appcolor6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_btn_add_appcolor1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_add_appcolor7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_del_appcolor1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_del_appcolor2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_add_appcolor3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_del_appcolor6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_add_appcolor2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_btn_del_appcolor3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_btn_del_appcolor5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_btn_del_appcolor4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents color_txt_appcolor4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_txt_appcolor6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_txt_appcolor5 As DevComponents.DotNetBar.Controls.TextBoxX

    Friend WithEvents color_toolbar_project_colors As DevComponents.DotNetBar.Bar
    ''' <summary>
    ''' Like every LabelItem, this title lives in its Bar's Items collection and not among the
    ''' form's controls. As declared, the title numbered 2 sits next to color_toolbar_project_colors
    ''' and the title numbered 1 next to color_toolbar_colorpicker.
    ''' </summary>
    Friend WithEvents color_lbl_title2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents color_split_colorpicker As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents color_panel_colorpicker As DevComponents.DotNetBar.PanelEx
#Region "EyeDropper"
    Friend WithEvents color_pick As Colors.EyeDropper
    ''' <summary>
    ''' TextBoxX holds text, so the R, G, B and hex values here are strings until converted. Where
    ''' the hex box and the R, G, B boxes describe one colour, each channel takes two hex digits, so
    ''' 255, 128, 0 appears as FF8000.
    ''' </summary>
    Friend WithEvents color_map_txt_r As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_map_lbl_hex As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_map_txt_hex As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_map_lbl_r As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_map_lbl_b As DevComponents.DotNetBar.LabelX
    Friend WithEvents color_map_txt_g As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_map_txt_b As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents color_map_lbl_g As DevComponents.DotNetBar.LabelX
#End Region
    Friend WithEvents color_toolbar_colorpicker As DevComponents.DotNetBar.Bar
    Friend WithEvents color_lbl_title1 As DevComponents.DotNetBar.LabelItem

    Friend WithEvents color_split_colormap As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents color_panel_colormap As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' When the PictureBox SizeMode stretches or zooms the image, a mouse point in control
    ''' coordinates is not the same pixel in the image. For example, a 200-pixel-wide image shown
    ''' 400 pixels wide maps control x 100 to image x 50.
    ''' </summary>
    Friend WithEvents img_colormap As System.Windows.Forms.PictureBox

#End Region

    ''' <summary>
    ''' This container belongs to the colour dock, although it is declared after that region closes.
    ''' </summary>
    Friend WithEvents dock_color_container As DevComponents.DotNetBar.DockContainerItem


#Region "MAIN MENU"
    ''' <summary>
    ''' The mnuFile_ items are declared here, but mnuFile itself, whose SubItems hold a menu's
    ''' entries, is declared further down. Declaration order has no effect on menu order.
    ''' </summary>
    Friend WithEvents mnuFile_new As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_project As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_open As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The doctype items form two parallel sets of eight, one named mnuInsert_doctype_ and one
    ''' under mnuEdit_doctype. Each set covers html5, three 401 variants (frame, strict, trans),
    ''' three xhtml variants and xhtml 11. The sets stay matched only if items are added or removed
    ''' in both.
    ''' </summary>
    Friend WithEvents mnuInsert_doctype As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_html5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_401_frame As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_401_strict As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_401_trans As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_xhtml_frame As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_xhtml_strict As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_doctype_xhtml_trans As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' This item is spelled xhtml11 without an underscore, while its counterpart under the edit
    ''' menu is mnuEdit_xhtml_11.
    ''' </summary>
    Friend WithEvents mnuInsert_doctype_xhtml11 As DevComponents.DotNetBar.ButtonItem


    Friend WithEvents mnuInsert_lorem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_doctype As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_doctype_html5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_doctype_401_frame As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_doctype_401_strict As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_doctype_401_trans As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The XHTML items under mnuEdit_doctype leave out the doctype_ segment that their HTML
    ''' siblings and all the mnuInsert_doctype_ items use, so match them by the xhtml part of the
    ''' name.
    ''' </summary>
    Friend WithEvents mnuEdit_xhtml_frame As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_xhtml_strict As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_xhtml_trans As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_xhtml_11 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' The template items are spread out: css and lorem are declared here, and the js, php and xml
    ''' templates are declared further down among other menu fields.
    ''' </summary>
    Friend WithEvents mnuEdit_template As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_css_template As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_lorem_template As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The mnuWindow_ items are scattered through the file: colormanager and projectmanager here,
    ''' and browsermanager, snippitmanager, referencelist and search further down.
    ''' </summary>
    Friend WithEvents mnuWindow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuWindow_colormanager As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuWindow_projectmanager As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents mnu_cbo_font As DevComponents.DotNetBar.ComboBoxItem
    ''' <summary>
    ''' If the chosen size is parsed and passed to a System.Drawing.Font, a size of zero or below
    ''' makes the Font constructor throw ArgumentException. Parsing "12.5" also depends on culture:
    ''' it gives 12.5 where the decimal separator is a dot and fails or differs where it is a comma.
    ''' </summary>
    Friend WithEvents mnu_cbo_fontsize As DevComponents.DotNetBar.ComboBoxItem

    ''' <summary>
    ''' There are six mnuStyle_ items: black, blue, silver, vista and win7 here, and darkblue
    ''' declared apart further down.
    ''' </summary>
    Friend WithEvents mnuStyle As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_black As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_blue As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_silver As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_vista As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_win7 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Each tab of a SuperTabControl is a SuperTabItem whose AttachedControl is a
    ''' SuperTabControlPanel. Code that reads the current tab has to cover the case where no tab
    ''' exists and so no tab is selected.
    ''' </summary>
    Friend WithEvents document_tab As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents mnuFile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sbar_lbl_doctype As DevComponents.DotNetBar.LabelItem
    Friend WithEvents sbar_lbl_editor_line As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' This is the form's only FolderBrowserDialog field. Its SelectedPath is meaningful only when
    ''' ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents browse_folder_dialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Filter takes pairs of description and pattern separated by '|', and FilterIndex counts from
    ''' 1. With Filter "HTML|*.html|All|*.*", a FilterIndex of 2 selects the All entry.
    ''' </summary>
    Friend WithEvents open_file_dialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sbar_lbl_char_lines_count As DevComponents.DotNetBar.LabelItem
    Friend WithEvents mnuInsert_comment As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sbar_lbl_caps As DevComponents.DotNetBar.LabelItem
    Friend WithEvents sbar_lbl_ins As DevComponents.DotNetBar.LabelItem
    Friend WithEvents sbar_lbl_num As DevComponents.DotNetBar.LabelItem
    Friend WithEvents sbar_lbl_sel As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' A ButtonItem shows a tick through its Checked property. Whether a click flips that tick
    ''' depends on the item's AutoCheckOnClick setting, so toggles such as wordwrap or linenumbers
    ''' keep their visible state only through that setting or through code.
    ''' </summary>
    Friend WithEvents mnuEditor_wordwrap As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_line As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_linenumbers As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_indentation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_glyphs As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' OverwritePrompt is true by default, so picking an existing file asks for confirmation before
    ''' OK is returned. With AddExtension set and DefaultExt "html", a typed name "index" comes back
    ''' as "index.html".
    ''' </summary>
    Friend WithEvents save_file_dialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFile_save As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_save_as As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_folder As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Project deletion is reachable from two items, this one and project_toolbar_project_delete.
    ''' They are separate objects, so each must be enabled, disabled or wired on its own.
    ''' </summary>
    Friend WithEvents mnuEdit_project As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_project_delete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_js_template As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_php_template As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_xml_template As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuWindow_browsermanager As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sbar_lbl_utf8 As DevComponents.DotNetBar.LabelItem
#End Region

#Region "Browse Dock"
    Friend WithEvents dock_browser As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_browser_panel As DevComponents.DotNetBar.PanelDockContainer
#End Region

    ''' <summary>
    ''' The two preview tabs host different engines: browser_ie is a WebBrowser and browser_ff is a
    ''' GeckoWebBrowser. Each engine has its own ruler, progress bar and navigation bar, matched by
    ''' the _ie and _ff suffixes.
    ''' </summary>
    Friend WithEvents browser_tab As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents browser_tab_ff_panel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents browser_tab_ff As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents browser_tab_ie_panel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents browser_tab_ie As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents dock_browser_container As DevComponents.DotNetBar.DockContainerItem
    ''' <summary>
    ''' WebBrowser hosts the Internet Explorer engine as an ActiveX control and works only on a
    ''' single-threaded apartment thread, so this form must be created on an STA thread.
    ''' </summary>
    Friend WithEvents browser_ie As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuEditor_tabs As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' An ImageList scales every image it holds to its single ImageSize. With ImageSize 16 by 16, a
    ''' 32 by 32 bitmap added to the list is stored and shown at 16 by 16.
    ''' </summary>
    Friend WithEvents intelli_icons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFile_exit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents explorer_split_image As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents explorer_panel_image As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous one. An image loaded
    ''' with Image.FromFile also keeps its file locked until it is disposed, so a file shown here
    ''' cannot be renamed or deleted through the explorer menu until then.
    ''' </summary>
    Friend WithEvents explorer_image_preview As System.Windows.Forms.PictureBox
    Friend WithEvents explorer_browser_preview As Skybound.Gecko.GeckoWebBrowser
    ''' <summary>
    ''' TreeNode.FullPath joins node texts with the TreeView's PathSeparator, which is a backslash
    ''' by default. A node "css" under "site" therefore gives "site\css", and a node text that
    ''' itself contains the separator makes the path ambiguous.
    ''' </summary>
    Friend WithEvents explorer_tree As System.Windows.Forms.TreeView
    Friend WithEvents mnuHelp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuHelp_help As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuHelp_forum As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuHelp_register As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuHelp_about As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuHelp_update As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_snippit As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A ContextMenuBar holds top-level ButtonItems whose SubItems form popup menus. The popup
    ''' items here fall into three prefixes: conmnu_expl_ for the explorer, conmnu_ruler_ for the
    ''' rulers and conmnu_xsyn_ for the editor.
    ''' </summary>
    Friend WithEvents conmnu_holder As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents conmnu_expl_file As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_new As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_open As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_delete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_rename As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_refresh As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_expand As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_collapse As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_expl_folder As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A SuperTooltip keeps one tooltip entry for each control or item registered with it, so this
    ''' single component holds the tooltip content for all of them.
    ''' </summary>
    Friend WithEvents tooltip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents mnuWindow_snippitmanager As DevComponents.DotNetBar.ButtonItem

#Region "SNIPPIT DOCK"
    ''' <summary>
    ''' Two snippet controls, snippit_txt_example and snippet_cbo_type, belong to this dock but are
    ''' declared outside its region.
    ''' </summary>
    Friend WithEvents dock_snippit As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_snippit_panel As DevComponents.DotNetBar.PanelDockContainer

    Friend WithEvents dock_snippit_container As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents snippit_panel_bottom As DevComponents.DotNetBar.PanelEx
    Friend WithEvents snippit_toolbar As DevComponents.DotNetBar.Bar
    Friend WithEvents snippit_btn_new As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' TreeView.Nodes.Find matches on each node's Name, not its Text, and searches child nodes only
    ''' when its second argument is True.
    ''' </summary>
    Friend WithEvents snippit_tree As System.Windows.Forms.TreeView
    Friend WithEvents snippit_split_bottom As DevComponents.DotNetBar.ExpandableSplitter
#End Region
    Friend WithEvents mnuWindow_referencelist As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuInsert_htaccess As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A TreeView ignores FullRowSelect while ShowLines is True. If the rowselect and lines options
    ''' map to those two properties, row selection only shows with lines turned off.
    ''' </summary>
    Friend WithEvents mnuOptions As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' An ImageList addresses its images by position. Inserting or reordering images in
    ''' intelli_icons, tree_icons or nodes_icons therefore shifts every index stored elsewhere for
    ''' that list.
    ''' </summary>
    Friend WithEvents tree_icons As System.Windows.Forms.ImageList
    Friend WithEvents mnuOptions_expl As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_expl_rowselect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_expl_lines As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents explorer_search_btn As DevComponents.DotNetBar.ButtonX
    Friend WithEvents explorer_txt_search As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents conmnu_expl_openlocation As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' This panel uses the prefix project_explorer_, while the other explorer controls start with
    ''' explorer_.
    ''' </summary>
    Friend WithEvents project_explorer_top As DevComponents.DotNetBar.PanelEx
    Friend WithEvents explorer_lbl_split As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' The rulers come in a set of three, matched by suffix: web_ruler_ff, web_ruler_ie and
    ''' webruler_webkit.
    ''' </summary>
    Friend WithEvents web_ruler_ff As Lyquidity.UtilityLibrary.Controls.RulerControl
    Friend WithEvents web_ruler_ie As Lyquidity.UtilityLibrary.Controls.RulerControl
    Friend WithEvents web_lbl_point As DevComponents.DotNetBar.LabelItem
    Friend WithEvents conmnu_ruler As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' At 96 dots per inch, one inch equals 96 pixels, 2.54 centimetres and 72 points. A 48-pixel
    ''' span therefore reads as 0.5 in, 1.27 cm or 36 pt.
    ''' </summary>
    Friend WithEvents conmnu_ruler_cm As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_ruler_inch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_ruler_pix As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_ruler_pt As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_lang As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_langCSS As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_langHTML As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_langJS As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_langPHP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEditor_langXML As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEdit_htaccess As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' This ruler is spelled webruler_, without the underscore that web_ruler_ie and web_ruler_ff
    ''' have, so a search on web_ruler_ misses it.
    ''' </summary>
    Friend WithEvents webruler_webkit As Lyquidity.UtilityLibrary.Controls.RulerControl
    ''' <summary>
    ''' If progress arrives as a current count and a maximum, 37 of 50 on a 0 to 100 scale gives 37
    ''' * 100 / 50 = 74. A maximum of zero has to be handled before dividing.
    ''' </summary>
    Friend WithEvents progress_ff As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents progress_ie As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents snippit_txt_example As DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>
    ''' Each preview engine has a matching set of controls told apart by an _ie or _ff suffix:
    ''' nav_bar_bar, nav_bar_btn, nav_bar_txt and nav_bar_lbl here, and also progress_ and
    ''' web_ruler_.
    ''' </summary>
    Friend WithEvents nav_bar_ie As DevComponents.DotNetBar.Bar
    Friend WithEvents nav_bar_btn_ie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nav_bar_txt_ie As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents nav_bar_lbl_ie As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' The Gecko navigation bar is declared here, but browser_ff, the browser it belongs with by
    ''' suffix, is declared further down.
    ''' </summary>
    Friend WithEvents nav_bar_ff As DevComponents.DotNetBar.Bar
    Friend WithEvents nav_bar_btn_ff As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nav_bar_txt_ff As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents nav_bar_lbl_ff As DevComponents.DotNetBar.LabelItem

    Friend WithEvents color_panel_lbl_lower As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' The four editorTabs items name the four edges (top, right, bottom and left) at which a
    ''' SuperTabControl can place its tab strip.
    ''' </summary>
    Friend WithEvents mnuOptions_editorTabs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_editorTabs_top As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_editorTabs_right As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_editorTabs_bottom As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuOptions_editorTabs_left As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' GeckoFX requires Xpcom to be initialised before any GeckoWebBrowser is created. This applies
    ''' to browser_ff and to explorer_browser_preview alike.
    ''' </summary>
    Friend WithEvents browser_ff As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents mnuOptions_lang As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nodes_icons As System.Windows.Forms.ImageList
    Friend WithEvents mnuOptions_proj_path As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The reference dock has three DockContainerItem fields (this one, the httpmess one and
    ''' dock_refer_container) but only one PanelDockContainer field, dock_refer_panel.
    ''' </summary>
    Friend WithEvents dock_refer_isolang_container As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents dock_refer_httpmess_container As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents sbar_cbo_reference As DevComponents.DotNetBar.ComboBoxItem
    ''' <summary>
    ''' This combo box sits with the project controls by prefix, although it is declared away from
    ''' the project region.
    ''' </summary>
    Friend WithEvents project_cbo_projects As DevComponents.DotNetBar.Controls.ComboBoxEx
    ''' <summary>
    ''' The snippet dock controls use the prefix snippit_, and so does its region, but this combo
    ''' box is spelled snippet_cbo_type. A search for either spelling alone misses part of the dock.
    ''' </summary>
    Friend WithEvents snippet_cbo_type As DevComponents.DotNetBar.Controls.ComboBoxEx
    ''' <summary>
    ''' The conmnu_xsyn_ items form the editor context menu. Undo, redo, cut, copy and paste are
    ''' declared here, and the delete, insert, snippet, intellisense and marker entries follow
    ''' further down.
    ''' </summary>
    Friend WithEvents conmnu_xsyn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_undo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_redo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_cut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_copy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_paste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_print As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents mnuFile_printsettings As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_pagesetup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFile_printpreview As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The delete entry has three sub-entries named del, curline and empline, grouped by the
    ''' conmnu_xsyn_del_ prefix.
    ''' </summary>
    Friend WithEvents conmnu_xsyn_del As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_del_del As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_del_curline As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_del_empline As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_ins_comm As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_ins_lorem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_win_snippet As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' This item and conmnu_xsyn_editor_intellisense are separate ButtonItems, each with its own
    ''' Checked value, so a tick set on one does not appear on the other.
    ''' </summary>
    Friend WithEvents mnuEditor_intellisense As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuStyle_darkblue As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_editor_intellisense As DevComponents.DotNetBar.ButtonItem

#Region "SEARCH DOCK"

    Friend WithEvents dock_search As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_search_panel As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents dock_search_container As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents search_btn_markall As DevComponents.DotNetBar.ButtonX
    Friend WithEvents search_panel_match As DevComponents.DotNetBar.PanelEx
    Friend WithEvents search_chk_case As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents search_chk_word As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' If the search goes through String.IndexOf, an empty search string returns 0 instead of -1,
    ''' so empty input appears to match at the start of any text.
    ''' </summary>
    Friend WithEvents search_txt_search As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents search_lbl_find As DevComponents.DotNetBar.LabelX
    Friend WithEvents search_btn_findnext As DevComponents.DotNetBar.ButtonX
#End Region
    Friend WithEvents mnuWindow_search As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents conmnu_xsyn_markers As DevComponents.DotNetBar.ButtonItem

#Region "REFERENCE DOCK"
    ''' <summary>
    ''' This dock's name stems differ from the others: the Bar is dock_references, while its panel
    ''' and container use the shorter dock_refer_.
    ''' </summary>
    Friend WithEvents dock_references As DevComponents.DotNetBar.Bar
    Friend WithEvents dock_refer_panel As DevComponents.DotNetBar.PanelDockContainer
    ''' <summary>
    ''' Each reference tab pairs a SuperTabItem with a SuperTabControlPanel: char, http and
    ''' isoloang.
    ''' </summary>
    Friend WithEvents tab_refer_stab As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents dock_refer_stab_charpanel As DevComponents.DotNetBar.SuperTabControlPanel
    ''' <summary>
    ''' In declaration order, NodeConnector1 and ElementStyle1 sit with character_tree, the 2 pair
    ''' with dock_refer_isolang_tree, and the 3 pair with dock_refer_httpmess_tree.
    ''' </summary>
    Friend WithEvents character_tree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents dock_refer_stab_char As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents dock_refer_stab_httppanel As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents dock_refer_stab_http As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents dock_refer_stab_isolangpanel As DevComponents.DotNetBar.SuperTabControlPanel
    ''' <summary>
    ''' This tab is spelled isoloang, while its panel is dock_refer_stab_isolangpanel, so searching
    ''' for isolang alone misses it.
    ''' </summary>
    Friend WithEvents dock_refer_stab_isoloang As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents dock_refer_container As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents dock_refer_isolang_tree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents dock_refer_httpmess_tree As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector3 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
#End Region
    ''' <summary>
    ''' These replace controls carry the search_ prefix and belong with the search dock controls,
    ''' even though they are declared after its region.
    ''' </summary>
    Friend WithEvents search_chk_replace As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents search_txt_replace As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' Replacing every "div" with "span" in "div div" gives "span span". When the replacement
    ''' contains the search text, as with "a" replaced by "aa", a scan must resume after the
    ''' inserted text or it never ends.
    ''' </summary>
    Friend WithEvents search_btn_replaceall As DevComponents.DotNetBar.ButtonX
    Friend WithEvents search_btn_replace As DevComponents.DotNetBar.ButtonX
    Friend WithEvents search_lbl_lookin As DevComponents.DotNetBar.LabelX
    Friend WithEvents search_cbo_lookin As DevComponents.DotNetBar.Controls.ComboBoxEx

    ''' <summary>
    ''' The marker entries are declared apart from each other, with conmnu_xsyn_markers placed
    ''' before the reference region.
    ''' </summary>
    Friend WithEvents conmnu_xsyn_markers_all As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' A SqlCeDataReader moves forward only and can be read only while its connection is open.
    ''' Because it is held in a field, it outlives the method that created it, so the code that
    ''' opens it also decides when it is closed.
    ''' </summary>
    Private _dataReader As SqlCeDataReader
    ''' <summary>
    ''' Like every String field here, this starts as Nothing rather than empty text until it is
    ''' assigned.
    ''' </summary>
    Private _settingsFilePath As String
    ''' <summary>
    ''' If paths are built with Path.Combine, a second argument that is already rooted replaces
    ''' BaseFolder entirely. Path.Combine(BaseFolder, "C:\other\a.html") returns "C:\other\a.html".
    ''' </summary>
    Private BaseFolder As String
    ''' <summary>
    ''' As a field, this holds its type's default value until it is assigned.
    ''' </summary>
    Private _placeholder As Placeholder
    ''' <summary>
    ''' SortedList keeps its keys in sorted order, and Add throws ArgumentException when the key is
    ''' already present. The default string comparison is case-sensitive, so "HTML" and "html" would
    ''' be separate keys unless callers normalise case first. Reading a missing key through the
    ''' indexer throws KeyNotFoundException, while TryGetValue or ContainsKey does not.
    ''' </summary>
    Private _extensionIcons As SortedList(Of String, Integer)
    ''' <summary>
    ''' Arrays are reference types, so assigning either field to another variable shares the same
    ''' bytes rather than copying them. A change made through one reference is therefore seen
    ''' through both.
    ''' </summary>
    Private EncryptionKey As Byte()
    Private EncryptionIv As Byte()
    ''' <summary>
    ''' VB's &amp; operator treats a Nothing string as empty text, while calling a member such as
    ''' Length on Nothing throws NullReferenceException.
    ''' </summary>
    Private BaseTitle As String
End Class
