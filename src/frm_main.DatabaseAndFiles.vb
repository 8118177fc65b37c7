' Wires the main form to its settings file, its SQL Server Compact database and its encrypted
' files. load_projects reads the database path from the settings file and binds the projects table
' to the project combo box. set_database_path lets the user pick a database file, writes its full
' path back to the settings file, then reloads projects and snippets and re-enables some file
' buttons. SaveEncrypted and LoadDecrypted form a pair that must share EncryptionKey, EncryptionIv
' and UTF-16 encoding. Other helpers disable toolbar items, count running processes and print the
' editors of the selected tab.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.SqlServerCe
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Variables"

#End Region

#Region "Disabled Items"

    ''' <summary>
    ''' Puts the UI into its no-project state. set_database_path re-enables only btn_file_save,
    ''' btn_update_file and btn_download_file, so the rest stay off until other code turns them on.
    ''' </summary>
    Public Sub disable_items()
        ThirdButton.Enabled = False
        btn_snippet_open.Enabled = False
        btn_snippet_save.Enabled = False
        btn_snippet_check_errors.Enabled = False
        GetHistoryButton.Enabled = False
        TwentySixthButton.Enabled = False
        EighteenthButton.Enabled = False
        btn_snippet_save_as_html.Enabled = False
        TwentiethButton.Enabled = False
        SeventeenthButton.Enabled = False
        TwentyFirstButton.Enabled = False
        TwentySecondButton.Enabled = False
        TwentyThirdButton.Enabled = False
        GetTabButton.Enabled = False
        TwentyFourthButton.Enabled = False
        GetHelpButton.Enabled = False
        TwentySeventhButton.Enabled = False
        GetExitButton.Enabled = False
        GetBookmarkButton.Enabled = False
        GetSettingsButton.Enabled = False
        btn_project_close.Enabled = False
        btn_snippet_undo.Enabled = False
        ' Unchecked before it is disabled, so mobile simulation is not left on while the user
        ' cannot switch it off.
        btn_snippet_enable_mobile_simulation.Checked = False
        btn_snippet_enable_mobile_simulation.Enabled = False
        btn_update_file.Enabled = False
        btn_download_file.Enabled = False
        btn_file_save.Enabled = False
        btn_strings_analyzer.Enabled = False
        btn_upload_file.Enabled = False
        btn_new_table.Enabled = False
        btn_table_designer.Enabled = False
        btn_file_properties.Enabled = False
        btn_code_snippets.Enabled = False
        btn_finder.Enabled = False
        btn_find_files.Enabled = False
        btn_compresser_extracter.Enabled = False
        btn_preferences.Enabled = False
        btn_snippet_tools.Enabled = False
        btn_codeview_properties.Enabled = False
        btn_create_compressed_file.Enabled = False
        btn_create_self_extracting_compressed_file.Enabled = False
        btn_ssh_manager.Enabled = False
        btn_snippet_encode_html_chars.Enabled = False
        btn_incremental_search_files_list.Enabled = False
        btn_snippet_find_multiple_files.Enabled = False
        btn_file_rename.Enabled = False
        btn_file_delete.Enabled = False
    End Sub

#End Region

