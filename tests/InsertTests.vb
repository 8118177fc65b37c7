''' <summary>
''' The Insert menu, the template tabs and starter files of the Edit menu, and the entry and
''' search-results windows. Inserted texts and template paths are hidden strings, so they are
''' their placeholders; the starter files ship encrypted under Files\.
''' </summary>
Public Class InsertTests
    Private Shared Function Editor(form As frm_main, Optional index As Integer = -1) As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Dim tab = If(index < 0, form.document_tab.SelectedTab, form.document_tab.Tabs(index))
        Return CType(tab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
    End Function

    <Fact>
    Public Sub InsertItemsPutTheirTextAtTheCaretOrSayThatNoDocumentIsOpen()
        Dim form = Running.Start()
        Try
            For Each item In {form.mnuInsert_doctype_html5, form.mnuInsert_comment, form.mnuInsert_folder}
                Running.Boxes.Clear()
                Running.Click(item)
                Assert.Contains(Running.Boxes, Function(b) b.Contains("k-1050527107"))
            Next
            Dim page = Running.NewDocument(form, "pagek-1050492742", "")
            page.SelectedView.SelectedText = "<p></p>"
            Running.Click(form.mnuInsert_doctype_html5)
            Running.Click(form.mnuInsert_doctype_xhtml_trans)
            Running.Click(form.mnuInsert_comment)
            Assert.Equal("<p></p>k-1050526792k-1050527388k-1050494647", page.Text)
            ' The comment only goes into the types it names.
            Dim other = Running.NewDocument(form, "page.txt", "")
            Running.Click(form.mnuInsert_comment)
            Assert.Equal("", other.Text)
            ' The stored text is a file under the hidden path in the Documents folder.
            Dim e = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(form.mnuInsert_folder))
            Assert.IsType(Of FileNotFoundException)(e.InnerException)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub StarterFilesOpenDecryptedWithTheirLanguage()
        Dim form = Running.Start()
        Try
            Dim starters = {form.mnuEdit_starter_asp, form.mnuEdit_starter_html5, form.mnuEdit_starter_html,
                            form.mnuEdit_starter_nsis, form.mnuEdit_starter_php, form.mnuEdit_starter_python}
            Dim languages = {"HTML", "HTML", "HTML", "NSIS", "PHP", "Python"}
            For i = 0 To starters.Length - 1
                Running.Click(starters(i))
                Assert.Equal(languages(i), Editor(form).Document.Language.Key)
                Assert.True(File.Exists(CStr(Editor(form).Tag)))
                Assert.EndsWith("file openned successfully", form.sbar_lbl_doctype.Text)
            Next
            Assert.Equal({"Ativo Server Pages", "Html5", "Html", "Nsis", "Php", "Python"}, form.document_tab.Tabs.Select(Function(t) t.Text))
            Assert.StartsWith("<!DOCTYPE html>", Editor(form, 1).Text)
            Assert.Equal("print(""Hello"")" & vbCrLf, Editor(form).Text)
            ' A size that is no number is said, and the starter still opens in its editor.
            form.mnu_cbo_fontsize.Text = "big"
            Running.Click(form.mnuEdit_starter_python)
            Assert.Equal("k-1050504047 | k-1050529768", Running.Boxes.Last())
            Assert.Equal("Python", Editor(form).Document.Language.Key)
            ' Three starters have no file in the code: they fail before making a tab.
            Assert.ThrowsAny(Of Exception)(Sub() Running.Click(form.mnuEdit_starter_4))
            Assert.Equal(7, form.document_tab.Tabs.Count)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TemplateTabsReadTheirHiddenPaths()
        Dim form = Running.Start()
        Try
            ' The language tabs read the file before making a tab; the .htaccess tab after.
            Dim e = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(form.mnuEdit_css_template))
            Assert.Contains("k-1050526100", e.InnerException.Message)
            Assert.Empty(form.document_tab.Tabs)
            e = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(form.mnuEdit_htaccess))
            Assert.Contains("k-1050525991", e.InnerException.Message)
            Assert.Equal("k-1050485559", form.document_tab.SelectedTab.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EntryAndSearchResultsOpenOnlyWithAProjectFolder()
        Dim form = Running.Start()
        Try
            For Each item In {form.mnuEdit_entry, form.conmnu_expl_search}
                Running.Boxes.Clear()
                Running.Click(item)
                Assert.Contains(Running.Boxes, Function(b) b.Contains("k-1050526044"))
            Next
            Assert.Empty(Application.OpenForms.OfType(Of EntryForm))
            form.project_txt_project_path.Text = Path.GetTempPath()
            Running.Click(form.mnuEdit_entry)
            Running.Click(form.conmnu_expl_search)
            Assert.True(Application.OpenForms.OfType(Of EntryForm).Single().Visible)
            Assert.True(Application.OpenForms.OfType(Of file_open_dialog).Single().Visible)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
