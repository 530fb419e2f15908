Imports System.IO
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' My Portfolio: the tree of the open portfolio (.clv, zipped XML) whose path is the form's Tag.
''' Folders and solutions hold the data plug-ins copy in; selecting a node shows its details panel,
''' double-clicking plug-in data opens it in its plug-in. Changes are kept in memory until Save;
''' while unsaved, the default portfolio is copied to its backup file every few minutes so that
''' frmMainSynergy can offer a recovery after a crash.
''' </summary>
Public Class frmProjects

#Region " Singleton "

    Private Shared objLock As New Object
    Private Shared frmInstance As frmProjects = Nothing

    ''' <summary>
    ''' A closed portfolio window is disposed, so the next read builds a new one, which the
    ''' portfolio provider then serves to the plug-ins.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As frmProjects
        Get
            SyncLock objLock
                If frmInstance Is Nothing OrElse frmInstance.IsDisposed Then
                    frmInstance = New frmProjects
                    MyPortfolioProvider.Instance.MyPortfolioForm = frmInstance
                End If
            End SyncLock
            Return frmInstance
        End Get
    End Property

    Private Sub New()
        MyBase.New(Nothing, Nothing)
    End Sub

    Protected Overrides Sub initializeForm()
        InitializeComponent()
        tvProjects.ImageList = SynergyImages.myPortfolioImages
    End Sub

#End Region

    Private Const PORTFOLIO_FILE_KIND As String = "Synergy 'My Portfolio'"

    Private settings As SynergySettings = SynergySettings.Instance
    Private mpRoot As MyPortfolioRoot = Nothing

