Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ActiproSoftware.SyntaxEditor
Imports Skybound.Gecko
Imports System.Xml
Partial Public Class frm_main
    Inherits Office2007Form
    ''' <summary>
    ''' Menu handler that opens the ASP starter file in a new tab. The steps run in order: read the
    ''' file, create the tab, configure the editor, apply toggles, attach handlers, load
    ''' highlighting, then show it.
    ''' </summary>
    Private Sub OpenAspStarter(ByVal sender As Object, ByVal e As EventArgs)
        ' The file is read before the tab is created, so if this call throws, no tab has been
        ' added yet.
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\asp.asp") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Ativo Server Pages") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            ' DoEvents lets queued window messages run before this editor is set up, so other
            ' handlers, including this same menu command again, can run while this tab is half
            ' built.
            Application.DoEvents() 'check events
            ' CSng throws if the size box does not hold a number, and Font throws for a size of
            ' zero or less, so such a size is not used. An unknown family name does not throw,
            ' because GDI+ substitutes a default family.
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The margin follows the line-number setting, as the check on mnuEditor_linenumbers below does.
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file .asp to the syntaxeditor
            ' Tag keeps the full path the text was loaded from, so the editor itself carries its
            ' source location.
            .Tag = BaseFolder & "\Files\asp.asp" 'added a tag to retain the original location of the file
        End With
        ' conmnu_xsyn becomes the right-click menu of this editor. Every tab's editor gets it
        ' attached separately.
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            ' Each toggle is read once, when the tab opens, and only ever switches a feature on.
            ' An unchecked button leaves the editor's own default, and later toggles do not reach
            ' this tab through this method.
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            ' CType to an enum does no range check, so this integer is passed to the editor as it
            ' is.
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        ' These handlers, like SelectionChanged above, are attached only after Text is set, so
        ' events raised while the starter text loads never reach them. Each call builds a new
        ' editor, so no editor gets a handler twice.
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        ' The highlighting file is resolved from Application.StartupPath while the text comes from
        ' BaseFolder, so the two can sit in different folders. The ASP and both HTML tabs share
        ' Html.xml. If this load throws, the tab exists but has no editor, because the Add below
        ' has not run yet.
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\Html.xml", 0) 'loads the appropriate xml highlighting
        ' The editor is added only after it is fully configured, so DockStyle.Fill takes effect
        ' against the tab page and the first layout already uses the final settings.
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        ' The tab is selected after the Add, so the page that comes to the front already holds the
        ' editor.
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        ' This line is reached only when every step above succeeded. Any exception leaves the
        ' previous status text in place.
        sbar_lbl_doctype.Text = "Ativo Server Page file openned successfully"
    End Sub
    ''' <summary>
    ''' Opens the HTML5 starter in a new tab, with the same steps and Html.xml highlighting as
    ''' OpenAspStarter.
    ''' </summary>
    Private Sub OpenHtml5Starter(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\Html5.html") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Html5") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            Application.DoEvents() 'check events
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "\Files\Html5.html" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\Html.xml", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = "Html5 file openned successfully"
    End Sub
    ''' <summary>
    ''' Opens the HTML starter in a new tab, with the same steps and Html.xml highlighting as
    ''' OpenAspStarter.
    ''' </summary>
    Private Sub OpenHtmlStarter(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\html.html") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Html") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            Application.DoEvents() 'check events
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "\Files\html.html" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\Html.xml", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = "Html file openned successfully"
    End Sub
    ''' <summary>
    ''' Same editor setup as the methods above, but without the DoEvents call, so no other message
    ''' runs during setup.
    ''' </summary>
    Private Sub OpenStarter4(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = ""
    End Sub
    ''' <summary>
    ''' Same editor setup as the methods above, but without the DoEvents call, so no other message
    ''' runs during setup.
    ''' </summary>
    Private Sub OpenStarter5(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = ""
    End Sub
    ''' <summary>
    ''' Opens the NSIS starter with nsis_bk.xml highlighting. Unlike the first three methods it does
    ''' not call DoEvents, so setup runs without interruption.
    ''' </summary>
    Private Sub OpenNsisStarter(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\nsis.nsi") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Nsis") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "\Files\nsis.nsi" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        ' As in the other methods, a failure here leaves the new tab without its editor, since the
        ' Add below has not run.
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\nsis_bk.xml", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = "Nsis file openned successfully"
    End Sub
    ''' <summary>
    ''' Opens the PHP starter with php.xml highlighting, using the same steps as OpenNsisStarter.
    ''' </summary>
    Private Sub OpenPhpStarter(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\php.php") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Php") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "\Files\php.php" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        ' As in the other methods, a failure here leaves the new tab without its editor, since the
        ' Add below has not run.
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\php.xml", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = "Php file openned successfully"
    End Sub
    ''' <summary>
    ''' Opens the Python starter with python_bk.xml highlighting, using the same steps as
    ''' OpenNsisStarter.
    ''' </summary>
    Private Sub OpenPythonStarter(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "\Files\python.py") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("Python") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "\Files\python.py" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        ' As in the other methods, a failure here leaves the new tab without its editor, since the
        ' Add below has not run.
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "\Syntaxhighlighting\SSEDfiles\python_bk.xml", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = "Python file openned successfully"
    End Sub
    ''' <summary>
    ''' Same editor setup as OpenNsisStarter, including the highlighting load before the Add.
    ''' </summary>
    Private Sub OpenStarter9(ByVal sender As Object, ByVal e As EventArgs)
        Dim htmlsample = LoadDecrypted(BaseFolder & "") 'retrieve the contents of the file to be loaded
        Dim newTab = TabStrip().CreateTab("") 'create a new Tab
        Dim opentabsyn As New ActiproSoftware.SyntaxEditor.SyntaxEditor 'create a new instanced ActiproSoftware.SyntaxEditor.SyntaxEditor
        With opentabsyn
            .Dock = DockStyle.Fill 'dock to fill the entire control space
            If IsNumeric(mnu_cbo_fontsize.Text) AndAlso CSng(mnu_cbo_fontsize.Text) > 0 Then
                .Font = New Font(mnu_cbo_font.Text, CSng(mnu_cbo_fontsize.Text)) 'program sets required font
            Else
                ' A size that is no number, or not above zero, leaves the editor's own font.
                MessageBoxEx.Show(StringLookup.ln(-1050529768), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            .LineNumberMarginVisible = mnuEditor_linenumbers.Checked 'program sets required visibility
            .SplitType = SyntaxEditorSplitType.DualHorizontal 'after intial load, the split is set
            .Text = htmlsample 'assigned the text from the file to the syntaxeditor
            .Tag = BaseFolder & "" 'added a tag to retain the original location of the file
        End With
        conmnu_holder.SetContextMenuEx(opentabsyn, conmnu_xsyn) 'sets required cotext menu
        'retreive the required settings for the control
        If mnuEditor_line.Checked Then
            opentabsyn.CurrentLineHighlightingVisible = True
        End If
        If mnuEditor_linenumbers.Checked Then
            opentabsyn.LineNumberMarginVisible = True
        End If
        If mnuEditor_wordwrap.Checked Then
            opentabsyn.WordWrap = CType(-1, WordWrapType)
        End If
        If mnuEditor_indentation.Checked Then
            opentabsyn.IndentationGuidesVisible = True
        End If
        If mnuEditor_glyphs.Checked Then
            opentabsyn.WordWrapGlyphVisible = True
        End If
        If mnuEditor_tabs.Checked Then
            opentabsyn.Document.AutoConvertTabsToSpaces = True
        End If
        'When a function is added to the sythaxEditor the following are triggered...
        AddHandler opentabsyn.SelectionChanged, AddressOf xSynSelectionChange
        AddHandler opentabsyn.GotFocus, AddressOf xSynGotFocus
        AddHandler opentabsyn.KeyTyping, AddressOf xSynKeyTyping
        AddHandler opentabsyn.KeyTyped, AddressOf xSynKeyTyped
        opentabsyn.Document.LoadLanguageFromXml(Application.StartupPath & "", 0) 'loads the appropriate xml highlighting
        newTab.AttachedControl.Controls.Add(opentabsyn) 'add the syntaxtEditor to the tab/tabstrip to the current page/form
        TabStrip().SelectedTab = newTab 'newTab is assigned to the current Tab
        sbar_lbl_doctype.Text = ""
    End Sub
End Class
