' Shows the user a version comparison read from a MySQL query, opens the about and options
' dialogs, applies one of six form styles and saves the choice to an XML settings file, and builds
' a folder tree in explorer_tree. PopulateIconMap fills _extensionIcons, which AddExplorerNode
' reads to choose a file's icon, so the map has to be filled before files are added to the tree.
' FillExplorerTree, called with no parent, clears the tree and stores the root path in
' explorer_tree.Tag. Every real node carries a NodeData tag, and BuildFullPath reads that tag
' together with the root Tag to rebuild a node's full path. Each directory node gets one empty
' placeholder child, and its contents are not read here.
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frm_main
    Inherits Office2007Form

#Region "Declarations"

#End Region

#Region "Methods"

#Region "Background"

    ''' <summary>
    ''' Runs one query and shows one message box for each row it returns, so zero rows show nothing
    ''' and several rows show several boxes. Only MySqlException is caught here, and any other
    ''' exception goes on to the caller.
    ''' </summary>
    Private Sub CheckVersion(sender As Object, e As EventArgs)
        Dim conn As MySqlConnection
        ' The connection is created before the Try so the Catch block can reach it and close it
        ' after a failed open or query.
        conn = New MySqlConnection(StringLookup.GetString(-1050528169))
        Try
            Dim cmd As New MySqlCommand(StringLookup.GetString(-1050527782), conn)
            ' The connection is opened inside the Try, so a failure to connect goes to the same
            ' error message as a failed query.
            conn.Open()
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            ' Read advances one row at a time and returns False after the last row, which ends the
            ' loop.
            While reader.Read()
                ' The value is taken by column name and turned into a string, which must be
                ' something Version can parse, such as "2.1.0".
                Dim latestVersion As String = reader(StringLookup.GetString(-1050527814)).ToString()
                ' Compares the running product version with the value read from the row, part by
                ' part as numbers (1.9 is older than 1.10); the result picks which of the two
                ' messages is shown.
                If New Version(Application.ProductVersion) < New Version(latestVersion) Then
                    MessageBoxEx.Show(StringLookup.GetString(-1050527823), StringLookup.GetString(-1050506557), MessageBoxButtons.OK)
                Else
                    MessageBoxEx.Show(StringLookup.GetString(-1050527917), StringLookup.GetString(-1050506557), MessageBoxButtons.OK)
                End If
            End While
            ' Closing the connection here also ends the open reader. This line runs only on the
            ' success path, and the Catch block does the closing after an error.
            conn.Close()
        Catch ex As MySqlException
            conn.Close()
            ' Joins the driver's message with a fixed suffix and shows it with the Hand icon, so a
            ' database failure reaches the user instead of ending the handler.
            MessageBoxEx.Show(ex.Message.ToString() & StringLookup.GetString(-1050528161), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so control comes back here only after the user closes the about form's
    ''' default instance.
    ''' </summary>
    Private Sub ShowAboutDialog(sender As Object, e As EventArgs)
        My.Forms.frm_about.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the options form's default instance as a modal dialog, and the caller waits until it
    ''' is closed.
    ''' </summary>
    Private Sub ShowCodeCompletionOptions(sender As Object, e As EventArgs)
        My.Forms.frm_options.ShowDialog()
    End Sub

    ''' <summary>
    ''' Every style handler follows the same order: clear the style menu checks, check its own item,
    ''' apply the style to styler at once, then write the style's stored value into the settings
    ''' file. The style is applied before the file is loaded, so a failed load or save leaves the
    ''' new look on screen but not saved.
    ''' </summary>
    Private Sub SelectOffice2010BlueStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_blue.Checked = True
        styler.ManagerStyle = eStyle.Office2010Blue
        ' The settings file is loaded from disk each time a style is picked and written back at
        ' once, so no copy of the document is kept in memory between calls.
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        ' The query is deferred and yields every direct child element with the looked-up name, in
        ' document order.
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        ' Indexing the query with (0) takes the first matching element. The settings file must
        ' therefore have at least one such element, and any later elements with the same name are
        ' left alone.
        styleElements(0).SetValue(StringLookup.GetString(-1050527948))
        ' Save rewrites the whole file at the same path, replacing its earlier contents.
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Follows the same steps as SelectOffice2010BlueStyle, using the Windows 7 blue style, its own
    ''' menu item and its own stored value.
    ''' </summary>
    Private Sub SelectWindows7BlueStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_win7.Checked = True
        styler.ManagerStyle = eStyle.Windows7Blue
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        styleElements(0).SetValue(StringLookup.GetString(-1050528000))
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the other style handlers, with the Visual Studio 2010 blue style
    ''' and the menu item mnuStyle_darkblue.
    ''' </summary>
    Private Sub SelectVisualStudio2010BlueStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_darkblue.Checked = True
        styler.ManagerStyle = eStyle.VisualStudio2010Blue
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        styleElements(0).SetValue(StringLookup.GetString(-1050527969))
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the other style handlers, with the Office 2010 silver style and
    ''' its own stored value.
    ''' </summary>
    Private Sub SelectOffice2010SilverStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_silver.Checked = True
        styler.ManagerStyle = eStyle.Office2010Silver
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        styleElements(0).SetValue(StringLookup.GetString(-1050528530))
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the other style handlers, with the Office 2007 Vista glass style
    ''' and the menu item mnuStyle_vista.
    ''' </summary>
    Private Sub SelectOffice2007VistaGlassStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_vista.Checked = True
        styler.ManagerStyle = eStyle.Office2007VistaGlass
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        styleElements(0).SetValue(StringLookup.GetString(-1050528517))
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the other style handlers, with the Office 2010 black style and its
    ''' own stored value.
    ''' </summary>
    Private Sub SelectOffice2010BlackStyle(sender As Object, e As EventArgs)
        uncheck_mnuStyle()
        mnuStyle_black.Checked = True
        styler.ManagerStyle = eStyle.Office2010Black
        Dim settings As XElement = XElement.Load(_settingsFilePath)
        Dim styleElements = From el In settings.Elements(StringLookup.GetString(-1050497687)) Select el
        styleElements(0).SetValue(StringLookup.GetString(-1050528521))
        settings.Save(_settingsFilePath)
    End Sub

    ''' <summary>
    ''' Rebuilds the lookup from file extension to image index in FileIconList. Clearing first means
    ''' a second call replaces the entries instead of adding the same keys again. AddExplorerNode
    ''' lowercases an extension and strips one leading prefix character before it looks the
    ''' extension up, so the keys here must be stored in that form to match.
    ''' </summary>
    Private Sub PopulateIconMap()
        _extensionIcons.Clear()
        With _extensionIcons
            ' IndexOfKey finds an image by its key in the image list and returns -1 when no image
            ' has that key. A missing image key is stored as -1 instead of causing an error here.
            .Add(StringLookup.GetString(-1050528574), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508604)))
            .Add(StringLookup.GetString(-1050528552), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508586)))
            .Add(StringLookup.GetString(-1050528559), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508637)))
            .Add(StringLookup.GetString(-1050528593), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508611)))
            .Add(StringLookup.GetString(-1050528604), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050528590)))
            .Add(StringLookup.GetString(-1050528628), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508648)))
            .Add(StringLookup.GetString(-1050528613), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508693)))
            .Add(StringLookup.GetString(-1050528623), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508699)))
            .Add(StringLookup.GetString(-1050528657), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508681)))
            .Add(StringLookup.GetString(-1050528667), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508735)))
            .Add(StringLookup.GetString(-1050528653), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508717)))
            .Add(StringLookup.GetString(-1050528695), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508755)))
            .Add(StringLookup.GetString(-1050528697), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508737)))
            .Add(StringLookup.GetString(-1050528675), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508791)))
            .Add(StringLookup.GetString(-1050528725), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508773)))
            .Add(StringLookup.GetString(-1050528735), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508779)))
            .Add(StringLookup.GetString(-1050528705), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508313)))
            .Add(StringLookup.GetString(-1050528715), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508303)))
            .Add(StringLookup.GetString(-1050528765), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508349)))
            .Add(StringLookup.GetString(-1050528743), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508323)))
            .Add(StringLookup.GetString(-1050528745), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508369)))
            ' This uses the same image key as the line above, so two extensions share one icon.
            ' Several later groups do the same.
            .Add(StringLookup.GetString(-1050528275), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508369)))
            .Add(StringLookup.GetString(-1050528262), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508359)))
            .Add(StringLookup.GetString(-1050528271), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508408)))
            .Add(StringLookup.GetString(-1050528305), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508390)))
            ' This line and the four after it all resolve the same image key, so five extensions
            ' show one icon.
            .Add(StringLookup.GetString(-1050528315), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508396)))
            .Add(StringLookup.GetString(-1050528301), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508396)))
            .Add(StringLookup.GetString(-1050528338), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508396)))
            .Add(StringLookup.GetString(-1050528347), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508396)))
            .Add(StringLookup.GetString(-1050528336), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508396)))
            .Add(StringLookup.GetString(-1050528369), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508442)))
            .Add(StringLookup.GetString(-1050528379), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508432)))
            .Add(StringLookup.GetString(-1050528365), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508478)))
            .Add(StringLookup.GetString(-1050528407), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508452)))
            .Add(StringLookup.GetString(-1050528409), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508498)))
            .Add(StringLookup.GetString(-1050528387), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508488)))
            .Add(StringLookup.GetString(-1050528437), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508534)))
            .Add(StringLookup.GetString(-1050528447), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508540)))
            .Add(StringLookup.GetString(-1050528417), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508522)))
            .Add(StringLookup.GetString(-1050528427), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509088)))
            .Add(StringLookup.GetString(-1050528478), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509059)))
            .Add(StringLookup.GetString(-1050528456), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050528501)))
            .Add(StringLookup.GetString(-1050528482), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509095)))
            .Add(StringLookup.GetString(-1050526767), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509141)))
            .Add(StringLookup.GetString(-1050498466), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509147)))
            .Add(StringLookup.GetString(-1050528492), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509132)))
            .Add(StringLookup.GetString(-1050531102), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509178)))
            .Add(StringLookup.GetString(-1050531080), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509168)))
            .Add(StringLookup.GetString(-1050531081), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509213)))
            .Add(StringLookup.GetString(-1050531123), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509187)))
            .Add(StringLookup.GetString(-1050531109), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509187)))
            .Add(StringLookup.GetString(-1050531120), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509233)))
            .Add(StringLookup.GetString(-1050531153), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509218)))
            .Add(StringLookup.GetString(-1050531163), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509272)))
            .Add(StringLookup.GetString(-1050531152), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509253)))
            .Add(StringLookup.GetString(-1050531186), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509259)))
            .Add(StringLookup.GetString(-1050531196), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509305)))
            .Add(StringLookup.GetString(-1050531182), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509295)))
            .Add(StringLookup.GetString(-1050531224), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508829)))
            .Add(StringLookup.GetString(-1050531226), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508803)))
            .Add(StringLookup.GetString(-1050531204), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508849)))
            .Add(StringLookup.GetString(-1050531254), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508839)))
            ' This line and the two around it resolve one image key, so three extensions share an
            ' icon.
            .Add(StringLookup.GetString(-1050531264), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508839)))
            .Add(StringLookup.GetString(-1050531236), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508839)))
            .Add(StringLookup.GetString(-1050531288), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508885)))
            .Add(StringLookup.GetString(-1050531290), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508891)))
            .Add(StringLookup.GetString(-1050531268), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508873)))
            .Add(StringLookup.GetString(-1050531318), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508873)))
            .Add(StringLookup.GetString(-1050531328), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508927)))
            .Add(StringLookup.GetString(-1050531298), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508909)))
            .Add(StringLookup.GetString(-1050531307), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508958)))
            .Add(StringLookup.GetString(-1050530845), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508932)))
            .Add(StringLookup.GetString(-1050530823), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508978)))
            .Add(StringLookup.GetString(-1050530827), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508962)))
            .Add(StringLookup.GetString(-1050530877), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509016)))
            .Add(StringLookup.GetString(-1050530855), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050508998)))
            .Add(StringLookup.GetString(-1050530857), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509004)))
            .Add(StringLookup.GetString(-1050530899), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509050)))
            ' This line and the four around it resolve one image key, and the index is looked up
            ' again for each Add.
            .Add(StringLookup.GetString(-1050530885), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509050)))
            .Add(StringLookup.GetString(-1050530890), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509050)))
            .Add(StringLookup.GetString(-1050530931), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509050)))
            .Add(StringLookup.GetString(-1050530920), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509050)))
            .Add(StringLookup.GetString(-1050530921), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050509040)))
            .Add(StringLookup.GetString(-1050530964), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507539)))
            .Add(StringLookup.GetString(-1050530950), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507521)))
            .Add(StringLookup.GetString(-1050530960), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507575)))
            .Add(StringLookup.GetString(-1050530994), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507557)))
            .Add(StringLookup.GetString(-1050531004), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507563)))
            .Add(StringLookup.GetString(-1050530990), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507609)))
            .Add(StringLookup.GetString(-1050531032), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507599)))
            .Add(StringLookup.GetString(-1050531034), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507645)))
            .Add(StringLookup.GetString(-1050531012), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507619)))
            .Add(StringLookup.GetString(-1050531062), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507665)))
            .Add(StringLookup.GetString(-1050531069), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507656)))
            .Add(StringLookup.GetString(-1050531042), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507701)))
            .Add(StringLookup.GetString(-1050531052), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507707)))
            .Add(StringLookup.GetString(-1050531614), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507689)))
            .Add(StringLookup.GetString(-1050531592), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507743)))
            .Add(StringLookup.GetString(-1050531594), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507725)))
            .Add(StringLookup.GetString(-1050531635), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507774)))
            .Add(StringLookup.GetString(-1050531622), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507745)))
            .Add(StringLookup.GetString(-1050531632), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507287)))
            .Add(StringLookup.GetString(-1050531666), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507269)))
            .Add(StringLookup.GetString(-1050531676), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507275)))
            .Add(StringLookup.GetString(-1050531662), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507321)))
            .Add(StringLookup.GetString(-1050531704), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507311)))
            .Add(StringLookup.GetString(-1050531686), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507353)))
            ' This line and its neighbours on either side resolve one image key, so four
            ' extensions share an icon here.
            .Add(StringLookup.GetString(-1050531696), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507353)))
            .Add(StringLookup.GetString(-1050531730), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507353)))
            .Add(StringLookup.GetString(-1050531740), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507353)))
            .Add(StringLookup.GetString(-1050531725), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507343)))
            .Add(StringLookup.GetString(-1050531767), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507389)))
            .Add(StringLookup.GetString(-1050531769), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507363)))
            .Add(StringLookup.GetString(-1050531747), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507409)))
            .Add(StringLookup.GetString(-1050531797), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507399)))
            .Add(StringLookup.GetString(-1050531807), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507445)))
            .Add(StringLookup.GetString(-1050531777), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507451)))
            .Add(StringLookup.GetString(-1050531787), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507433)))
            ' This line and its neighbours resolve one image key, so four extensions share an
            ' icon.
            .Add(StringLookup.GetString(-1050531837), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507433)))
            .Add(StringLookup.GetString(-1050531815), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507433)))
            .Add(StringLookup.GetString(-1050531820), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507433)))
            .Add(StringLookup.GetString(-1050531357), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507487)))
            .Add(StringLookup.GetString(-1050531335), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507469)))
            .Add(StringLookup.GetString(-1050531337), FileIconList.Images.IndexOfKey(StringLookup.GetString(-1050507507)))
        End With
    End Sub

#End Region

#Region "File Explorer"

    ''' <summary>
    ''' Fills one level of the tree. With sParent set to Nothing it starts a new root. Otherwise it
    ''' adds children under sParent. Directories are added before files, so folders appear above
    ''' files under each parent. Each directory node gets a placeholder child so it shows as
    ''' expandable without its contents being read.
    ''' </summary>
    Public Sub FillExplorerTree(sPath As String, sParent As TreeNode)
        ' Only a root call clears the tree and records sPath in Tag. BuildFullPath starts every
        ' path it builds from that Tag.
        If sParent Is Nothing Then
            explorer_tree.Nodes.Clear()
            explorer_tree.Tag = sPath
        End If
        Try
            ' EnumerateDirectories returns entries as it reads them, so an error can come partway
            ' through the loop. Nodes already added stay in the tree.
            For Each sDir As String In Directory.EnumerateDirectories(sPath)
                Dim dirNode As TreeNode = AddExplorerNode(sDir, sParent)
                AddPlaceholderNode(dirNode)
            Next
            ' Files are listed only after every directory has been added.
            For Each sFile As String In Directory.EnumerateFiles(sPath)
                AddExplorerNode(sFile, sParent)
            Next
        Catch ex As Exception
            ' Err is set from the caught exception. When its number is 76, the user is sent back
            ' to the path settings instead of seeing a bare error.
            If Err.Number = 76 Then
                MessageBoxEx.Show(ex.Message.ToString() & StringLookup.GetString(-1050531379), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ' Hides the tree, shows the path panel and expands the settings panel so the user
                ' can enter a different folder.
                ExplorerTreePanel.Visible = False
                ExplorerPathPanel.Visible = True
                ExplorerSettingsPanel.Expanded = True
                ExplorerMessageLabel.Text = StringLookup.GetString(-1050531423)
                ' Gives the path box focus and selects all of its text, so typing replaces the
                ' rejected path.
                With ExplorerPathTextBox
                    .Focus()
                    .SelectionStart = 0
                    .SelectionLength = .TextLength
                End With
                ' Disables the apply button, which leaves the user to change the path before
                ' applying again.
                ExplorerApplyButton.Enabled = False
            Else
                ' Any other error shows its Err number, a separator and the message, and leaves
                ' the explorer panels as they were.
                MessageBoxEx.Show(CStr(Err.Number) & StringLookup.GetString(-1050531396) & ex.Message.ToString() & StringLookup.GetString(-1050528161), StringLookup.GetString(-1050504047), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole tree from the path in ExplorerPathTextBox.
    ''' </summary>
    Public Sub load_files_explorer_tree()
        ' BeginUpdate stops the tree from redrawing while many nodes are added, and EndUpdate
        ' redraws it once. FillExplorerTree catches its own exceptions, so EndUpdate is still
        ' reached after a failed read.
        explorer_tree.BeginUpdate()
        explorer_tree.Nodes.Clear()
        FillExplorerTree(ExplorerPathTextBox.Text, Nothing)
        explorer_tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Adds one node for a file or folder path and returns it. It adds at the root when parentNode
    ''' is Nothing and under parentNode otherwise. It sets the node's icon and attaches a NodeData
    ''' holding the item name and its file attributes.
    ''' </summary>
    Private Function AddExplorerNode(sPath As String, parentNode As TreeNode) As TreeNode
        ' GetFileName returns only the last segment of the path. For example, "C:\Projects\src"
        ' gives "src" and "C:\Projects\a.vb" gives "a.vb".
        Dim itemName As String = Path.GetFileName(sPath)
        ' The path must exist when this runs, or GetAttributes throws. Inside FillExplorerTree
        ' that exception is caught by the surrounding Try.
        Dim itemAttributes As FileAttributes = File.GetAttributes(sPath)
        Dim node As TreeNode
        If parentNode Is Nothing Then
            node = explorer_tree.Nodes.Add(itemName)
        Else
            node = parentNode.Nodes.Add(itemName)
        End If
        ' Directories always use image 0. Setting SelectedImageIndex to the same value keeps the
        ' icon from changing when the node is selected.
        If itemAttributes.HasFlag(FileAttributes.Directory) Then
            node.ImageIndex = 0
            node.SelectedImageIndex = 0
        Else
            ' For "Report.TXT", GetExtension gives ".TXT" and ToLower gives ".txt". One leading
            ' character is then removed if the extension starts with the looked-up prefix. A file
            ' with no extension gives an empty string, which then falls through to the default
            ' icon unless the map has an empty key.
            Dim extension As String = Path.GetExtension(sPath).ToLower()
            If extension.StartsWith(StringLookup.GetString(-1050531445)) Then extension = extension.Remove(0, 1)
            If _extensionIcons.ContainsKey(extension) Then
                node.ImageIndex = _extensionIcons(extension)
                node.SelectedImageIndex = _extensionIcons(extension)
            Else
                ' Any extension that is not in _extensionIcons falls back to image 15.
                node.ImageIndex = 15
                node.SelectedImageIndex = 15
            End If
        End If
        ' Every real node carries a NodeData. BuildFullPath reads ItemName from it, and
        ' placeholder nodes are the only ones with a Nothing Tag.
        node.Tag = New NodeData(itemName, itemAttributes)
        Return node
    End Function

    ''' <summary>
    ''' Adds an empty-text child to a directory node so the tree shows an expand sign before the
    ''' folder's contents are read.
    ''' </summary>
    Private Sub AddPlaceholderNode(parentNode As TreeNode)
        With parentNode.Nodes.Add(String.Empty)
            ' A Nothing Tag marks this node as a placeholder. BuildFullPath must not be given such
            ' a node, because it needs a NodeData in Tag.
            .Tag = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Builds a node's path by recursing from the node up to its top-level node, then appending
    ''' each ItemName with the platform separator. For example, with the root Tag "C:\Projects\", a
    ''' node "main.vb" under "src" becomes "C:\Projects\src\main.vb".
    ''' </summary>
    Private Function BuildFullPath(node As TreeNode) As String
        ' CType expects the Tag to hold a NodeData. A Nothing Tag gives Nothing here, and ItemName
        ' then fails on the last line.
        Dim item As NodeData = CType(node.Tag, NodeData)
        Dim basePath As String
        If node.Parent Is Nothing Then
            ' A top-level node starts from the root path that FillExplorerTree stored in the
            ' TreeView's Tag.
            basePath = CStr(node.TreeView.Tag)
            If basePath.EndsWith(CStr(Path.DirectorySeparatorChar)) Then
                ' TrimEnd removes every trailing separator, so "C:\Projects\\" becomes
                ' "C:\Projects" and the next join adds exactly one separator.
                basePath = basePath.TrimEnd(New Char() {Path.DirectorySeparatorChar})
            End If
        Else
            ' Recursion depth equals the node's depth in the tree, and each level adds one
            ' separator and one name.
            basePath = BuildFullPath(node.Parent)
        End If
        Return basePath & CStr(Path.DirectorySeparatorChar) & item.ItemName
    End Function

#End Region

#End Region

End Class
