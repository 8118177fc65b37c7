''' <summary>
''' Texts of the project panel's messages and the values it compares against.
''' </summary>
Partial Public Class frm_main
    ''' <summary>
    ''' Private still reaches every partial part of frm_main, because they all form one class.
    ''' </summary>
    Private Const application_name As String = "Webstract"
    Private Const hashs As String = "#"
    Private Const errsplit As String = ": "
    Private Const spc2 As String = ""
    Private Const pr1 As String = "Manage Projects"
    Private Const pr2 As String = "Manage Projects Save"
    Private Const prof1 As String = "Projects"
    Private Const prof2 As String = "New project"
    Private Const profadded As String = "The project is added."
    Private Const updated As String = "The project is updated."
    Private Const missname As String = "Please choose a project first."
    Private Const missprofile As String = "There is no project yet."
    Private Const missdetails As String = "Please enter a project name and a folder."
    Private Const titf1 As String = "Project database"
    Private Const titf2 As String = "Please specify the project database"
    Private Const nof1 As String = "The project database was not found. Do you want to choose it now?"
    ''' <summary>
    ''' This name pairs with the *.sdf pattern in extbf1, so changing the extension means changing
    ''' both.
    ''' </summary>
    Private Const FileName As String = "database.sdf"
    ''' <summary>
    ''' The text before the bar is the description a file dialog shows, and the part after it is the
    ''' match pattern. Both halves are needed.
    ''' </summary>
    Private Const extbf1 As String = "Project database (*.sdf)|*.sdf"
    Private Const fileload As String = "The project database is loaded."
    ''' <summary>
    ''' The leading dot is part of the value, so the value is matched as ".html" with its dot.
    ''' </summary>
    Private Const html1 As String = ".html"
    Private Const php1 As String = ".php"
End Class
