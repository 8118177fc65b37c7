' Lets the user preview color codes on a swatch panel and insert them into the active code editor,
' and writes a value to the settings file when the references dock closes. Each InsertAppColor
' handler reads one text box, puts a looked-up prefix in front of its text, and writes the result
' into every editor on the selected tab. PreviewAppColor10 and InsertAppColor10 share textBox22,
' so the swatch on panel15 shows the same code that gets inserted. color_lbl_labels_white and the
' preview's error path use the same looked-up string, so a reset swatch matches the panels reset
' there.
Imports Colors.Net

Partial Public Class frm_main
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Repaints panel15 from textBox22 each time it runs. The insert handlers add the same prefix,
    ''' so the user types only the code itself in both cases.
    ''' </summary>
    Private Sub PreviewAppColor10(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty box leaves the swatch as it is rather than trying to parse the prefix on its
        ' own.
        If textBox22.Text = String.Empty Then

        Else
            Try
                ' FromHtml parses the prefix and the typed text as one string, so typing FF0000
                ' previews the color for the prefix followed by FF0000.
                panel15.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050482663) & textBox22.Text)

            Catch ex As Exception

                ' A code that does not parse (Err.Number 5, or 13 for digits that are not hex)
                ' resets the swatch to the default color. Any other exception is caught and
                ' ignored, and the swatch keeps its previous color.
                If Err.Number = 5 Or Err.Number = 13 Then

                    panel15.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Inserts the prefix plus the code from textBox28 into the open editor tab. The handlers
    ''' through InsertAppColor10 differ only in which text box they read.
    ''' </summary>
    Private Sub InsertAppColor1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The text-box check runs before the tab check. With an empty box and no open tabs, the
        ' user sees only the warning at the end of the method, not the no-tab message.
        If textBox28.Text <> String.Empty Then
            ' With no tabs open there is no SelectedTab to read, so the method stops at an error
            ' box instead of reaching the loop.
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                ' Walks the controls attached to the selected tab and treats each one as a
                ' SyntaxEditor. Every editor found there receives the same text.
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox28.Text
                    ' Assigning SelectedText replaces the current selection in the editor's active
                    ' view. For example, with textBox28 holding 3A7F, the editor receives the
                    ' prefix followed by 3A7F.
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            ' Reached only when the box is empty. Every insert handler uses the same lookup
            ' entries for this message and its caption.
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as InsertAppColor1, reading textBox29.
    ''' </summary>
    Private Sub InsertAppColor2(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox29.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox29.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor3(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox31.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox31.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor4(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox36.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox36.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor5(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox37.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox37.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor6(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox41.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox41.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor7(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox45.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox45.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor8(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox48.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox48.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub InsertAppColor9(ByVal sender As Object, ByVal e As System.EventArgs)
        If textBox52.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    Dim mytext = StringLookup.ln(-1050482663) & textBox52.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Reads textBox22, the box previewed by PreviewAppColor10, so the inserted code is
    ''' the one shown on panel15.
    ''' </summary>
    Private Sub InsertAppColor10(ByVal sender As Object, ByVal e As System.EventArgs)

        If textBox22.Text <> String.Empty Then
            If TabStrip.Tabs.Count = 0 Then
                DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050527107), StringLookup.ln(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                For Each i As ActiproSoftware.SyntaxEditor.SyntaxEditor In TabStrip.SelectedTab.AttachedControl.Controls
                    ' Built from the same prefix lookup that PreviewAppColor10 uses, so the
                    ' inserted text matches what the swatch showed when the preview parsed
                    ' successfully.
                    Dim mytext = StringLookup.ln(-1050482663) & textBox22.Text
                    i.SelectedView.SelectedText = mytext
                Next
            End If
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show(StringLookup.ln(-1050513187), StringLookup.ln(-1050513224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Paints ten panels with the color from one lookup entry. That entry is also the color the
    ''' preview falls back to on a parse error, so every swatch returns to one shared default.
    ''' </summary>
    Sub color_lbl_labels_white()
        panel19.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel4.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel28.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel32.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel35.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel37.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel39.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel41.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        panel43.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
        ' panel15 is also the preview swatch for textBox22, so calling this clears any previewed
        ' color there.
        panel15.BackColor = System.Drawing.ColorTranslator.FromHtml(StringLookup.ln(-1050513213))
    End Sub

    ''' <summary>
    ''' Runs as the references dock closes. It unchecks the matching Window menu item, then writes a
    ''' fixed looked-up value into the settings file.
    ''' </summary>
    Private Sub OnReferencesDockClosing(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.BarClosingEventArgs)
        mnuWindow_referencelist.Checked = False
        ' The whole settings file at _settingsFilePath is loaded and rewritten on each close.
        ' Elements other than the one changed below are written back as loaded.
        Dim xmlDoc As XElement = XElement.Load(_settingsFilePath)
        ' Matches only direct children of the root that have the looked-up name. Deeper elements
        ' with that name are not found.
        Dim nodeToReplace = From node In xmlDoc.Elements(StringLookup.ln(-1050529377))
                            Select node
        ' Only the first match is changed, and its content is replaced by the looked-up text. The
        ' element must already exist for this index to return a node.
        nodeToReplace(0).SetValue(StringLookup.ln(-1050527102))
        ' Saving to the same path overwrites the file that was loaded at the start of the method.
        xmlDoc.Save(_settingsFilePath)
    End Sub
End Class
