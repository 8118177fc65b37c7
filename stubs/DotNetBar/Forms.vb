' Stand-in for DevComponents DotNetBar: form, colour styles and message box on Windows Forms (written for Webstract from its callers; not the vendor's code)
Namespace DevComponents.DotNetBar

    ''' <summary>A form that takes the StyleManager colours and runs the ButtonItem shortcuts of its bars.</summary>
    Public Class Office2007Form
        Inherits Form

        Private _customStyle As Boolean = True

        ''' <summary>When False the form keeps the system colours whatever the StyleManager style.</summary>
        Public Property EnableCustomStyle As Boolean
            Get
                Return _customStyle
            End Get
            Set(value As Boolean)
                _customStyle = value
                If value Then StyleManager.ApplyTo(Me) Else ResetBackColor()
            End Set
        End Property

        ''' <summary>
        ''' As Windows Forms does on Windows, an exception in a Load handler does not keep the form from
        ''' showing; it is reported on the error output, as Mono reports an unhandled UI exception.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            StyleManager.ApplyTo(Me)
            Try
                MyBase.OnLoad(e)
            Catch ex As Exception
                Console.Error.WriteLine(ex)
            End Try
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If ButtonItem.ProcessShortcut(Me, keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>
        ''' Enter clicks the AcceptButton as on Windows, where focus stays put; Mono first moves focus
        ''' to the button, whose Leave handlers may clear AcceptButton before the click.
        ''' </summary>
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso AcceptButton IsNot Nothing AndAlso Not TypeOf ActiveControl Is ButtonBase Then
                AcceptButton.PerformClick()
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function
    End Class

    ''' <summary>
    ''' Only seven styles are listed. DotNetBar's eStyle has more, such as Office2007Silver and
    ''' Office2007Black.
    ''' </summary>
    Public Enum eStyle
        Office2007Blue
        Office2007VistaGlass
        Office2010Silver
        Office2010Blue
        Office2010Black
        Windows7Blue
        VisualStudio2010Blue
    End Enum

    ''' <summary>Sets the colour style of the open forms: form and panels, bars and tabs get the style's palette.</summary>
    Public Class StyleManager
        Inherits Component

        Private Shared _style As eStyle
        Private Shared _styled As Boolean

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle
            Get
                Return _style
            End Get
            Set(value As eStyle)
                _style = value
                _styled = True
                For Each f As Form In Application.OpenForms
                    ApplyTo(f)
                Next
            End Set
        End Property

        ''' <summary>Back colour of panels, back colour of bars, text colour of bars.</summary>
        Private Shared Function Palette(s As eStyle) As Color()
            ' Each style is reduced here to three flat colours. DotNetBar paints its styles from
            ' full colour tables with gradients, so this stub only comes close to their look.
            Select Case s
                Case eStyle.Office2010Silver
                    Return {Color.FromArgb(233, 236, 239), Color.FromArgb(208, 213, 219), Color.Black}
                Case eStyle.Office2010Black
                    Return {Color.FromArgb(196, 196, 196), Color.FromArgb(68, 68, 68), Color.White}
                Case eStyle.Office2007VistaGlass
                    Return {Color.FromArgb(226, 234, 243), Color.FromArgb(177, 197, 222), Color.Black}
                Case eStyle.Windows7Blue
                    Return {Color.FromArgb(233, 240, 250), Color.FromArgb(204, 220, 240), Color.Black}
                Case eStyle.VisualStudio2010Blue
                    Return {Color.FromArgb(188, 199, 216), Color.FromArgb(46, 62, 92), Color.White}
                Case Else
                    Return {Color.FromArgb(223, 233, 245), Color.FromArgb(191, 211, 237), Color.Black}
            End Select
        End Function

        Friend Shared Sub ApplyTo(f As Form)
            If Not _styled Then Return
            Dim o = TryCast(f, Office2007Form)
            If o IsNot Nothing AndAlso Not o.EnableCustomStyle Then Return
            Dim p = Palette(_style)
            f.BackColor = p(0)
            Recolor(f, p)
        End Sub

        Private Shared Sub Recolor(parent As Control, p As Color())
            For Each c As Control In parent.Controls
                If TypeOf c Is Bar Then
                    c.BackColor = p(1)
                    CType(c, Bar).SetTextColor(p(2))
                ElseIf TypeOf c Is DockSite OrElse TypeOf c Is PanelDockContainer OrElse TypeOf c Is PanelEx OrElse
                       TypeOf c Is SuperTabControl OrElse TypeOf c Is SuperTabControlPanel OrElse TypeOf c Is Splitter OrElse
                       TypeOf c Is Controls.GroupPanel Then
                    c.BackColor = p(0)
                End If
                Recolor(c, p)
            Next
        End Sub
    End Class

    ''' <summary>Modal message box: caption, icon, text in a label, one button per answer.</summary>
    Public Class MessageBoxEx

        Public Shared Function Show(text As String) As DialogResult
            Return Show(text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return Show(text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Using f As New MessageBoxExForm(text, caption, buttons, icon, defaultButton)
                Return f.ShowDialog(Form.ActiveForm)
            End Using
        End Function
    End Class

    Friend Class MessageBoxExForm
        Inherits Form

        Public Sub New(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton)
            Me.Text = caption
            Name = "MessageBoxEx"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            Dim answers As DialogResult()
            Select Case buttons
                Case MessageBoxButtons.OKCancel : answers = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : answers = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : answers = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.RetryCancel : answers = {DialogResult.Retry, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : answers = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                Case Else : answers = {DialogResult.OK}
            End Select
            Dim sysIcon As Icon = Nothing
            Select Case icon
                Case MessageBoxIcon.Error : sysIcon = SystemIcons.Error
                Case MessageBoxIcon.Question : sysIcon = SystemIcons.Question
                Case MessageBoxIcon.Warning : sysIcon = SystemIcons.Warning
                Case MessageBoxIcon.Information : sysIcon = SystemIcons.Information
            End Select
            Dim left = 12
            If sysIcon IsNot Nothing Then
                Controls.Add(New PictureBox() With {.Image = sysIcon.ToBitmap(), .SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(12, 12)})
                left = 56
            End If
            Dim label As New Label() With {.Text = text, .AutoSize = True, .MaximumSize = New Size(420, 0), .Location = New Point(left, 16)}
            Controls.Add(label)
            Dim textSize = label.GetPreferredSize(New Size(420, 0))
            Dim top = Math.Max(textSize.Height + 16, 44) + 16
            Dim width = Math.Max(left + textSize.Width + 16, answers.Length * 84 + 20)
            Dim x = width - answers.Length * 84 - 4
            For i = 0 To answers.Length - 1
                Dim b As New Button() With {.Text = answers(i).ToString(), .DialogResult = answers(i), .Size = New Size(75, 25), .Location = New Point(x + i * 84, top)}
                Controls.Add(b)
                If i = CInt(defaultButton) \ 256 Then AcceptButton = b
                If answers(i) = DialogResult.Cancel OrElse answers.Length = 1 Then CancelButton = b
            Next
            ClientSize = New Size(width, top + 37)
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If AcceptButton IsNot Nothing Then CType(AcceptButton, Button).Focus()
        End Sub
    End Class

End Namespace
