' Handlers on the main form for nine text fields, each paired with a colour preview box. Each
' ClearAppColor handler first overwrites its field with a fixed looked-up string. If a project is
' chosen in project_cbo_projects, it then reads a connection-string value from the XML settings
' file at _settingsFilePath, opens a SQL Server Compact connection and runs one non-query command.
' That command is built from a field-specific prefix, the field text and the project name. Each
' PreviewAppColor handler parses its field's text into a colour with ColorTranslator.FromHtml and
' paints its box, falling back to a fixed colour on parse errors. The handlers share only the
' form's controls and the settings path, and the settings file is reread on every call.
Imports DevComponents.DotNetBar
Imports System.Data.SqlServerCe
Imports System.Security.Cryptography
Imports System.Management
Imports DevComponents.AdvTree
Imports System.Xml.Linq
Imports Microsoft.Win32

Partial Public Class frm_main
    Inherits Office2007Form


    ''' <summary>
    ''' Saves css_padding_left_text for the file chosen in project_cbo_projects. The other eight save
    ''' handlers follow the same steps and differ only in the field and the query prefix.
    ''' </summary>
    Private Sub ClearAppColor2(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The field is overwritten before the project check, so it changes even when no project is
        ' selected and nothing is written. The value saved below is the field's text after this
        ' assignment, not what was there before the handler ran.
        css_padding_left_text.Text = StringLookup.ln(-1050479742)
        ' Empty combo text means no project is chosen. Leaving here skips loading the settings
        ' file and touching the database.
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        ' The settings file is parsed afresh on every call. A missing or malformed file throws
        ' here, before the Try, so that error does not reach the dialog below.
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        ' The connection string is a looked-up prefix plus the first child node of the first
        ' element anywhere in the settings tree with the looked-up name. ToString returns the node
        ' in XML form, so a text node gives its text with characters such as & written as &amp;.
        ' If no such element or child exists, ElementAtOrDefault gives Nothing and ToString throws
        ' outside the Try.
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' The command text is prefix, field text, a fixed middle part, project name and a fixed
        ' suffix, concatenated in that order. Both user values have each single quote doubled so
        ' they stay inside quoted SQL literals; for example, it's becomes it''s.
        Dim q As String = StringLookup.ln(-1050512847) & css_padding_left_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            ' Opening inside the Try means errors such as an unreachable database file or a bad
            ' connection string are shown in the dialog rather than propagated.
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            ' The affected-row count is discarded, so a project name that matches no row finishes
            ' without any message.
            cmd.ExecuteNonQuery()
            ' The connection is closed in both the success path and the Catch, as there is no
            ' Finally block.
            conn.Close()
        Catch ex As Exception
            ' Err.Number is the Visual Basic error number set from the caught exception. It is
            ' shown before the exception message, joined by a looked-up separator, and the dialog
            ' caption also comes from the lookup table.
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_padding_right_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor3(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in ClearAppColor2, the field is reset before the project check, so it changes even
        ' when nothing is saved.
        css_padding_right_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        ' The settings file is reread here too, so each save picks up the current connection value
        ' without restarting the form.
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Only the prefix key differs from ClearAppColor2. The middle key -1050533229 and suffix
        ' key -1050528857 are shared by all nine save handlers, so changing either changes every
        ' command.
        Dim q As String = StringLookup.ln(-1050512406) & css_padding_right_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            ' Same error report as the other save handlers, so a failure cannot be traced to this
            ' field from the dialog text alone.
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_padding_bottom_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor4(ByVal sender As Object, ByVal e As System.EventArgs)
        css_padding_bottom_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        ' The connection string comes from the same settings element as in the other handlers;
        ' nothing is cached between calls.
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Prefix key -1050512433 is the only part of this command specific to the bottom-padding
        ' field.
        Dim q As String = StringLookup.ln(-1050512433) & css_padding_bottom_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_padding_top_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor5(ByVal sender As Object, ByVal e As System.EventArgs)
        css_padding_top_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' The field text read here is the value assigned at the top of this handler.
        Dim q As String = StringLookup.ln(-1050512480) & css_padding_top_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_margin_left_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor6(ByVal sender As Object, ByVal e As System.EventArgs)
        css_margin_left_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' The project name is escaped the same way as the field text, so a project containing an
        ' apostrophe is still matched as one literal.
        Dim q As String = StringLookup.ln(-1050512507) & css_margin_left_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_margin_right_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor7(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The reset happens even when the combo is empty, matching the other save handlers.
        css_margin_right_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Only the prefix key -1050512514 distinguishes this command from its siblings.
        Dim q As String = StringLookup.ln(-1050512514) & css_margin_right_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_margin_bottom_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor8(ByVal sender As Object, ByVal e As System.EventArgs)
        css_margin_bottom_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Prefix key -1050512557 selects the bottom-margin variant of the command; the rest of the
        ' string is shared.
        Dim q As String = StringLookup.ln(-1050512557) & css_margin_bottom_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for css_margin_top_text with its own query prefix.
    ''' </summary>
    Private Sub ClearAppColor9(ByVal sender As Object, ByVal e As System.EventArgs)
        css_margin_top_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Prefix key -1050512588 selects the top-margin variant of the command.
        Dim q As String = StringLookup.ln(-1050512588) & css_margin_top_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ClearAppColor2, for True_margin_text with its own query prefix. It shares
    ''' the connection, file filter and error dialog with the other eight.
    ''' </summary>
    Private Sub ClearAppColor10(ByVal sender As Object, ByVal e As System.EventArgs)
        ' True_margin_text is reset before the project check, just as the css_ fields are in the
        ' other save handlers.
        True_margin_text.Text = StringLookup.ln(-1050479742)
        If project_cbo_projects.Text = String.Empty Then
            Exit Sub
        End If
        Dim doc As XElement = XElement.Load(_settingsFilePath)
        Dim conn As New SqlCeConnection(StringLookup.ln(-1050529161) & doc.Descendants(StringLookup.ln(-1050491157)).Nodes.ElementAtOrDefault(0).ToString)
        ' Prefix key -1050513175 is specific to this field; the middle and suffix keys match the
        ' other eight.
        Dim q As String = StringLookup.ln(-1050513175) & True_margin_text.Text.Replace("'", "''") & StringLookup.ln(-1050533229) & project_cbo_projects.Text.Replace("'", "''") & StringLookup.ln(-1050528857)
        Try
            conn.Open()
            Dim cmd As New SqlCeCommand(q, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
        Catch ex As Exception
            MessageBoxEx.Show(Err.Number & StringLookup.ln(-1050531396) & ex.Message.ToString, StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Closing in the Catch leaves the connection closed whether the open or the execute
            ' failed.
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Paints css_bgcolor_box with the colour parsed from css_bgcolor's text placed after a
    ''' looked-up prefix. The other PreviewAppColor handlers repeat these steps for their own field
    ''' and box.
    ''' </summary>
    Private Sub PreviewAppColor1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Empty text returns before parsing, so clearing the field keeps the last preview colour
        ' rather than showing the fallback.
        If css_bgcolor.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' The typed text is appended to a fixed looked-up prefix, so the field holds only the
            ' part of the colour string that follows it. Any text FromHtml rejects goes to the
            ' Catch.
            css_bgcolor_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_bgcolor.Text)
        Catch ex As Exception
            ' 5 is the number Visual Basic gives an ArgumentException, and 13 a FormatException
            ' (digits that are not hex). Only errors with those numbers get the fallback colour;
            ' any other caught error leaves the box showing its previous colour.
            If Err.Number = 5 Or Err.Number = 13 Then
                ' The fallback is parsed from a fixed looked-up string. This call is inside the
                ' Catch, so an error from it is not handled in this method.
                css_bgcolor_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_padding_left_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor2(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty padding-left field leaves css_padding_left_box at its current colour.
        If css_padding_left_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' Only the control pair differs from PreviewAppColor1. The prefix key -1050482663 and
            ' fallback key -1050513213 are shared by every preview handler, so changing either
            ' affects all the boxes.
            css_padding_left_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_padding_left_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_padding_left_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_padding_right_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor3(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_padding_right_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' The box is assigned only if parsing succeeds, so a rejected value never leaves a
            ' partial colour.
            css_padding_right_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_padding_right_text.Text)
        Catch ex As Exception
            ' Or evaluates both comparisons; either error number selects the fallback colour.
            If Err.Number = 5 Or Err.Number = 13 Then
                css_padding_right_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_padding_bottom_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor4(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_padding_bottom_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' Same parse as the other preview handlers, applied to the bottom-padding text.
            css_padding_bottom_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_padding_bottom_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_padding_bottom_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_padding_top_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor5(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_padding_top_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' A value that parses paints the box directly; no range or format check happens before
            ' FromHtml.
            css_padding_top_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_padding_top_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_padding_top_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_margin_left_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor6(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_margin_left_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' The margin-left preview uses the same prefix as the padding previews, so the field
            ' takes the same input format.
            css_margin_left_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_margin_left_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_margin_left_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_margin_right_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor7(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_margin_right_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' Parse errors here follow the same number filter as in PreviewAppColor1.
            css_margin_right_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_margin_right_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_margin_right_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_margin_bottom_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor8(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_margin_bottom_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' The bottom-margin box shows the parsed colour; on a rejected value it shows the
            ' shared fallback.
            css_margin_bottom_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_margin_bottom_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                css_margin_bottom_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PreviewAppColor1, for css_margin_top_text and its box.
    ''' </summary>
    Private Sub PreviewAppColor9(ByVal sender As Object, ByVal e As System.EventArgs)
        If css_margin_top_text.Text = String.Empty Then
            Exit Sub
        End If
        Try
            ' The top-margin preview follows the same parse-then-fallback steps as the other
            ' preview handlers.
            css_margin_top_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & css_margin_top_text.Text)
        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 13 Then
                ' This fallback uses the same key as every other preview handler, so all rejected
                ' fields show the same colour.
                css_margin_top_box.BackColor = ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
            End If
        End Try
    End Sub
End Class
