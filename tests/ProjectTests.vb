''' <summary>
''' The project database, projects and snippets. Each test chooses a copy of the shipped
''' database.sdf (rows put in first where the test needs them) the way a user does when the program
''' finds none: File > New project, OK, the file typed into the file dialog.
''' Placeholders: the swatch reset (color_lbl_labels_white) parses the hidden colour k-1050513213, so
''' New project's OK and choosing a project in the selector stop there; the SQL of delete and of the
''' snippet tree uses the hidden connection prefix k-1050529161, which SQLite cannot parse.
''' </summary>
Public Class ProjectTests
    Friend Shared ReadOnly Home As String = Environment.GetEnvironmentVariable("HOME")

    ''' <summary>A copy of the shipped database with the given rows, and a folder for each project.</summary>
    Friend Shared Function Database(ParamArray sql As String()) As String
        Dim file = Path.Combine(Home, "Db " & Guid.NewGuid().ToString("N").Substring(0, 6), "Database.sdf")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "database.sdf"), file)
        For Each s In sql
            Query(file, s)
        Next
        Return file
    End Function

    ''' <summary>Runs SQL on the database; gives the first column of the first row, as text.</summary>
    Friend Shared Function Query(file As String, sql As String) As String
        Dim conn As New Data.SqlServerCe.SqlCeConnection("Data Source=" & file)
        conn.Open()
        Try
            Dim reader = New Data.SqlServerCe.SqlCeCommand(sql, conn).ExecuteReader()
            Return If(reader.Read(), CStr(reader("v")), Nothing)
        Catch ex As IndexOutOfRangeException
            Return Nothing
        Finally
            conn.Close()
        End Try
    End Function

    Friend Shared Function Folder(name As String) As String
        Dim f = Path.Combine(Home, name & " " & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(f)
        File.WriteAllText(Path.Combine(f, name & ".html"), "<p>" & name & "</p>")
        Return f
    End Function

    ''' <summary>Starts the program and chooses the database from File > New project.</summary>
    Friend Shared Function StartWith(file As String) As frm_main
        Dim form = Running.Start()
        Running.Files.Enqueue(file)
        Running.Click(form.mnuFile_project)
        Running.Pump(30)
        Return form
    End Function

    Friend Shared Function Invoke(target As Object, name As String, ParamArray args As Object()) As Exception
        Try
            target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(target, args)
            Running.Pump()
            Return Nothing
        Catch ex As Reflection.TargetInvocationException
            Return ex.InnerException
        End Try
    End Function

    Private Shared Function Listed(form As frm_main) As String()
        Return form.project_cbo_projects.Items.Cast(Of Object).Select(Function(i) form.project_cbo_projects.GetItemText(i)).ToArray()
    End Function

    <Fact>
    Public Sub ChoosingTheDatabaseStoresItsPathAndListsTheProjects()
        Dim file = Database("INSERT INTO Project (Name, Path) VALUES ('Alpha', '/a'), ('Beta', '/b')")
        Dim form = StartWith(file)
        Try
            Assert.Equal(file, XElement.Load(Running.SettingsPath).Element("database").Value)
            Assert.Equal({"Alpha", "Beta"}, Listed(form))
            Assert.Contains(Running.Boxes, Function(b) b.Contains("The database is configured successfully"))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub CancelledDialogsChangeNothingAndTheProjectDockOffersTheSameChoice()
        Dim file = Database("INSERT INTO Project (Name, Path) VALUES ('Alpha', '/a')")
        Dim form = Running.Start()
        Try
            ' The project dock's New asks for the missing database; the file dialog's Cancel stores nothing.
            Running.Answers.Enqueue(DialogResult.OK)
            Running.Answers.Enqueue(DialogResult.Cancel)
            Running.Click(form.project_toolbar_project_new)
            Assert.StartsWith("Project database | The project database was not found.", Running.Boxes.Last(Function(b) b.StartsWith("Project")))
            Assert.Equal("none", XElement.Load(Running.SettingsPath).Element("database").Value)
            ' A chosen file goes to the same element, and the projects are listed.
            Running.Files.Enqueue(file)
            Running.Click(form.project_toolbar_project_new)
            Running.Pump(30)
            Assert.Equal(file, XElement.Load(Running.SettingsPath).Element("database").Value)
            Assert.Equal({"Alpha"}, Listed(form))
            ' With the database there, New opens the project panel and locks the selector.
            Running.Click(form.project_toolbar_project_new)
            Assert.True(form.project_group_project.Visible)
            Assert.False(form.project_cbo_projects.Enabled)
            form.project_btn_project_cancel.PerformClick()
            ' Options > Project database: its dialog filter is hidden, and a placeholder is no valid filter.
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Running.Click(form.mnuOptions_proj_path))
            ' The database gone, File > New project asks again; its Cancel disables the project buttons.
            IO.File.Delete(file)
            Running.Answers.Enqueue(DialogResult.Cancel)
            Running.Click(form.mnuFile_project)
            Assert.False(form.project_toolbar_project_new.Enabled Or form.project_toolbar_project_edit.Enabled Or form.project_toolbar_project_delete.Enabled)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EditingAProjectSavesItsNewFolderAndRootsTheExplorerThere()
        Dim a = Folder("old"), b = Folder("new")
        Dim file = Database("INSERT INTO Project (Name, Path) VALUES ('Alpha', '" & a & "'), ('Beta', '/b')")
        Dim form = StartWith(file)
        Try
            form.project_cbo_projects.Text = "Alpha"
            Running.Click(form.project_toolbar_project_edit)
            Assert.Equal("Manage Projects Save", form.project_group_project.Text)
            Assert.False(form.project_txt_project_name.Enabled)
            Assert.Equal("Alpha", form.project_txt_project_name.Text)
            Assert.Equal(a, form.project_txt_project_path.Text)
            form.project_txt_project_path.Text = b
            ' The selector's text cleared meanwhile, the update still finds the project by its name.
            form.project_cbo_projects.Text = ""
            Running.Boxes.Clear()
            form.project_btn_project_oksave.PerformClick()
            Running.Pump()
            Assert.StartsWith("Project database | The project is updated.", Running.Boxes.Single())
            Assert.Equal(b, Query(file, "SELECT Path AS v FROM Project WHERE Name = 'Alpha'"))
            Assert.Equal("/b", Query(file, "SELECT Path AS v FROM Project WHERE Name = 'Beta'"))
            Assert.False(form.project_group_project.Visible)
            Assert.Equal("Manage Projects", form.project_group_project.Text)
            Assert.Equal({"new.html"}, form.explorer_tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            ' Edited next, the project shows the folder it was saved with.
            Running.Click(form.project_toolbar_project_edit)
            Assert.Equal(b, form.project_txt_project_path.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub NewProjectPanelRefusesAnEmptyNameCancelsAndStopsAtTheHiddenSwatchColour()
        Dim file = Database("INSERT INTO Project (Name, Path) VALUES ('Alpha', '/a')")
        Dim form = StartWith(file)
        Try
            Running.Click(form.mnuFile_project)
            Assert.True(form.project_group_project.Visible)
            Assert.True(form.project_split_new.Expanded)
            Assert.Same(form.project_btn_project_oksave, form.AcceptButton)
            ' Edit without a chosen project is refused.
            Running.Boxes.Clear()
            Running.Click(form.project_toolbar_project_edit)
            Assert.StartsWith("Projects | Please choose a project first.", Running.Boxes.Single())
            ' Browse cancelled keeps the folder; an empty name is refused.
            form.project_txt_project_path.Text = Home
            Running.Answers.Enqueue(DialogResult.Cancel)
            form.project_btn_project_folder.PerformClick()
            Assert.Equal(Home, form.project_txt_project_path.Text)
            Running.Boxes.Clear()
            form.project_btn_project_oksave.PerformClick()
            Running.Pump()
            Assert.StartsWith("Projects | Please enter a project name and a folder.", Running.Boxes.Single())
            ' OK with a name resets the swatches first: the hidden colour does not parse, nothing is saved.
            form.project_txt_project_name.Text = "Gamma"
            Running.Boxes.Clear()
            form.project_btn_project_oksave.PerformClick()
            Running.Pump()
            Assert.Contains("k-1050513213", Running.Boxes.Single())
            Assert.Equal("1", Query(file, "SELECT COUNT(*) AS v FROM Project"))
            ' Cancel closes the panel, and the collapsed panel no longer takes Enter.
            form.project_btn_project_cancel.PerformClick()
            Assert.False(form.project_group_project.Visible)
            Assert.False(form.project_split_new.Expanded)
            Assert.Null(form.AcceptButton)
            ' Choosing a project in the selector resets the swatches too, before its fields are filled.
            form.project_cbo_projects.SelectedIndex = 0
            Dim ex = Invoke(form.project_cbo_projects, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Contains("k-1050513213", ex.Message)
            Assert.Equal("Gamma", form.project_txt_project_name.Text)
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAProjectRemovesItsFolderThenStopsAtTheHiddenConnection()
        Dim a = Folder("gone"), other = Folder("other")
        Dim file = Database("INSERT INTO Project (Name, Path) VALUES ('Alpha', '" & a & "')")
        Dim form = StartWith(file)
        Try
            form.project_cbo_projects.Text = "Alpha"
            ' The folder box holds another folder: the project's own folder is the one deleted.
            form.project_txt_project_path.Text = other
            ' No: the folder stays; Yes: the folder goes. Both then fail to open the hidden connection string.
            For Each answer In {DialogResult.No, DialogResult.Yes}
                Running.Boxes.Clear()
                Running.Answers.Enqueue(answer)
                Running.Click(form.project_toolbar_project_delete)
                Assert.Equal(answer = DialogResult.No, Directory.Exists(a))
                Assert.True(Directory.Exists(other))
                Assert.Contains("k-1050529161", Running.Boxes(1))
            Next
            Assert.Equal("1", Query(file, "SELECT COUNT(*) AS v FROM Project"))
        Finally
            Running.Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub SnippetTypesAreListedAndTheirTreeStopsAtTheHiddenConnection()
        Dim file = Database("INSERT INTO Snippets (Snippet_Name) VALUES ('css'), ('html')")
        Dim form = StartWith(file)
        Try
            Assert.Equal({"css", "html"}, form.snippet_cbo_type.Items.Cast(Of String).ToArray())
            Assert.Equal("css", form.snippet_cbo_type.Text)
            Assert.Contains(Running.Boxes, Function(b) b.StartsWith("k-1050504047") AndAlso b.Contains("k-1050529161"))
            Assert.Empty(form.snippit_tree.Nodes)
            ' A snippet's details and its insertion take the same hidden connection; insertion needs an open document first.
            Dim node = form.snippit_tree.Nodes.Add("x")
            Running.Boxes.Clear()
            Invoke(form.snippit_tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
            Invoke(form.snippit_tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
            Assert.Contains("k-1050529161", Running.Boxes(0))
            Assert.StartsWith("k-1050504047 | k-1050527107", Running.Boxes(1))
        Finally
            Running.Close(form)
        End Try
    End Sub
End Class