#Region "Load Projects"

    ''' <summary>
    ''' The connection string is the text of the first child node of the first "database" element
    ''' anywhere in the settings file. A missing or unreadable settings file is not caught here and
    ''' reaches the caller.
    ''' </summary>
    Public Sub load_projects()
        Dim configfile As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection("Data Source=" & configfile.Descendants("database").Nodes()(0).ToString)
        Try
            Dim adpt As SqlCeDataAdapter
            Dim sql As SqlCeCommand
            Dim ds As DataSet
            sql = New SqlCeCommand("SELECT * FROM projects_list", conn)
            adpt = New SqlCeDataAdapter(sql)
            ds = New DataSet
            Try
                conn.Open()
                adpt.Fill(ds, "projects_list")

                ' Binding the whole table lets the combo box show the "project" column while each
                ' item keeps its full row.
                With project_cbo_projects
                    .DataSource = ds.Tables("projects_list")
                    .DisplayMember = "project"
                End With
            Catch e As Exception
                MessageBoxEx.Show(Err.Number & ": " & Err.Description & " .", application_name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                conn.Close()
            End Try
            conn.Close()
            ' Clearing the text leaves the combo box with no project shown after binding.
            project_cbo_projects.Text = String.Empty
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & ": " & ex.Message.ToString, application_name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try

    End Sub

#End Region

#Region "Getting Processes Count"

    ''' <summary>
    ''' GetUpperBound(0) + 1 equals the number of matches: three processes give an upper bound of 2
    ''' and a result of 3, and no matches give -1 and therefore 0. Any exception also yields 0.
    ''' </summary>
    Public Function ProcessesRunning(ByVal ProcessName As String) As Integer
        Try
            Return Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1
        Catch
            Return 0
        End Try
    End Function

#End Region

#Region "Set Database Path"

    Public Sub set_database_path()
        With open_file_dialog

            .Title = "Please specify the database"
            .FileName = "database.sdf"
            .Filter = "Microsoft SQL Server Compact database (*.sdf)|*.sdf"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\WebstractExplorer\"
            If .ShowDialog() = DialogResult.OK Then
                Dim config As XElement = XElement.Load(_settingsFilePath)
                ' Only "database" elements directly under the root are matched, unlike
                ' load_projects, which searches all descendants. If none exists, database(0)
                ' throws.
                Dim database As IEnumerable(Of XElement) = From path In config.Elements("database")
                ' The path is made absolute (spelled as on disk: file names here are case-sensitive)
                ' before it is stored. load_projects reads it back from the settings file on the next line.
                database(0).SetValue(Path.GetFullPath(.FileName.ToString))
                config.Save(_settingsFilePath)
                ' Must follow config.Save, since load_projects reads the path back from the saved
                ' file rather than from memory.
                load_projects()
                load_snippets()
                btn_file_save.Enabled = True
                btn_update_file.Enabled = True
                btn_download_file.Enabled = True
                MessageBoxEx.Show("The database is configured successfully", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End With
    End Sub

#End Region

#Region "Encrypt And Decrypt"

    ''' <summary>
    ''' FileMode.Create replaces any existing file, so a failed write can leave a truncated file.
    ''' </summary>
    Private Sub SaveEncrypted(ByVal strdata As String, ByVal strfilename As String)
        Dim objFilestream As New FileStream(strfilename, FileMode.Create)
        Try
            Dim objCryptostream As New CryptoStream(objFilestream, New RijndaelManaged().CreateEncryptor(EncryptionKey, EncryptionIv), CryptoStreamMode.Write)
            Dim objStreamwriter As New StreamWriter(objCryptostream, System.Text.Encoding.Unicode)
            objStreamwriter.Write(strdata)
            objStreamwriter.Flush()
            ' Closing the writer also closes the crypto stream, which writes the final padded
            ' block. Without this the file would hold incomplete ciphertext.
            objStreamwriter.Close()
            objCryptostream.Close()
        Finally
            ' The file is released even when writing fails.
            objFilestream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reverses SaveEncrypted and must use the same key, IV and Unicode encoding to recover the
    ''' text. FileMode.Open throws if the file does not exist.
    ''' </summary>
    Private Function LoadDecrypted(ByVal strfilename As String) As String
        Dim objFilestream As New FileStream(strfilename, FileMode.Open)
        Try
            Dim objCryptostream As New CryptoStream(objFilestream, New RijndaelManaged().CreateDecryptor(EncryptionKey, EncryptionIv), CryptoStreamMode.Read)
            Dim objStreamreader As New StreamReader(objCryptostream, System.Text.Encoding.Unicode)
            Dim outputstring As String = objStreamreader.ReadToEnd()
            objStreamreader.Close()
            objCryptostream.Close()
            Return outputstring
        Finally
            ' The file is released even when a damaged file cannot be decrypted.
            objFilestream.Close()
        End Try
    End Function

#End Region

#Region "Print Files"

    ''' <summary>
    ''' Its parameters match an event handler's. Each editor inside the selected tab's attached
    ''' control gets its print document passed to the print form, which is then shown.
    ''' </summary>
    Private Sub PrintAllSyntaxEditors(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each syntax_editor As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
            ' My.Forms returns the default frm_print instance, so every editor in the loop reuses
            ' the same form. Clearing new_form only drops the local reference.
            Dim new_form As frm_print = My.Forms.frm_print
            new_form.print_file(syntax_editor.PrintSettings.PrintDocument)
            new_form.Show()
            new_form = Nothing
        Next

    End Sub

#End Region

End Class
