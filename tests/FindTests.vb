''' <summary>
''' The find and replace dock (Window > Find and replace). "Look in" holds Current File, All
''' Files (what mark and replace compare) and the hidden entry k-1050489590 (what Find next
''' compares before moving on to the next tab). Messages are hidden: k-1050527107 no document,
''' k-1050521476 blank text, k-1050521557 &amp; text not found.
''' </summary>
Public Class FindTests
    Private Const AllTabs As String = "k-1050489590"

    ''' <summary>Starts the program, opens one document per text and shows the find dock.</summary>
    Private Shared Function StartWith(ParamArray texts As String()) As frm_main
        Dim form = Running.Start()
        For Each t In texts
            Running.Click(form.mnuFile_new)
            form.project_txt_file_name.Text = "doc"
            form.project_cbo_file_extension.Text = ".html"
            form.project_btn_file_ok.PerformClick()
            Running.Pump()
            Editor(form, form.document_tab.SelectedTabIndex).Text = t
        Next
        Running.Click(form.mnuWindow_search)
        Running.Boxes.Clear()
        Return form
    End Function

    Private Shared Function Editor(form As frm_main, i As Integer) As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Return CType(form.document_tab.Tabs(i).AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
    End Function

    Private Shared Function Marks(form As frm_main, i As Integer) As Integer
        Return Editor(form, i).Document.SpanIndicatorLayers.Sum(Function(l) l.Indicators.Count)
    End Function

    Private Shared Sub Press(form As frm_main, button As Button, Optional find As String = Nothing, Optional lookIn As String = Nothing)
        If find IsNot Nothing Then form.search_txt_search.Text = find
        If lookIn IsNot Nothing Then form.search_cbo_lookin.Text = lookIn
        button.PerformClick()
        Running.Pump()
    End Sub

    <Fact>
    Public Sub FindNextGoesOnThroughTheTabsThatHoldTheText()
        Dim form = StartWith("one word", "none here", "word two")
        Try
            ' Entering the find box makes Find next the Enter key's button and selects the text.
            form.search_txt_search.Text = "word"
            form.AcceptButton = Nothing
            form.search_chk_case.Focus()
            form.search_txt_search.Focus()
            Running.Pump()
            Assert.Same(form.search_btn_findnext, form.AcceptButton)
            Assert.Equal(4, form.search_txt_search.SelectionLength)
            Dim seen As New List(Of Integer)
            For i = 1 To 4
                Press(form, form.search_btn_findnext, lookIn:=AllTabs)
                seen.Add(form.document_tab.SelectedTabIndex)
                Assert.Equal("word", Editor(form, form.document_tab.SelectedTabIndex).SelectedView.SelectedText)
            Next
            Assert.Equal({2, 0, 2, 0}, seen)
            Assert.Empty(Running.Boxes)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub FindNextAnswersNoDocumentABlankTextAndATextInNoTab()
        Dim form = StartWith()
        Try
            Press(form, form.search_btn_findnext, "word")
            Assert.Contains("k-1050527107", Running.Boxes.Single())
            Running.Close(form)
            form = StartWith("one word", "none here", "word two")
            Press(form, form.search_btn_findnext, " ")
            Assert.Contains("k-1050521476", Running.Boxes.Single())
            Running.Boxes.Clear()
            ' No tab holds it: one round of the tabs, one message, back on the tab it began in.
            Press(form, form.search_btn_findnext, "zzz", AllTabs)
            Assert.Equal("k-1050506557 | k-1050521557zzz", Running.Boxes.Single())
            Assert.Equal(2, form.document_tab.SelectedTabIndex)
            ' Any other scope keeps the search in its tab, past the end back to its start.
            Press(form, form.search_btn_findnext, "word", "All Files")
            Press(form, form.search_btn_findnext)
            Assert.Equal(2, form.document_tab.SelectedTabIndex)
            Assert.Equal(0, Editor(form, 2).SelectedView.Selection.StartOffset)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub MarkAllMarksTheCurrentFileOrEveryFile()
        Dim form = StartWith("word word", "none here", "Word two")
        Try
            Press(form, form.search_btn_markall, "word", "Current File")
            Assert.Equal({0, 0, 1}, {Marks(form, 0), Marks(form, 1), Marks(form, 2)})
            form.search_chk_case.Checked = True
            Press(form, form.search_btn_markall, lookIn:="All Files")
            Assert.Equal({2, 0, 1}, {Marks(form, 0), Marks(form, 1), Marks(form, 2)})
            ' One message for each file without the text (case: "Word" is not "word").
            Assert.Equal(2, Running.Boxes.Count)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceAndReplaceAllInTheCurrentFileOrEveryFile()
        Dim form = StartWith("a word, words", "no", "word word")
        Try
            Assert.False(form.search_btn_replace.Enabled)
            form.search_chk_replace.Checked = True
            Assert.True(form.search_btn_replace.Enabled And form.search_btn_replaceall.Enabled And form.search_txt_replace.Enabled)
            form.search_txt_replace.Text = "X"
            Press(form, form.search_btn_replace, "word", "Current File")
            Assert.Equal("X word", Editor(form, 2).Text)
            form.search_chk_word.Checked = True
            Press(form, form.search_btn_replaceall, lookIn:="All Files")
            Assert.Equal({"a X, words", "no", "X X"}, {Editor(form, 0).Text, Editor(form, 1).Text, Editor(form, 2).Text})
            Assert.Contains("k-1050521557word", Running.Boxes.Single())
            form.search_chk_replace.Checked = False
            Assert.False(form.search_btn_replaceall.Enabled Or form.search_txt_replace.Enabled)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceWithNoDocumentOrAnUnknownScope()
        Dim form = StartWith()
        Try
            form.search_chk_replace.Checked = True
            Press(form, form.search_btn_replace, "word", "Current File")
            Press(form, form.search_btn_replaceall)
            Assert.Equal(2, Running.Boxes.Where(Function(b) b.Contains("k-1050527107")).Count())
            Running.Close(form)
            form = StartWith("word", "word")
            form.search_chk_replace.Checked = True
            form.search_txt_replace.Text = "X"
            ' Mark and Replace only reset the scope; Replace all then runs again on the current file.
            Press(form, form.search_btn_replace, "word", AllTabs)
            Assert.Equal("Current File", form.search_cbo_lookin.Text)
            Press(form, form.search_btn_replaceall, lookIn:=AllTabs)
            Assert.Equal({"word", "X"}, {Editor(form, 0).Text, Editor(form, 1).Text})
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
