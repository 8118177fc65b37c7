' Handles the colour manager panel of the main form. An eyedropper fills the red, green, blue and
' hex fields, and ten save handlers each copy the hex text into their own property field and write
' it to one column of the Properties table for the project chosen in the project combo. Each save
' reads the settings XML again to find the database file, so the settings file and the hex field
' are shared by all of them. A pick must fill the hex field before a save has a colour to store.
' After the selectors branch clears the field, a save stores an empty string. Closing the dock
' unchecks its menu item and writes a value into the settings file.
Imports ActiproSoftware.SyntaxEditor
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Management
Imports ActiproSoftware.Shared
Imports System.Data.SqlServerCe
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.CodeDom.Compiler
Imports System.Data.SqlClient

Partial Public Class frm_main
    Inherits Office2007Form

    ''' <summary>
    ''' Runs when the colour dock closes. Unchecking the menu item keeps it in step with the dock,
    ''' and the settings file is then loaded, changed in memory and written back whole.
    ''' </summary>
    Private Sub OnColorDockClosing(ByVal sender As Object, ByVal e As EventArgs)
        mnuWindow_colormanager.Checked = False

        Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
        ' Only direct children of the root with the dock's name are matched. Indexing with (0)
        ' needs at least one such element.
        Dim xmlstyles = From xmltitles In xmlfile.Elements(StringLookup.ln(-1050529369))
        ' Replaces the matched element's child content with the text "default". When nothing
        ' matches, this call fails before Save runs, so the file on disk is left as it was.
        xmlstyles(0).SetValue("default")
        xmlfile.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' The tab strip's caption picks one of two paths, compared lower-cased so "Selectors" and
    ''' "SELECTORS" both match. On the selectors tab the four colour fields are emptied and a
    ''' message box is shown. On any other tab the eyedropper's current colour is copied into the
    ''' fields, exactly as PickColorToFields does.
    ''' </summary>
    Private Sub ClearOrPickColor(ByVal sender As Object, ByVal e As Color)
        If TabStrip.Text.ToLower = "selectors" Then
            txt_red.Text = ""
            txt_green.Text = ""
            txt_blue.Text = ""
            txt_hex.Text = ""
            ' The box is modal, so the handler waits here until the user dismisses it.
            MessageBoxEx.Show("пробую", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Works on the shared color_pick control through a local reference. Setting its
            ' BackColor to the selected colour turns the control into a swatch of the pick.
            Dim var_eyedropper As Colors.EyeDropper = color_pick
            var_eyedropper.BackColor = var_eyedropper.SelectedColor
            ' Each channel is a byte, so the fields receive decimal text from 0 to 255 through
            ' implicit conversion, and parsing that text back below gives the same numbers.
            txt_red.Text = var_eyedropper.SelectedColor.R
            txt_green.Text = var_eyedropper.SelectedColor.G
            txt_blue.Text = var_eyedropper.SelectedColor.B
            Dim red As Integer = Integer.Parse(txt_red.Text)
            Dim green As Integer = Integer.Parse(txt_green.Text)
            Dim blue As Integer = Integer.Parse(txt_blue.Text)
            ' Each channel becomes upper-case hex padded to two digits. Example: R=255, G=8, B=0
            ' gives "FF", "8" padded to "08" and "0" padded to "00", so the field reads "#FF0800".
            ' Channels never exceed 255, so no part is longer than two digits.
            Dim strresult As String = String.Format("#{0}{1}{2}",
                        red.ToString("X").PadLeft(2, "0"c),
                        green.ToString("X").PadLeft(2, "0"c),
                        blue.ToString("X").PadLeft(2, "0"c))
            txt_hex.Text = strresult
            ' This clears only the local reference. color_pick and its selected colour are unchanged.
            var_eyedropper = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the non-selectors branch of ClearOrPickColor, minus the tab check. It
    ''' overwrites the red, green, blue and hex fields with the eyedropper's colour whichever tab is
    ''' showing.
    ''' </summary>
    Private Sub PickColorToFields(ByVal sender As Object, ByVal e As Color)
        Dim var_eyedropper As Colors.EyeDropper = color_pick
        var_eyedropper.BackColor = var_eyedropper.SelectedColor
        txt_red.Text = var_eyedropper.SelectedColor.R
        txt_green.Text = var_eyedropper.SelectedColor.G
        txt_blue.Text = var_eyedropper.SelectedColor.B
        ' The hex string is built from the parsed field text rather than straight from
        ' SelectedColor. Both give the same values because the fields were set just above.
        Dim red As Integer = Integer.Parse(txt_red.Text)
        Dim green As Integer = Integer.Parse(txt_green.Text)
        Dim blue As Integer = Integer.Parse(txt_blue.Text)
        Dim strresult As String = String.Format("#{0}{1}{2}",
                    red.ToString("X").PadLeft(2, "0"c),
                    green.ToString("X").PadLeft(2, "0"c),
                    blue.ToString("X").PadLeft(2, "0"c))
        txt_hex.Text = strresult
        var_eyedropper = Nothing
    End Sub

    ''' <summary>
    ''' Copies the hex field into the highlight background field, then stores it for the current
    ''' project. With no project chosen the field still changes, but nothing reaches the database.
    ''' The colour and project name go in as parameters rather than being pasted into the SQL text.
    ''' </summary>
    Private Sub SaveAppColor1(ByVal sender As Object, ByVal e As EventArgs)
        txt_highlightbackgroundproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            ' The database path is the first child node of the first "database" element anywhere in the
            ' settings file. The file is reloaded on every save, so a changed path is picked up
            ' without a restart. This lookup runs before the Try, so its exceptions are not shown
            ' by the message box below.
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            ' Changes every row whose compound equals the project name. If no row matches, zero
            ' rows change and no error is raised, so the colour stays only in the text field.
            Dim request As String = "Update Properties SET highlightbackground = @value WHERE compound = @compound"
            ' Any failure while opening the connection or running the command is shown with
            ' Err.Number and the message, and then the connection is closed. Nothing is rethrown,
            ' so the event returns normally either way.
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_highlightbackgroundproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SaveAppColor1, writing the highlightproperty column.
    ''' </summary>
    Private Sub SaveAppColor2(ByVal sender As Object, ByVal e As EventArgs)
        ' If the selectors branch of ClearOrPickColor has emptied txt_hex, an empty string is
        ' copied here and then written to the column.
        txt_highlightproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET highlightproperty = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_highlightproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the hex value to the selection column through txt_selectedproperty. The early return,
    ''' update and error handling match SaveAppColor1.
    ''' </summary>
    Private Sub SaveAppColor3(ByVal sender As Object, ByVal e As EventArgs)
        txt_selectedproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            ' The settings file is reloaded and the database path read again on each click, so
            ' every save opens its own connection to whatever file the settings currently name.
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET selection = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_selectedproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the selectionbackground column through
    ''' txt_selectedbackgroundproperty, following the flow of SaveAppColor1.
    ''' </summary>
    Private Sub SaveAppColor4(ByVal sender As Object, ByVal e As EventArgs)
        txt_selectedbackgroundproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            ' The column name is fixed in the SQL text while the colour and project go in as
            ' parameters, since SQL parameters can stand only for values, not for column names.
            Dim request As String = "Update Properties SET selectionbackground = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_selectedbackgroundproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the inactiveselection column through txt_inactiveselectedproperty.
    ''' The text field is updated even when no project is chosen.
    ''' </summary>
    Private Sub SaveAppColor5(ByVal sender As Object, ByVal e As EventArgs)
        txt_inactiveselectedproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET inactiveselection = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_inactiveselectedproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the inactiveselectionbackground column through
    ''' txt_inactiveselectedbackgroundproperty, following the flow of SaveAppColor1.
    ''' </summary>
    Private Sub SaveAppColor6(ByVal sender As Object, ByVal e As EventArgs)
        txt_inactiveselectedbackgroundproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET inactiveselectionbackground = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_inactiveselectedbackgroundproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the disabledtext column through txt_disabledtextproperty. The update
    ''' touches only rows for the project named in the combo.
    ''' </summary>
    Private Sub SaveAppColor7(ByVal sender As Object, ByVal e As EventArgs)
        txt_disabledtextproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET disabledtext = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_disabledtextproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the disabledtextbackground column through
    ''' txt_disabledtextbackgroundproperty, following the flow of SaveAppColor1.
    ''' </summary>
    Private Sub SaveAppColor8(ByVal sender As Object, ByVal e As EventArgs)
        txt_disabledtextbackgroundproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET disabledtextbackground = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_disabledtextbackgroundproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the caret column through txt_caretproperty. Like the other saves, it
    ''' writes whatever text the hex field holds, including an empty string.
    ''' </summary>
    Private Sub SaveAppColor9(ByVal sender As Object, ByVal e As EventArgs)
        txt_caretproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET caret = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_caretproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the hex value in the tenthproperty column through txt_tenthproperty, following the
    ''' flow of SaveAppColor1.
    ''' </summary>
    Private Sub SaveAppColor10(ByVal sender As Object, ByVal e As EventArgs)
        txt_tenthproperty.Text = txt_hex.Text
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET tenthproperty = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                command.Parameters.AddWithValue("@value", txt_tenthproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Undoes SaveAppColor1. It empties the highlight background field and then writes that empty
    ''' string, not NULL, to the highlightbackground column for the current project. With no project
    ''' chosen, only the field is cleared.
    ''' </summary>
    Private Sub ClearAppColor1(ByVal sender As Object, ByVal e As EventArgs)
        txt_highlightbackgroundproperty.Text = ""
        If project_cbo_projects.Text = String.Empty Then
            Return
        Else
            Dim xmlfile As XElement = XElement.Load(_settingsFilePath)
            Dim path As New SqlCeConnection("Data Source=" & xmlfile.Descendants("database").Nodes(0).ToString())
            Dim request As String = "Update Properties SET highlightbackground = @value WHERE compound = @compound"
            Try
                path.Open()
                Dim command As New SqlCeCommand(request, path)
                ' The value comes from the field cleared at the top of this handler, so the stored
                ' value is always an empty string, whatever txt_hex holds.
                command.Parameters.AddWithValue("@value", txt_highlightbackgroundproperty.Text)
                command.Parameters.AddWithValue("@compound", project_cbo_projects.Text)
                command.ExecuteNonQuery()
                path.Close()
            Catch ex As Exception
                MessageBoxEx.Show(Err.Number & " - " & ex.Message.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                path.Close()
            End Try
        End If
    End Sub

End Class