#Region " File "

    ''' <summary>
    ''' Creates an empty portfolio (and its folder) at the path in Tag when no file is there.
    ''' </summary>
    Public Sub checkMyPortfolioExists()
        Dim strPath As String = CStr(Tag)
        If Not File.Exists(strPath) Then
            Directory.CreateDirectory(Path.GetDirectoryName(strPath))
            modXmlUtil.Save_Zipped_XML(strPath, MyPortfolioNodeFactory.Instance.createNewPortfolio().toXML(""))
        End If
    End Sub

    ''' <summary>
    ''' The backup of a portfolio: the same file name in the Backup folder of the Synergy data
    ''' directory, so it never shares the portfolio's folder.
    ''' </summary>
    Public Function getBackupFileName(ByVal strPortfolioFile As String) As String
        Return Path.Combine(Path.Combine(settings.DataDirectory, "Backup"), Path.GetFileName(strPortfolioFile))
    End Function

    ''' <summary>
    ''' Reads a portfolio file; Nothing when it is missing or not a portfolio.
    ''' </summary>
    Private Function readPortfolio(ByVal strPath As String) As MyPortfolioRoot
        Try
            Return TryCast(MyPortfolioNodeFactory.Instance.createNode(modXmlUtil.Load_Zipped_XML(strPath).DocumentElement), MyPortfolioRoot)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the portfolio shown in tv (its top node) to strPath, and to the backup when strPath
    ''' is the default portfolio.
    ''' </summary>
    Public Sub saveMyPortfolio(ByVal tv As TreeView, ByVal strPath As String)
        If tv.Nodes.Count < 1 Then
            Return
        End If
        frmMainSynergy.Instance.setStatusMessage(My.Resources.MSG_SAVING_WAIT)
        Cursor.Current = Cursors.WaitCursor
        Dim strXml As String = CType(tv.Nodes(0).Tag, MyPortfolioNode).toXML("")
        modXmlUtil.Save_Zipped_XML(strPath, strXml)
        writeBackup(strPath, strXml)
        setDirty(False)
        Cursor.Current = Cursors.Default
        frmMainSynergy.Instance.clearStatusMessage()
    End Sub

    ''' <summary>
    ''' Writes the open portfolio to its own file (the path in Tag).
    ''' </summary>
    Public Sub saveMyPortfolio()
        saveMyPortfolio(tvProjects, CStr(Tag))
    End Sub

    ''' <summary>
    ''' Only the default portfolio has a backup; the crash recovery copies it back over the default.
    ''' The backup setting is filled on first use.
    ''' </summary>
    Private Sub writeBackup(ByVal strPath As String, ByVal strXml As String)
        Dim strDefault As String = settings.getValue("MyPortfolio", "MyPortfolioDefault", Nothing)
        If String.Compare(strPath, strDefault, True) <> 0 Then
            Return
        End If
        Dim strBackup As String = settings.getValue("MyPortfolio", "MyPortfolioBackupFile", Nothing)
        If strBackup Is Nothing Then
            strBackup = getBackupFileName(strDefault)
            settings.setValue("MyPortfolio", "MyPortfolioBackupFile", strBackup)
            settings.save()
        End If
        Directory.CreateDirectory(Path.GetDirectoryName(strBackup))
        modXmlUtil.Save_Zipped_XML(strBackup, strXml)
    End Sub

    Private Sub tmrBackup_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrBackup.Tick
        If btnSave.Enabled Then
            writeBackup(CStr(Tag), mpRoot.toXML(""))
        End If
    End Sub

    ''' <summary>
    ''' Unsaved changes enable Save.
    ''' </summary>
    Private Sub setDirty(ByVal bDirty As Boolean)
        btnSave.Enabled = bDirty
    End Sub

    ''' <summary>
    ''' Offers to save unsaved changes (No drops them); False when the user cancels.
    ''' </summary>
    Private Function confirmClose() As Boolean
        If btnSave.Enabled Then
            Select Case MessageBox.Show("Save the changes to 'My Portfolio'?" & vbCrLf & CStr(Tag), "My Portfolio", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    saveMyPortfolio(tvProjects, CStr(Tag))
                Case DialogResult.No
                    setDirty(False)
                Case DialogResult.Cancel
                    Return False
            End Select
        End If
        Return True
    End Function

    ''' <summary>
    ''' Imports the solutions and folders of another portfolio file into the open one. An entry
    ''' already present (same id) is replaced only when the user agrees.
    ''' </summary>
    Public Sub processCommandLineFile(ByVal strFilename As String)
        ' Opening the open portfolio itself imports nothing.
        If String.Compare(Path.GetFullPath(strFilename), Path.GetFullPath(CStr(Tag)), True) = 0 Then
            Return
        End If

        Dim mpImport As MyPortfolioRoot = readPortfolio(strFilename)
        If mpImport Is Nothing Then
            MessageBox.Show(Me, String.Format(My.Resources.MSG_IMPORT_INVALID_FILE, strFilename, PORTFOLIO_FILE_KIND), My.Resources.TITLE_IMPORT_INVALID_FILE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If MessageBox.Show(Me, String.Format(My.Resources.MSG_CONFIRM_IMPORT, Text), My.Resources.TITLE_CONFIRM_IMPORT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        For Each mpNode As MyPortfolioNode In mpImport.Children.ToArray()
            Dim mpExisting As MyPortfolioNode = mpRoot.Children.Find(Function(n) n.Id = mpNode.Id)
            If mpExisting IsNot Nothing Then
                If MessageBox.Show(Me, My.Resources.MSG_IMPORT_SOLUTION_CONFLICT, My.Resources.TITLE_IMPORT_SOLUTION_CONFLICT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Continue For
                End If
                mpRoot.Children.Remove(mpExisting)
            End If
            mpRoot.AddChild(mpNode)
        Next
        setDirty(True)
        refreshTree(Nothing)
    End Sub

#End Region

#Region " Portfolio provider and plug-in data "

    Public Function GetMyPortfolioRootNode() As MyPortfolioRoot
        ' A plug-in asking before the portfolio is open gets it opened.
        If mpRoot Is Nothing Then
            frmMainSynergy.Instance.ShowMyPortfolio()
        End If
        Return mpRoot
    End Function

    Public Function AddFolder(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As IWin32Window) As MyPortfolioFolder
        Return CType(addContainer(New MyPortfolioFolder, "Add Project Folder", parentNode, parentWnd), MyPortfolioFolder)
    End Function

    Public Function AddSolution(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As IWin32Window) As MyPortfolioSolution
        Return CType(addContainer(New MyPortfolioSolution, "Add Solution", parentNode, parentWnd), MyPortfolioSolution)
    End Function

    ''' <summary>
    ''' Asks for the name and adds the node under parentNode (the root when Nothing); Nothing when
    ''' the user cancels.
    ''' </summary>
    Private Function addContainer(ByVal mpNew As MyPortfolioNode, ByVal strTitle As String, ByVal parentNode As MyPortfolioNode, ByVal parentWnd As IWin32Window) As MyPortfolioNode
        Using frm As New frmAddProject
            frm.Text = strTitle
            If frm.ShowDialog(parentWnd) <> DialogResult.OK Then
                Return Nothing
            End If
            mpNew.Label = frm.tbProjectName.Text.Trim()
        End Using
        If parentNode Is Nothing Then
            parentNode = mpRoot
        End If
        parentNode.AddChild(mpNew)
        setDirty(True)
        refreshTree(mpNew)
        Return mpNew
    End Function

    ''' <summary>
    ''' Stores a copy of a plug-in's data under parent (asked for when Nothing). CLONE_REPLACE_IF_EXIST
    ''' replaces the entry with the same id there. The plug-in's data keeps the location, so a later
    ''' save can replace the copy. False when the user cancels.
    ''' </summary>
    Public Function receivePluginData(ByVal data As MyPortfolioDataRootNode, ByVal parent As MyPortfolioLocation, ByVal behavior As ISynergyPluginOwner.CopyBehavior) As Boolean
        Dim parentNode As MyPortfolioNode = Nothing
        If parent IsNot Nothing AndAlso parent.Node IsNot Nothing Then
            parentNode = findNode(mpRoot, parent.Node.Id)
        Else
            Using dlg As New MyPortfolioSaveAsDialog
                dlg.DataLabel = data.Label
                If dlg.ShowDialog(Me) <> DialogResult.OK Then
                    Return False
                End If
                data.Label = dlg.DataLabel
                If dlg.PortfolioLocation IsNot Nothing Then
                    parentNode = dlg.PortfolioLocation.Node
                End If
            End Using
        End If
        If parentNode Is Nothing Then
            parentNode = mpRoot
        End If

        Dim mpCopy As MyPortfolioNode = MyPortfolioNodeFactory.Instance.cloneNode(data)
        Dim nIndex As Integer = -1
        If behavior = ISynergyPluginOwner.CopyBehavior.CLONE_REPLACE_IF_EXIST Then
            nIndex = parentNode.Children.FindIndex(Function(n) n.Id = data.Id)
        End If
        If nIndex >= 0 Then
            parentNode.Children(nIndex).Parent = Nothing
            parentNode.Children(nIndex) = mpCopy
            mpCopy.Parent = parentNode
        Else
            parentNode.AddChild(mpCopy)
        End If
        data.Location = New MyPortfolioLocation(parentNode)

        setDirty(True)
        refreshTree(mpCopy)
        Return True
    End Function

    Private Function findNode(ByVal mpNode As MyPortfolioNode, ByVal strId As String) As MyPortfolioNode
        If mpNode.Id = strId Then
            Return mpNode
        End If
        For Each mpChild As MyPortfolioNode In mpNode.Children
            Dim mpFound As MyPortfolioNode = findNode(mpChild, strId)
            If mpFound IsNot Nothing Then
                Return mpFound
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the Environments Library site in the browser.
    ''' </summary>
    Public Sub BrowseEnviromentsLibraryURL()
        Process.Start(String.Format("http://{0}/willows/", EnvLibUtil.Instance.ProxyHost))
    End Sub

#End Region

#Region " Tree "

    ''' <summary>
    ''' Shows the portfolio's folders, solutions and entries; the contents of plug-in data are shown
    ''' in the details panel, not in the tree.
    ''' </summary>
    Private Sub refreshTree(ByVal mpSelect As MyPortfolioNode)
        tvProjects.BeginUpdate()
        tvProjects.Nodes.Clear()
        Dim tnRoot As TreeNode = addTreeNode(mpRoot, Nothing)
        tvProjects.Nodes.Add(tnRoot)
        tvProjects.ExpandAll()
        tvProjects.SelectedNode = If(MyPortfolioSaveAsDialog.findTreeNode(tvProjects.Nodes, mpSelect), tnRoot)
        tvProjects.EndUpdate()
    End Sub

    Private Function addTreeNode(ByVal mpNode As MyPortfolioNode, ByVal tnParent As TreeNode) As TreeNode
        Dim tn As TreeNode = MyPortfolioNodeFactory.Instance.createTreeNode(mpNode, tnParent, False, False)
        If tn IsNot Nothing AndAlso Not TypeOf mpNode Is MyPortfolioDataRootNode Then
            For Each mpChild As MyPortfolioNode In mpNode.Children
                addTreeNode(mpChild, tn)
            Next
        End If
        Return tn
    End Function

    Private ReadOnly Property SelectedPortfolioNode() As MyPortfolioNode
        Get
            Return If(tvProjects.SelectedNode Is Nothing, Nothing, CType(tvProjects.SelectedNode.Tag, MyPortfolioNode))
        End Get
    End Property

    ''' <summary>
    ''' Shows the details panel chosen for the node, with its big icon.
    ''' </summary>
    Private Sub tvProjects_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvProjects.AfterSelect
        Dim mpNode As MyPortfolioNode = SelectedPortfolioNode
        Dim handler As IMyPortfolioDetailsHandler = MyPortfolioDetailsHandlerFactory.Instance.createHandler(mpNode)
        Dim ctlDetails As Control = handler.getDetailsControl(mpNode)
        handler.setDetailsData(mpNode)
        pbDetailsIcon.Image = handler.getDetailsIcon(mpNode)
        lblDetailsTitle.Text = mpNode.Label

        pnlDetails.Controls.Clear()
        If ctlDetails IsNot Nothing Then
            ctlDetails.Dock = DockStyle.Fill
            pnlDetails.Controls.Add(ctlDetails)
        End If

        btnOpen.Enabled = TypeOf mpNode Is MyPortfolioDataRootNode
        btnDelete.Enabled = mpNode IsNot mpRoot
        btnNewFolder.Enabled = MyPortfolioSaveAsDialog.isContainer(mpNode)
        btnNewSolution.Enabled = btnNewFolder.Enabled
    End Sub

    Private Sub tvProjects_BeforeLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles tvProjects.BeforeLabelEdit
        e.CancelEdit = e.Node.Tag Is mpRoot
    End Sub

    Private Sub tvProjects_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles tvProjects.AfterLabelEdit
        If String.IsNullOrEmpty(e.Label) OrElse e.Label.Trim().Length = 0 Then
            e.CancelEdit = True
        Else
            CType(e.Node.Tag, MyPortfolioNode).Label = e.Label.Trim()
            setDirty(True)
        End If
    End Sub

    Private Sub tvProjects_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvProjects.NodeMouseDoubleClick
        If btnOpen.Enabled Then
            btnOpen_Click(sender, e)
        End If
    End Sub

