Namespace My
    ''' <summary>
    ''' Starts the program with frm_main as its main form.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Webstract.frm_main
        End Sub
    End Class

    Partial Friend Module MyProject
        ''' <summary>
        ''' frmAbout is the default instance of frm_about.
        ''' </summary>
        Partial Friend Class MyForms
            Public ReadOnly Property frmAbout As frm_about
                Get
                    Return frm_about
                End Get
            End Property
        End Class
    End Module
End Namespace
