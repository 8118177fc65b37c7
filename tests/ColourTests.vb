''' <summary>
''' The eye-dropper, the colour map and the ten project colour slots.
''' Placeholders: the colour map's path is hidden (no picture); a slot's preview parses the hidden
''' prefix k-1050482663 plus its code and, failing that, the hidden default colour k-1050513213, which
''' fails too, so every change of a slot's code that is not empty ends in that error.
''' </summary>
Public Class ColourTests
    Private Shared Sub Pressed(action As Action, ByRef failure As Exception)
        Try
            action()
        Catch ex As ArgumentException
            failure = ex
        End Try
        Running.Pump()
    End Sub

    <Fact>
    Public Sub EyeDropperFillsTheColourFieldsAndTheColourMapStaysBlank()
        Dim form = Running.Start()
        Try
            Assert.Null(form.img_colormap.Image)
            Dim target = form.color_lbl_appcolor3
            target.BackColor = Color.FromArgb(255, 10, 0)
            Running.Pump()
            Cursor.Position = target.PointToScreen(New Point(target.Width \ 2, target.Height \ 2))
            ProjectTests.Invoke(form.color_pick, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            ProjectTests.Invoke(form.color_pick, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Assert.Equal({"255", "10", "0", "#FF0A00"}, {form.color_map_txt_r.Text, form.color_map_txt_g.Text, form.color_map_txt_b.Text, form.color_map_txt_hex.Text})
            Assert.Equal(Color.FromArgb(255, 10, 0).ToArgb(), form.color_pick.BackColor.ToArgb())
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AddingTheColourFillsTheSlotAndItsPreviewStopsAtTheHiddenColour()
        Dim file = ProjectTests.Database("INSERT INTO Project (Name, Path, Face, Brown) VALUES ('Alpha', '/a', '#111111', '#222222')")
        Dim form = ProjectTests.StartWith(file)
        Try
            form.project_cbo_projects.Text = "Alpha"
            form.color_map_txt_hex.Text = "#FF0A00"
            For Each slot In {(form.color_btn_add_appcolor1, form.color_txt_appcolor1), (form.color_btn_add_appcolor10, form.color_txt_appcolor10)}
                Dim failure As Exception = Nothing
                Pressed(AddressOf slot.Item1.PerformClick, failure)
                Assert.Contains("k-1050513213", failure.Message)
                Assert.Equal("#FF0A00", slot.Item2.Text)
            Next
            Assert.Equal("#111111 #222222", ProjectTests.Query(file, "SELECT Face || ' ' || Brown AS v FROM Project"))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ClearingStoresTheSlotInTheChosenProjectAndASwatchInsertsItsCode()
        Dim file = ProjectTests.Database("INSERT INTO Project (Name, Path, Face) VALUES ('Alpha', '/a', '#111111'), ('Beta', '/b', '#333333')")
        Dim form = ProjectTests.StartWith(file)
        Try
            ' Slot 1's Clear writes its emptied code to the chosen project's row only; with none chosen it writes nothing.
            form.color_btn_del_appcolor1.PerformClick()
            Assert.Equal("#111111 #333333", ProjectTests.Query(file, "SELECT group_concat(Face, ' ') AS v FROM Project"))
            form.project_cbo_projects.Text = "Beta"
            form.color_btn_del_appcolor1.PerformClick()
            Assert.Equal("#111111 ", ProjectTests.Query(file, "SELECT group_concat(Face, ' ') AS v FROM Project"))
            ' Slot 2's Clear puts the hidden default code in, whose preview fails.
            Dim failure As Exception = Nothing
            Pressed(AddressOf form.color_btn_del_appcolor2.PerformClick, failure)
            Assert.Equal("k-1050479742", form.color_txt_appcolor2.Text)
            Assert.Contains("k-1050513213", failure.Message)
            ' A swatch inserts the prefix and its slot's code into the document; an empty slot or no document is refused.
            Running.Boxes.Clear()
            ProjectTests.Invoke(form.color_lbl_appcolor3, "OnClick", EventArgs.Empty)
            Pressed(Sub() form.color_txt_appcolor3.Text = "00FF00", failure)
            ProjectTests.Invoke(form.color_lbl_appcolor3, "OnClick", EventArgs.Empty)
            Assert.Equal({"k-1050513224 | k-1050513187", "k-1050504047 | k-1050527107"}, Running.Boxes)
            Running.Click(form.mnuFile_new)
            form.project_txt_file_name.Text = "page"
            form.project_btn_file_ok.PerformClick()
            Running.Pump()
            ProjectTests.Invoke(form.color_lbl_appcolor3, "OnClick", EventArgs.Empty)
            Dim editor = form.document_tab.SelectedTab.AttachedControl.Controls.OfType(Of ActiproSoftware.SyntaxEditor.SyntaxEditor).Single()
            Assert.Contains("k-105048266300FF00", editor.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
