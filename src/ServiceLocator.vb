''' <summary>
''' Hands the language classes the program's settings: the code-completion options live on the
''' options form.
''' </summary>
Public Class ServiceLocator
    Public Shared Function getSettings() As frm_options
        Return My.Forms.frm_options
    End Function
End Class
