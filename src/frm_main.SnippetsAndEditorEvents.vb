' Event handlers for the main form cover two areas: a snippet panel backed by a SQL Server Compact
' database, and the SyntaxEditor controls shown in the tabs. Each database handler reloads the XML
' settings file at _settingsFilePath and builds its connection string from it. It then runs a
' query built from selected text and sends the rows to the tree, to txtTable or to the active
' editor. The editor handlers loop over the controls of TabStrip.SelectedTab to refresh status bar
' labels and to insert fixed text for Ctrl+Alt key combinations. All three queries share the
' _dataReader field.
Imports DevComponents.DotNetBar
Imports ActiproSoftware.SyntaxEditor
Imports System.Data.SqlServerCe

Partial Public Class frm_main
    Inherits Office2007Form



    ''' <summary>
    ''' Unchecks the menu item so it matches the closed panel. It then writes a new value into the
    ''' first element of that name directly under the settings root and saves the file, so the panel
    ''' state persists.
    ''' </summary>
    Private Sub OnSnippetsDockClosing(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.BarClosingEventArgs)
        mnuWindow_snippitmanager.Checked = False
        Dim xdoc As XElement = XElement.Load(_settingsFilePath)
        Dim mainNav = From tabs As XElement In xdoc.Elements(StringLookup.ln(-1050529398)) Select tabs

        mainNav(0).SetValue(StringLookup.ln(-1050527102))
        xdoc.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' The body is empty, so attaching this handler to an event makes that event do nothing.
    ''' </summary>
    Private Sub NoOpHandler(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the tree first so that repeated calls replace the nodes rather than append to them.
    ''' Each row then adds one node from its first column, which must be a string.
    ''' </summary>
    Private Sub LoadTreeNodes(ByVal sender As Object, ByVal e As EventArgs)
        tvSelectTable.Nodes.Clear()
        Dim source As String = _settingsFilePath

        Dim xx As XElement = XElement.Load(source)
        ' The connection string is a fixed prefix followed by the first child node of the first
        ' matching settings element; for a text node, ToString gives its text.
        Dim xconnection As SqlCeConnection = New SqlCeConnection(StringLookup.ln(-1050529161) + xx.Descendants(StringLookup.ln(-1050491157)).Nodes(0).ToString())
        Try
            xconnection.Open()
            ' Doubling single quotes keeps the combo text inside the SQL literal, so O'Brien is
            ' sent as O''Brien.
            Dim xcommand As SqlCeCommand = New SqlCeCommand(StringLookup.ln(-1050521121) + cmb_type.Text.Replace("'", "''") + StringLookup.ln(-1050528857), xconnection)
            ' Assigning the shared field replaces any reader left there by one of the other query
            ' handlers.
            _dataReader = xcommand.ExecuteReader()
            While _dataReader.Read()
                Me.tvSelectTable.Nodes.Add(_dataReader.GetString(0).ToString())
            End While
            ' The connection is closed on success and again in the catch, before the error
            ' message, so a failed query does not leave it open.
            xconnection.Close()
        Catch ex As Exception
            xconnection.Close()
            MessageBoxEx.Show(ex.Message.ToString(), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the clicked node's name and shows two columns of the result, joined by a separator,
    ''' in txtTable; with several rows, the last row wins.
    ''' </summary>
    Private Sub ShowNodeDetails(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
        tvSelectedTable.Text = String.Empty
        Dim source As String = _settingsFilePath

        Dim xx As XElement = XElement.Load(source)
        Dim xconnection As SqlCeConnection = New SqlCeConnection(StringLookup.ln(-1050529161) + xx.Descendants(StringLookup.ln(-1050491157)).Nodes(0).ToString())
        Try
            xconnection.Open()
            Dim xcommand As SqlCeCommand = New SqlCeCommand(StringLookup.ln(-1050521212) + e.Node.Text.Replace("'", "''") + StringLookup.ln(-1050528857), xconnection)
            _dataReader = xcommand.ExecuteReader()
            While _dataReader.Read()
                txtTable.Text = _dataReader(StringLookup.ln(-1050521255)).ToString() + StringLookup.ln(-1050531396) + _dataReader(StringLookup.ln(-1050521298)).ToString()
            End While
            xconnection.Close()
        Catch ex As Exception
            xconnection.Close()
            MessageBoxEx.Show(ex.Message.ToString(), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The check for zero tabs runs before any file or database access, because the insert needs a
    ''' selected tab.
    ''' </summary>
    Private Sub InsertNodeIntoEditor(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
        If TabStrip.Tabs.Count = 0 Then
            MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim source As String = _settingsFilePath

        Dim xx As XElement = XElement.Load(source)
        Dim xconnection As SqlCeConnection = New SqlCeConnection(StringLookup.ln(-1050529161) + xx.Descendants(StringLookup.ln(-1050491157)).Nodes(0).ToString())
        Try
            xconnection.Open()
            Dim xcommand As SqlCeCommand = New SqlCeCommand(StringLookup.ln(-1050521282) + e.Node.Text.Replace("'", "''") + StringLookup.ln(-1050528857), xconnection)
            _dataReader = xcommand.ExecuteReader()
            While _dataReader.Read()
                ' Every control in the tab's attached panel must be a SyntaxEditor, or the For
                ' Each conversion throws; inside this Try that error ends up in the message box.
                For Each tn As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls

                    ' Setting SelectedText replaces the current selection, or inserts at the caret
                    ' when nothing is selected. Focus then returns to the editor.
                    tn.SelectedView.SelectedText = _dataReader(StringLookup.ln(-1050521298)).ToString()
                    tn.Focus()
                Next
            End While
            xconnection.Close()
        Catch ex As Exception
            xconnection.Close()
            MessageBoxEx.Show(ex.Message.ToString(), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the caret's displayed line and character, the line count and the document length into
    ''' the status bar.
    ''' </summary>
    Sub xSynGotFocus(sender As Object, e As EventArgs)
        For Each tn As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
            Dim mdl = tn
            sbar_lbl_editor_line.Text = StringLookup.ln(-1050519833) & mdl.Caret.DisplayDocumentPosition.Line & StringLookup.ln(-1050519824) & mdl.Caret.DisplayDocumentPosition.Character

            sbar_lbl_char_lines_count.Text = StringLookup.ln(-1050519859) + mdl.Document.Lines.Count.ToString() + StringLookup.ln(-1050519841) + mdl.Document.Length.ToString()

        Next
    End Sub

    Sub xSynSelectionChange(sender As Object, e As EventArgs)

        ' With no tabs there is no SelectedTab to read, so the handler returns early.
        If TabStrip.Tabs.Count = 0 Then

            Exit Sub
        End If
        For Each tn As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
            ' Besides refreshing the caret and size labels, this turns on line modification
            ' marking and enables the save item and GetStopButton. It also shows the selection
            ' length.
            tn.Document.LineModificationMarkingEnabled = True
            mnuFile_save.Enabled = True
            GetStopButton.Enabled = True

            sbar_lbl_editor_line.Text = StringLookup.ln(-1050519833) & tn.Caret.DisplayDocumentPosition.Line & StringLookup.ln(-1050519824) & tn.Caret.DisplayDocumentPosition.Character
            sbar_lbl_char_lines_count.Text = StringLookup.ln(-1050519859) + tn.Document.Lines.Count.ToString() + StringLookup.ln(-1050519841) + tn.Document.Length.ToString
            sbar_lbl_sel.Text = StringLookup.ln(-1050519889) + tn.SelectedView.Selection.Length.ToString()
        Next

    End Sub
    Sub xSynKeyTyping(sender As Object, e As KeyTypingEventArgs)
        For Each tn As SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
            Dim mdl = tn
            ' Only exact Ctrl+Alt combinations match: Ctrl+Alt+A gives KeyData = Alt Or Control Or
            ' A, which selects the first case. Any other key, or an extra Shift, falls through and
            ' inserts nothing.
            Select Case e.KeyData
                Case (Keys.Alt Or (Keys.Control Or Keys.A))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519877)
                Case (Keys.Alt Or (Keys.Control Or Keys.Q))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519881)
                Case (Keys.Alt Or (Keys.Control Or Keys.B))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519936)
                Case (Keys.Alt Or (Keys.Control Or Keys.C))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519907)
                Case (Keys.Alt Or (Keys.Control Or Keys.D5))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519954)
                Case (Keys.Alt Or (Keys.Control Or Keys.Space))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519941)
                Case (Keys.Alt Or (Keys.Control Or Keys.P))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519948)
                Case (Keys.Alt Or (Keys.Control Or Keys.OemPeriod))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519994)
                Case (Keys.Alt Or (Keys.Control Or Keys.Oemcomma))
                    mdl.SelectedView.SelectedText = StringLookup.ln(-1050519971)
            End Select


        Next
    End Sub
    ''' <summary>
    ''' Runs after a key was typed in an editor: the save item follows the document's modified state,
    ''' and the status bar shows the caret position and the document size.
    ''' </summary>
    Sub xSynKeyTyped(sender As Object, e As KeyTypedEventArgs)
        ' Reads the editor that raised the event instead of the selected tab, so sender must be a
        ' SyntaxEditor.
        Dim tn As SyntaxEditor = CType(sender, SyntaxEditor)
        ' Save stays disabled while the document is not marked Modified.
        mnuFile_save.Enabled = tn.Document.Modified
        sbar_lbl_editor_line.Text = StringLookup.ln(-1050519833) & tn.Caret.DisplayDocumentPosition.Line & StringLookup.ln(-1050519824) & tn.Caret.DisplayDocumentPosition.Character
        sbar_lbl_char_lines_count.Text = StringLookup.ln(-1050519859) + tn.Document.Lines.Count.ToString() + StringLookup.ln(-1050519841) + tn.Document.Length.ToString()
    End Sub
End Class
