Imports System.Reflection

''' <summary>
''' Runs the program as a user does: a fresh settings file in this test's HOME, frm_main made and
''' shown (Load, then Shown with the registration check), menu items clicked, and every modal box
''' answered with the next answer a test queued (OK when none is queued).
''' </summary>
Public Module Running
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Boxes As New List(Of String)
    ''' <summary>File names a test queued: the next file dialog gets one typed in and its Open/Save pressed.</summary>
    Public ReadOnly Files As New Queue(Of String)
    ''' <summary>The documents of the print previews shown.</summary>
    Public ReadOnly Previewed As New List(Of Printing.PrintDocument)
    Private WithEvents _answerer As New Timer With {.Interval = 50}

    Public ReadOnly Property SettingsPath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Webstract", "xmlsettings.xml")
        End Get
    End Property

    ''' <summary>Starts the program with the shipped settings file and answers the boxes it shows.</summary>
    Public Function Start() As frm_main
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsPath))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xmlsettings.xml"), SettingsPath, True)
        Boxes.Clear()
        _answerer.Start()
        Dim form As New frm_main()
        form.Show()
        Pump()
        Return form
    End Function

    ''' <summary>Lets the form handle its pending messages and events.</summary>
    Public Sub Pump(Optional rounds As Integer = 20)
        For i As Integer = 1 To rounds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Clicks a menu or bar item as its Click from the screen does.</summary>
    Public Sub Click(item As DevComponents.DotNetBar.BaseItem)
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, Nothing)
        Pump()
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the screen does.</summary>
    Public Sub Raise(c As Object, name As String, e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Pump()
    End Sub

    ''' <summary>The stored value of the settings element of a hidden key.</summary>
    Public Function Setting(key As Integer) As String
        Return XElement.Load(SettingsPath).Element(StringLookup.ln(key)).Value
    End Function

    ''' <summary>File > New, then a name and an extension typed into the panel, then OK; the new editor.</summary>
    Public Function NewDocument(form As frm_main, name As String, extension As String) As ActiproSoftware.SyntaxEditor.SyntaxEditor
        Click(form.mnuFile_new)
        form.project_txt_file_name.Text = name
        form.project_cbo_file_extension.Text = extension
        form.project_btn_file_ok.PerformClick()
        Pump()
        If form.document_tab.SelectedTab Is Nothing Then Return Nothing
        Return CType(form.document_tab.SelectedTab.AttachedControl.Controls(0), ActiproSoftware.SyntaxEditor.SyntaxEditor)
    End Function

    ''' <summary>Closes the program's windows after a test.</summary>
    Public Sub Close(form As frm_main)
        Answers.Clear()
        Answers.Enqueue(DialogResult.Yes)
        form.Dispose()
        For Each other As Form In Application.OpenForms.Cast(Of Form).ToList()
            other.Dispose()
        Next
        Pump()
    End Sub

    Private Sub AnswerModalBox(sender As Object, e As EventArgs) Handles _answerer.Tick
        ' One box a tick, the newest: only the box on top can be answered, as on the screen.
        Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
        If box Is Nothing Then Return
        Boxes.Add(String.Join(" | ", box.Controls.OfType(Of Label).Select(Function(l) l.Text).Prepend(box.Text)))
        If TypeOf box Is PrintPreviewDialog Then Previewed.Add(CType(box, PrintPreviewDialog).Document)
        Dim name = box.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If Files.Count > 0 AndAlso name IsNot Nothing AndAlso TypeOf box.AcceptButton Is Button Then
            name.Text = Files.Dequeue()
            CType(box.AcceptButton, Button).PerformClick()
            Return
        End If
        box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
    End Sub
End Module
