''' <summary>
''' The options dialog: the print options that frm_main's print commands read from the settings
''' file (title, line numbers, page count) and the code-completion options of the HTML language.
''' </summary>
Public Class frm_options
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents txt_print_title As New TextBox With {.Location = New Point(110, 12), .Width = 200}
    Friend WithEvents chk_print_linenumbers As New CheckBox With {.Location = New Point(12, 40), .Width = 300, .Text = "Print line numbers"}
    Friend WithEvents chk_print_pagecount As New CheckBox With {.Location = New Point(12, 64), .Width = 300, .Text = "Count the pages before printing"}
    Friend WithEvents chk_codecompletion As New CheckBox With {.Location = New Point(12, 100), .Width = 300, .Text = "Code completion in HTML documents"}
    Friend WithEvents cbo_codecompletion_topic As New ComboBox With {.Location = New Point(110, 126), .Width = 200, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btn_ok As New Button With {.Location = New Point(154, 164), .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btn_cancel As New Button With {.Location = New Point(236, 164), .Text = "Cancel", .DialogResult = DialogResult.Cancel}
    Private ReadOnly _iconImageList As New ImageList
    Private _codeCompletionOnLoad As Boolean
    Private _topicOnLoad As Integer

    Public Sub New()
        Text = "Options"
        ClientSize = New Size(324, 200)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {New Label With {.Location = New Point(12, 15), .Width = 96, .Text = "Print title"}, txt_print_title,
                                         chk_print_linenumbers, chk_print_pagecount, chk_codecompletion,
                                         New Label With {.Location = New Point(12, 129), .Width = 96, .Text = "Topic"}, cbo_codecompletion_topic, btn_ok, btn_cancel})
        cbo_codecompletion_topic.Items.AddRange(New Object() {"What is HTML?", "Common Elements"})
        cbo_codecompletion_topic.SelectedIndex = 0
        _iconImageList.Images.Add("Html", New Bitmap(16, 16))
        _iconImageList.Images.Add("KeyItem", New Bitmap(16, 16))
        AcceptButton = btn_ok
        CancelButton = btn_cancel
    End Sub

    Public Function getCodecompletion() As frm_options
        Return Me
    End Function

    Public Function getEnabledCheckBox() As CheckBox
        Return chk_codecompletion
    End Function

    Public Function getIconImageList() As ImageList
        Return _iconImageList
    End Function

    Public Function getTopicComboBox() As ComboBox
        Return cbo_codecompletion_topic
    End Function

    Private ReadOnly settingsFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Webstract\xmlsettings.xml"

    ''' <summary>Shows the stored print options.</summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Dim settings As XElement = XElement.Load(settingsFilePath)
        Dim title As String = settings.Element(StringLookup.ln(-1050527044)).Value
        txt_print_title.Text = If(title = StringLookup.ln(-1050527102), "", title)
        chk_print_linenumbers.Checked = settings.Element(StringLookup.ln(-1050527077)).Value = StringLookup.ln(-1050492643)
        chk_print_pagecount.Checked = settings.Element(StringLookup.ln(-1050527122)).Value = StringLookup.ln(-1050492643)
        _codeCompletionOnLoad = chk_codecompletion.Checked
        _topicOnLoad = cbo_codecompletion_topic.SelectedIndex
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' The code-completion check box and topic are the live setting that the HTML language reads, so
    ''' a dialog closed without OK puts them back as they were when it opened.
    ''' </summary>
    Private Sub KeepCodeCompletion(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult <> DialogResult.OK Then
            chk_codecompletion.Checked = _codeCompletionOnLoad
            cbo_codecompletion_topic.SelectedIndex = _topicOnLoad
        End If
    End Sub

    ''' <summary>
    ''' Stores the print options under the elements that frm_main's print commands read, with the
    ''' same on and off values.
    ''' </summary>
    Private Sub SavePrintOptions(sender As Object, e As EventArgs) Handles btn_ok.Click
        Dim settings As XElement = XElement.Load(settingsFilePath)
        ' No title is stored as the off value, which the print commands read as no title.
        settings.Element(StringLookup.ln(-1050527044)).SetValue(If(txt_print_title.Text = "", StringLookup.ln(-1050527102), txt_print_title.Text))
        settings.Element(StringLookup.ln(-1050527077)).SetValue(StringLookup.ln(If(chk_print_linenumbers.Checked, -1050492643, -1050527102)))
        settings.Element(StringLookup.ln(-1050527122)).SetValue(StringLookup.ln(If(chk_print_pagecount.Checked, -1050492643, -1050527102)))
        settings.Save(settingsFilePath)
    End Sub
End Class