#End Region

#Region " Commands "

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        saveMyPortfolio(tvProjects, CStr(Tag))
    End Sub

    Private Sub btnNewFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewFolder.Click
        AddFolder(SelectedPortfolioNode, Me)
    End Sub

    Private Sub btnNewSolution_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewSolution.Click
        AddSolution(SelectedPortfolioNode, Me)
    End Sub

    ''' <summary>
    ''' Opens a copy of the selected plug-in data in a new window of its plug-in.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
        Dim mpData As MyPortfolioDataRootNode = CType(SelectedPortfolioNode, MyPortfolioDataRootNode)
        Dim plugin As SynergyPlugin = SynergyPluginManager.getInstance().getPluginById(mpData.Specifications.PluginID)
        If plugin Is Nothing OrElse Not plugin.isPluginRunnable() Then
            MessageBox.Show(Me, String.Format("The plug-in '{0}' is not available.", mpData.Specifications.PluginID), "My Portfolio", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        plugin.openNewForm(CType(MyPortfolioNodeFactory.Instance.cloneNode(mpData), MyPortfolioDataRootNode), mpData.Label)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim mpNode As MyPortfolioNode = SelectedPortfolioNode
        If MessageBox.Show(Me, String.Format("Delete '{0}' from 'My Portfolio'?", mpNode.Label), "My Portfolio", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            mpNode.Parent.Children.Remove(mpNode)
            mpNode.Parent = Nothing
            setDirty(True)
            refreshTree(Nothing)
        End If
    End Sub

#End Region

#Region " Form events "

    Private Sub frmProjects_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        mpRoot = readPortfolio(CStr(Tag))
        If mpRoot Is Nothing Then
            MessageBox.Show(String.Format(My.Resources.MSG_CANT_LOAD_MY_PORTFOLIO_INVALID, Tag), My.Resources.TITLE_CANT_LOAD_MY_PORTFOLIO, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mpRoot = MyPortfolioNodeFactory.Instance.createNewPortfolio()
        End If
        refreshTree(Nothing)
        setDirty(False)

        Dim nMinutes As Integer = settings.getValue("MyPortfolio", "AutoSaveBackupFileInterval", 5)
        tmrBackup.Interval = Math.Max(1, nMinutes) * 60 * 1000
        tmrBackup.Start()

        ' The main window closing does not close its dock contents first.
        AddHandler frmMainSynergy.Instance.FormClosing, AddressOf frmMainSynergy_FormClosing
        setPortfolioMenus(True)
    End Sub

    ''' <summary>
    ''' The main window's Close, Save and Save As portfolio items apply only while a portfolio is open.
    ''' </summary>
    Private Sub setPortfolioMenus(ByVal bOpen As Boolean)
        With frmMainSynergy.Instance
            .ClosePortfolioToolStripMenuItem.Enabled = bOpen
            .SavePortfolioToolStripMenuItem1.Enabled = bOpen
            .SavePortfolioAsToolStripMenuItem.Enabled = bOpen
        End With
    End Sub

    Private Sub frmMainSynergy_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If Not IsDisposed AndAlso Not e.Cancel Then
            e.Cancel = Not confirmClose()
        End If
    End Sub

    Private Sub frmProjects_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not confirmClose()
    End Sub

    ''' <summary>
    ''' With the window closed no portfolio is open, so the next ShowMyPortfolio loads one again.
    ''' </summary>
    Private Sub frmProjects_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tmrBackup.Stop()
        RemoveHandler frmMainSynergy.Instance.FormClosing, AddressOf frmMainSynergy_FormClosing
        modCommon.CounterProject = 0
        setPortfolioMenus(False)
    End Sub

#End Region

End Class
