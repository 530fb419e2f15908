' Loads the user's settings from the registry and the customer library from Customers.xml, then
' builds one SDSProject and passes it to every SDS control before any design is loaded. A design
' arrives in one of three ways: the scenario's saved bytes at construction, an .ads file, or a new
' project. Each way ends in ProjectOpened, which restarts the autosave. The tree, editor,
' error-list and project events all go through ShowEditor, which selects the editor's tab before
' filling it. The field currentFile links opening and saving: it is empty for a design that came
' from the scenario or after a close, and SaveProject then derives a path. SaveToHost, by
' contrast, writes into rootNode, which is created on the first save and reused after that.
Imports System.IO
Imports Microsoft.Win32
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports GaldaLor.Synergy.Model.Things
Imports GaldaLor.Synergy.MyPortfolio.Model
Imports GaldaLor.Synergy.Plugin.Interfaces
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' The Storage Design Studio window. It holds the project library (Customers.xml), the storage and
''' SAN trees, one tab per editor and the container summary, and hands every SDS control the one
''' SDSProject. The trees' and editors' Show events and the project's OpenTab select the editor tab
''' for an object; the menus open, save and close .ads projects, import ASUPs and Excel workbooks,
''' run the design check, find and replace names, run the output plug-ins and save the design back
''' into the host's scenario (SaveState, or Save to My Portfolio).
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Relative to HKEY_CURRENT_USER; the constructor reads it and Options_OptionUpdated writes the
    ''' same value names.
    ''' </summary>
    Private Const SettingsKey As String = "Software\GaldaLor\ASPENStorageDesignStudio"
    ''' <summary>
    ''' WithEvents so the project's OpenTab event reaches Project_OpenTab.
    ''' </summary>
    Private WithEvents sdsProject As SDSProject
    ''' <summary>
    ''' The host context, which raises SaveState and Closing and receives the serialized design and
    ''' the dirty flag.
    ''' </summary>
    Private WithEvents owner As IPluginContext
    ''' <summary>
    ''' Nothing for a new scenario until the first SaveToHost creates it; later saves refill the
    ''' same node.
    ''' </summary>
    Private rootNode As MyPortfolioDataRootNode
    ''' <summary>
    ''' Empty means the design has no .ads file yet, so SaveProject generates one from OutputPath,
    ''' customer and project names.
    ''' </summary>
    Private currentFile As String = String.Empty
    ''' <summary>
    ''' At most one autosave is kept; every path that replaces or drops it calls CloseAutoSave
    ''' first.
    ''' </summary>
    Private autoSave As AutoSaveProject
    Private WithEvents findReplace As frmFindReplace
    Private WithEvents errorWarning As frmErrorWarning
    Private WithEvents options As frmOptions
    ''' <summary>
    ''' Find Next position: foundIndex persists between calls while foundNodes is recomputed on each
    ''' search.
    ''' </summary>
    Private foundNodes As TreeNodeAdvCollection
    Private foundIndex As Integer

    ''' <summary>The settings frmOptions edits, with the values they have until the user saves others.</summary>
    Private Shared Function SettingDefaults() As Dictionary(Of String, Object)
        ' Each value's type matters, because stored registry values are converted to it when read.
        ' For example, a stored "5" for OptionAutoSaveProjectIntervals becomes 5D and a stored
        ' "True" becomes a Boolean.
        Return New Dictionary(Of String, Object) From {
            {"OutputPath", Directory.GetDirectoryRoot(Environment.GetEnvironmentVariable("SystemDrive")) & "ASPEN\"},
            {"OptionAutoSizeVolumeContainer", True}, {"OptionApplyDefaultContainerNames", True}, {"OptionShowEOAPlatforms", False},
            {"PrefixLUN", ""}, {"PrefixQtree", ""}, {"PrefixAggregate", ""}, {"PrefixVolume", ""},
            {"DefaultSnapReserveVolume", 0D}, {"DefaultSnapReserveSyncMirrorAggregate", 0D}, {"DefaultSnapReserveAggr", 0D},
            {"WarningAggregateCapacity", 80D}, {"EngineerPhone", ""}, {"EngineerEmail", ""}, {"EngineerName", ""},
            {"OptionCabinetStartOffset", 0D}, {"OptionAutoIncreaseShelfRU", False}, {"OptionAutoSaveProjectIntervals", 5D},
            {"OptionSnapMirrorPostfix", ""}, {"OptionSnapVaultPostfix", ""}, {"OptionSortCLIOutput", False},
            {"OptionSortWordOutput", False}, {"DeleteCIFSDefaultHomeShare", False}, {"PartnerVersion", False},
            {"DefaultOutputLanguage", "English"}}
    End Function

    ''' <summary>The customer and project library, where the project tree writes it too.</summary>
    Public Shared ReadOnly Property CustomersFile() As String
        Get
            ' For a SystemDrive of C: this gives C:\ASPEN\Customers.xml, under the same root as
            ' the default OutputPath.
            Return Directory.GetDirectoryRoot(Environment.GetEnvironmentVariable("SystemDrive")) & "ASPEN\Customers.xml"
        End Get
    End Property

    ''' <summary>
    ''' Made by StorageDesignStudioPlugin.CreateView: the plug-in, the host's context for the
    ''' scenario, the scenario's model, its My Portfolio project and metadata, and the plug-in's saved
    ''' data (Nothing for a new scenario), whose design is opened.
    ''' </summary>
    Public Sub New(ByVal plugin As IPlugin, ByVal owner As IPluginContext, ByVal scenarioModel As ScenarioModel, ByVal project As Project, ByVal scenarioMetaData As ScenarioMetadata, ByVal rootNodeData As MyPortfolioDataRootNode)
        InitializeComponent()
        myPlugin = plugin
        myPluginOwner = owner
        Me.owner = owner
        rootNode = rootNodeData

        ' OpenSubKey returns Nothing when the key has never been written, and then every setting
        ' keeps its default.
        Dim stored As RegistryKey = Registry.CurrentUser.OpenSubKey(SettingsKey)
        For Each setting As KeyValuePair(Of String, Object) In SettingDefaults()
            ' A missing value also falls back to the default, one setting at a time.
            Dim value As Object = If(stored Is Nothing, Nothing, stored.GetValue(setting.Key))
            ' A value that cannot be converted to the default's type makes Convert.ChangeType
            ' throw, which stops construction.
            ASPEN_Settings(setting.Key) = If(value Is Nothing, setting.Value, Convert.ChangeType(value, setting.Value.GetType()))
        Next
        ' Clearing first keeps rows from an earlier read from mixing with the file's rows; with no
        ' file the library stays empty.
        CustomerDS.Clear()
        If File.Exists(CustomersFile) Then CustomerDS.ReadXml(CustomersFile)

        ' The project must exist before HandProject, since every control receives this same
        ' instance through SetProject.
        sdsProject = New SDSProject() With {.MPProject = project}
        HandProject(Me)
        UserControl_ProjectTree1.PopulateProjectTree()
        FindOutputPlugins()

        ' Only a scenario whose saved data has a nodeSerializedData child is loaded; currentFile
        ' stays empty, so a later SaveProject generates a path.
        If rootNodeData IsNot Nothing AndAlso rootNodeData.UserSelections.FindChildNodeByType("nodeSerializedData", False) IsNot Nothing Then
            sdsProject.LoadProject(New MemoryStream(rootNodeData.UserSelections.FindChildNodeByType("nodeSerializedData", False).ByteData), myPlugin)
            ProjectOpened()
        End If
    End Sub

    ''' <summary>Gives every SDS control in the window, those inside other SDS controls too, the project.</summary>
    Private Sub HandProject(ByVal parent As Control)
        ' The recursion goes into every child, SDS control or not, so SDS controls nested in
        ' panels, tabs or other SDS controls are all reached.
        For Each child As Control In parent.Controls
            If TypeOf child Is SDSBaseUserControl Then CType(child, SDSBaseUserControl).SetProject(sdsProject)
            HandProject(child)
        Next
    End Sub

    ''' <summary>
    ''' The status label is made visible each time, so the first message also reveals it.
    ''' </summary>
    Private Sub SetStatus(ByVal text As String)
        StatusBar_Status.Text = text
        StatusBar_Status.Visible = True
    End Sub

#Region "Projects"

    ''' <summary>Tells the editors that the loaded design is complete and starts the autosave.</summary>
    Private Sub ProjectOpened()
        ' InitComplete runs before the info panel is filled, so the editors see the whole loaded
        ' design first.
        sdsProject.InitComplete()
        UserControl_ProjectInfo1.Populate()
        ' Closing the previous autosave first keeps two autosaves from running on the one project.
        If autoSave IsNot Nothing Then autoSave.CloseAutoSave()
        autoSave = New AutoSaveProject()
        autoSave.AutoSave(sdsProject)
        Text = "Storage Design Studio - " & sdsProject.CustomerName & " - " & sdsProject.ProjectName
        SetStatus("Opened " & sdsProject.CustomerName & " " & sdsProject.ProjectName)
    End Sub

    ''' <summary>
    ''' Opens an .ads project file; the file is saved there again. The path is used with
    ''' backslashes, as the library's paths are (FixFileName would turn a "/" into "__").
    ''' </summary>
    Public Sub OpenProject(ByVal filename As String)
        ' For example, "C:/Designs/a.ads" becomes "C:\Designs\a.ads" before it is loaded and kept
        ' as the save path.
        filename = filename.Replace("/", "\")
        ' Closing first stops the autosave and clears currentFile. The path is stored only after
        ' LoadProject returns, so a load that throws leaves currentFile empty.
        CloseProject()
        sdsProject.LoadProject(filename, myPlugin)
        currentFile = filename
        ProjectOpened()
    End Sub

    ''' <summary>
    ''' Starts a project: the customer (added to the library when new) and the project name are asked
    ''' for, the project enters the library with its save file, and its empty design is saved there.
    ''' </summary>
    Public Sub NewProject(ByVal customerName As String)
        ' A cancelled dialog returns here, before the library or the open design is touched.
        Dim names As New frmCustProjInfo(customerName, "")
        If names.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        ' The trimmed name is matched exactly, with each quote doubled for the filter syntax, so a
        ' name such as A'B is searched as 'A''B'. No match gives Nothing.
        Dim customer As CustomerDataSet.CustomerRow = CustomerDS.Customer.Select("Name = '" & names.CustomerName.Trim.Replace("'", "''") & "'").Cast(Of CustomerDataSet.CustomerRow).FirstOrDefault()
        ' An unknown customer is created in the library and its new ID is used for the project
        ' row.
        Dim customerID As Integer = If(customer Is Nothing, frmCustomerInfo.createNewCustomer(names.CustomerName, "", ""), customer.CustomerID)
        Dim filename As String = ASPEN_Util.GenerateSaveFilePath(CStr(ASPEN_Settings("OutputPath")), names.CustomerName, names.ProjectName)
        ' The first column is passed as Nothing, and ProjectID is read back from this row
        ' afterwards to select the project in the tree.
        Dim projectRow As DataRow = CustomerDS.Project.Rows.Add(Nothing, customerID, names.ProjectName.Trim, filename)

        ' The library row is added before the open design is closed, so a new project replaces
        ' whatever was open.
        CloseProject()
        ' The new design gets a single project row with the consultant details taken from the
        ' saved settings.
        Dim design As FilerDataSet.ProjectRow = sdsProject.FilerDS.Project.NewProjectRow()
        design.CompanyName = names.CustomerName.Trim
        design.ProjectName = names.ProjectName.Trim
        design.ConsultantName = CStr(ASPEN_Settings("EngineerName"))
        design.ConsultantEmail = CStr(ASPEN_Settings("EngineerEmail"))
        design.ConsultantPhone = CStr(ASPEN_Settings("EngineerPhone"))
        sdsProject.FilerDS.Project.AddProjectRow(design)
        ' AcceptChanges leaves the fresh row marked unchanged.
        sdsProject.FilerDS.AcceptChanges()
        currentFile = filename
        ' Saving the empty design at once means the save file recorded in the library exists, so
        ' selecting the project later can open it.
        sdsProject.Save_Project_File(currentFile)
        ' CreateDirectory does nothing when the folder already exists; it makes sure WriteXml has
        ' a folder to write into.
        Directory.CreateDirectory(Path.GetDirectoryName(CustomersFile))
        CustomerDS.WriteXml(CustomersFile)
        UserControl_ProjectTree1.PopulateProjectTree()
        ' The tree is repopulated before its selection is set, so the new ProjectID is present in
        ' it.
        UserControl_ProjectTree1.ProjectID = CInt(projectRow("ProjectID"))
        ProjectOpened()
    End Sub

    Public Sub SaveProject()
        ' A design loaded from the scenario, or a project whose file was never set, gets a
        ' generated path here and keeps it for later saves.
        If currentFile = String.Empty Then currentFile = ASPEN_Util.GenerateSaveFilePath(CStr(ASPEN_Settings("OutputPath")), sdsProject.CustomerName, sdsProject.ProjectName)
        sdsProject.Save_Project_File(currentFile)
        SetStatus("Saved " & ASPEN_Util.FixFileName(currentFile))
    End Sub

    Public Sub CloseProject()
        ' Order matters: the autosave stops before the project data it saves is closed.
        If autoSave IsNot Nothing Then autoSave.CloseAutoSave()
        autoSave = Nothing
        sdsProject.CloseProject()
        UserControl_ProjectInfo1.ClearProject()
        currentFile = String.Empty
        ' Setting -1 clears the tree's project selection, so ProjectSelected must restore it after
        ' opening.
        UserControl_ProjectTree1.ProjectID = -1
        Text = "Storage Design Studio"
    End Sub

    ''' <summary>A recent save opens as it is; a library project opens from its save file.</summary>
    Private Sub ProjectTree_ProjectSelected(ByVal sender As Object, ByVal e As ProjectSelectedEventArgs) Handles UserControl_ProjectTree1.ProjectSelected
        If e.filename IsNot Nothing Then
            OpenProject(e.filename)
        Else
            ' Read before OpenProject, whose CloseProject resets ProjectID to -1; the saved value
            ' is put back afterwards.
            Dim projectID As Long = UserControl_ProjectTree1.ProjectID
            ' FindByProjectID returns Nothing for an unknown ID, and reading ProjectSaveFile from
            ' it would then throw.
            OpenProject(CustomerDS.Project.FindByProjectID(CInt(projectID)).ProjectSaveFile)
            UserControl_ProjectTree1.ProjectID = projectID
        End If
    End Sub

    Private Sub ProjectTree_CreateNewProject(ByVal sender As Object, ByVal customer As String) Handles UserControl_ProjectTree1.CreateNewProject
        NewProject(customer)
    End Sub

    Private Sub ProjectTree_ShowCustomer(ByVal sender As Object, ByVal e As ShowCustomerEventArgs) Handles UserControl_ProjectTree1.ShowCustomer
        Dim customerForm As New frmCustomerInfo()
        customerForm.Populate(CustomerDS.Customer.FindByCustomerID(CInt(e.ID)))
        ' The tree refreshes whenever the customer form reports a change, even while that form is
        ' still open.
        AddHandler customerForm.Updated, Sub() UserControl_ProjectTree1.PopulateProjectTree()
        customerForm.ShowDialog(Me)
    End Sub

    Private Sub NewProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewPortfolioToolStripMenuItem.Click, ToolStripButton_New.Click
        NewProject("")
    End Sub

    Private Sub OpenProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenPortfolioToolStripMenuItem.Click, ToolStripButton_Open.Click
        Using dialog As New Windows.Forms.OpenFileDialog() With {.Filter = "Storage Design Studio projects (*.ads)|*.ads"}
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then OpenProject(dialog.FileName)
        End Using
    End Sub

    Private Sub SaveProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveProjectToolStripMenuItem.Click
        SaveProject()
    End Sub

    Private Sub CloseProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClosePortfolioToolStripMenuItem.Click, ToolStripButton_Close.Click
        CloseProject()
    End Sub

#End Region

#Region "The host"

    ''' <summary>
    ''' Writes the design into the scenario: the saved data's nodes (the design's XML, its
    ''' customer, project, controllers and aggregates, a portable model) as the plug-in's state.
    ''' </summary>
    Public Sub SaveToHost()
        ' The first save builds the root node from the design; later saves write into the existing
        ' node so the scenario keeps one copy.
        If rootNode Is Nothing Then
            rootNode = sdsProject.createMyPortfolioDataNode(myPlugin)
        Else
            sdsProject.createMyPortfolioDataNode(myPlugin, rootNode)
        End If
        ' The whole node tree, serialized to XML, becomes the plug-in's state in the host.
        owner.SerializedPluginState = rootNode.toXML()
        SetStatus("Saved to My Portfolio")
    End Sub

    Private Sub Owner_SaveState(ByVal sender As Object, ByVal e As PluginShouldSaveStateEventArgs) Handles owner.SaveState
        SaveToHost()
    End Sub

    ''' <summary>
    ''' Both the host closing and the form closing stop the autosave; the null check lets either one
    ''' run first.
    ''' </summary>
    Private Sub Owner_Closing(ByVal sender As Object, ByVal e As PluginClosingEventArgs) Handles owner.Closing
        If autoSave IsNot Nothing Then autoSave.CloseAutoSave()
    End Sub

    Private Sub SaveToHost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles clCopyToMyPortfolio.Click, ToolStripButton_MyPortfolio.Click
        SaveToHost()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If autoSave IsNot Nothing Then autoSave.CloseAutoSave()
    End Sub

    ''' <summary>A change to the design makes it ready to be saved into the scenario.</summary>
    Private Sub Editor_Updated(ByVal sender As Object, ByVal e As EventArgs) Handles UserControl_FilersTree1.Updated, UserControl_Filers1.Updated,
            UserControl_DiskShelves_v31.Updated, UserControl_DiskAllocation1.Updated, UserControl_Aggregates1.Updated, UserControl_Flexvols1.Updated,
            UserControl_LUNs1.Updated, UserControl_iGroups1.Updated, UserControl_Hosts1.Updated, UserControl_CIFS1.Updated, UserControl_NFS1.Updated,
            UserControl_FCSwitch1.Updated, UserControl_Zoning1.Updated, UserControl_SnapMirror1.Updated, UserControl_SnapVault1.Updated,
            UserControl_OSSV1.Updated, UserControl_Assessment1.Updated, UserControl_VSeriesDisks1.Updated
        ' Any editor's Updated event tells the host there is unsaved plug-in state; SaveToHost is
        ' what actually writes it.
        owner.ReportPluginSavingState(True)
    End Sub

#End Region

#Region "Editors"

    Private Function ShowEditor(ByVal editor As Control) As Control
        ' The editor's direct Parent must be a TabPage; for any other parent the cast throws
        ' before the tab changes.
        TabControlAdv_Editors.SelectedTab = CType(editor.Parent, TabPage)
        Return editor
    End Function

    Private Sub ShowCluster(ByVal sender As Object, ByVal e As ShowControllerEventArgs) Handles UserControl_FilersTree1.ShowCluster, errorWarning.ShowCluster
        ShowEditor(UserControl_Filers1)
        ' The event ID is used as a ClusterID here, not a controller ID.
        UserControl_Filers1.Populate(sdsProject.FilerDS.StorageSystem.FindByClusterID(CInt(e.ID)))
    End Sub

    ''' <summary>No arguments add a controller; else the controller is found by hostname or ID.</summary>
    Private Sub ShowController(ByVal sender As Object, ByVal e As ShowControllerEventArgs) Handles UserControl_FilersTree1.ShowController, UserControl_ContainerSummary1.ShowController, errorWarning.ShowController
        ShowEditor(UserControl_Filers1)
        ' A missing argument means add, so the form is cleared instead of looked up.
        If e Is Nothing Then
            UserControl_Filers1.ClearForm()
            Return
        End If
        ' Only the chosen branch of If runs: ByName looks up the hostname, otherwise the ID is
        ' used. Either way the controller's storage system row fills the editor, so one editor
        ' shows the whole cluster.
        Dim filer As FilerDataSet.FilerRow = If(e.ByName, sdsProject.helper.GetFilerRowbyHostname(e.Controller), sdsProject.FilerDS.Filer.FindByFilerID(CInt(e.ID)))
        UserControl_Filers1.Populate(filer.StorageSystemRow)
    End Sub

    ''' <summary>An ID opens the aggregate; a controller (and name) starts a new one there.</summary>
    Private Sub ShowAggr(ByVal sender As Object, ByVal e As ShowAggrEventArgs) Handles UserControl_FilersTree1.ShowAggr, UserControl_Assessment1.ShowAggr, errorWarning.ShowAggr
        ShowEditor(UserControl_Aggregates1)
        ' Three cases: without a controller the ID opens an aggregate; with a controller and a
        ' name, that named aggregate opens; with only a controller, a new aggregate is started.
        If e.Controller Is Nothing Then
            UserControl_Aggregates1.Populate(sdsProject.FilerDS.Aggregate.FindByAggregateID(CInt(e.ID)))
        ElseIf e.AggrName IsNot Nothing Then
            ' First throws when the controller has no aggregate with that name.
            UserControl_Aggregates1.Populate(sdsProject.helper.GetFilerRowbyHostname(e.Controller).GetAggregateRows().First(Function(a) a.Name = e.AggrName))
        Else
            ' Clearing runs before the controller is set, so fields from the previously shown
            ' aggregate do not carry over.
            UserControl_Aggregates1.Button_Clear.PerformClick()
            UserControl_Aggregates1.Controller = e.Controller
        End If
    End Sub

    Private Sub ShowFlexVol(ByVal sender As Object, ByVal e As ShowFlexvolEventArgs) Handles UserControl_FilersTree1.ShowFlexVol, UserControl_Assessment1.ShowFlexVol, errorWarning.ShowFlexVol
        ShowEditor(UserControl_Flexvols1)
        If e.Controller Is Nothing Then
            UserControl_Flexvols1.Populate(sdsProject.FilerDS.FlexVol.FindByFlexVolID(CInt(e.FlexvolID)))
        Else
            ' A new volume is prepared on the given controller and aggregate; VolumeName is filled
            ' only when the event gives one.
            UserControl_Flexvols1.clearform()
            UserControl_Flexvols1.Controller = e.Controller
            UserControl_Flexvols1.Aggregate = e.AggrName
            If e.VolName IsNot Nothing Then UserControl_Flexvols1.VolumeName = e.VolName
        End If
    End Sub

    Private Sub ShowQtree(ByVal sender As Object, ByVal e As ShowQtreeEventArgs) Handles UserControl_FilersTree1.ShowQtree, UserControl_Assessment1.ShowQtree, errorWarning.ShowQtree
        ShowEditor(UserControl_QtreeEditor)
        ' ByName means add: the editor is cleared and then scoped to a controller and volume.
        ' Otherwise the ID opens an existing qtree.
        If e.ByName Then
            UserControl_QtreeEditor.Button_Clear.PerformClick()
            UserControl_QtreeEditor.Controller = e.Controller
            UserControl_QtreeEditor.Volume = e.Volume
        Else
            UserControl_QtreeEditor.Populate(sdsProject.FilerDS.Qtree.FindByQtreeID(CInt(e.ID)))
        End If
    End Sub

    Private Sub ShowLUN(ByVal sender As Object, ByVal e As ShowLUNEventArgs) Handles UserControl_FilersTree1.ShowLUN, UserControl_Assessment1.ShowLUN, errorWarning.ShowLUN
        ShowEditor(UserControl_LUNs1)
        ' Without a controller the LUN ID opens an existing LUN; with one, a new LUN is started in
        ' the volume and, if given, the qtree.
        If e.Controller Is Nothing Then
            UserControl_LUNs1.Populate(sdsProject.FilerDS.LUN.FindByLUNID(CInt(e.LUNID)))
        Else
            UserControl_LUNs1.Button_Clear.PerformClick()
            UserControl_LUNs1.Controller = e.Controller
            UserControl_LUNs1.VolumeName = e.VolName
            If e.Qtree IsNot Nothing Then UserControl_LUNs1.QtreeName = e.Qtree
        End If
    End Sub

    Private Sub ShowiGroup(ByVal sender As Object, ByVal e As ShowiGroupEventArgs) Handles UserControl_FilersTree1.ShowiGroup, errorWarning.ShowiGroup
        ShowEditor(UserControl_iGroups1)
        UserControl_iGroups1.Populate(sdsProject.FilerDS.iGroup.FindByiGroupID(CInt(e.iGroupID)))
    End Sub

    Private Sub ShowDisks(ByVal sender As Object, ByVal e As ShowDisksEventArgs) Handles UserControl_FilersTree1.ShowDisks, errorWarning.ShowDisks
        ShowEditor(UserControl_DiskAllocation1)
        ' Setting the selected ClusterID switches the allocation editor to that cluster instead of
        ' opening a single row.
        UserControl_DiskAllocation1.ComboBox_Controllers.SelectedValue = CInt(e.ClusterID)
    End Sub

    Private Sub ShowInterface(ByVal sender As Object, ByVal e As ShowInterfaceEventArgs) Handles UserControl_FilersTree1.ShowInterface
        ShowEditor(UserControl_Network1)
        ' VIFs and physical interfaces live in separate tables, so the node type chooses which
        ' table the ID is looked up in.
        If e.InterfaceType = NodeType.VIF Then
            UserControl_Network1.Populate(sdsProject.FilerDS.VIF.FindByVIF_ID(CInt(e.InterfaceID)))
        Else
            UserControl_Network1.Populate(sdsProject.FilerDS.NetworkInterface.FindByIfaceID(CInt(e.InterfaceID)))
        End If
    End Sub

    Private Sub ShowSummaryPanel(ByVal sender As Object, ByVal e As ShowSummaryPanelEventArgs) Handles UserControl_FilersTree1.ShowSummaryPanel, UserControl_Assessment1.ShowSummaryPanel
        UserControl_ContainerSummary1.showSummaryPanel(e.id, e.summaryPanel)
        ' Panel 2 is expanded and the menu item checked, so the menu matches a summary opened from
        ' a tree.
        SplitContainerAdv_Editors.Panel2Collapsed = False
        UserControl_ContainerSummary1.Show()
        SummaryToolStripMenuItem.Checked = True
    End Sub

    Private Sub Summary_Closed(ByVal sender As Object) Handles UserControl_ContainerSummary1.ShowSummaryChannelCheckedChanged
        ' When the summary control is closed, the menu check is cleared so the next click shows it
        ' again.
        SummaryToolStripMenuItem.Checked = False
    End Sub

    Private Sub Summary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SummaryToolStripMenuItem.Click
        ' The item's Checked state decides both together: unchecked collapses panel 2 and hides
        ' the summary.
        SplitContainerAdv_Editors.Panel2Collapsed = Not SummaryToolStripMenuItem.Checked
        UserControl_ContainerSummary1.Visible = SummaryToolStripMenuItem.Checked
    End Sub

    ''' <summary>A host ID opens the host; -1 starts a new one.</summary>
    Private Sub ShowHost(ByVal sender As Object, ByVal e As ShowHostEventArgs) Handles UserControl_SANTree1.ShowHost, errorWarning.ShowHost
        ShowEditor(UserControl_Hosts1)
        ' A negative ID, such as -1, starts a new host with the hostname field focused.
        If e.ID < 0 Then
            UserControl_Hosts1.Button_Host_Clear.PerformClick()
            UserControl_Hosts1.FocusHostnameField()
        Else
            UserControl_Hosts1.Populate(sdsProject.FilerDS.Host.FindByHostID(CInt(e.ID)))
        End If
    End Sub

    ''' <summary>An HBA ID opens the HBA; -1 starts a new one on the host.</summary>
    Private Sub ShowHBA(ByVal sender As Object, ByVal e As ShowHBAEventArgs) Handles UserControl_SANTree1.ShowHBA
        ShowEditor(UserControl_Hosts1)
        If e.ID < 0 Then
            ' For a new HBA the editor shows its host first, then focuses the HBA name field for
            ' entry.
            UserControl_Hosts1.Populate(sdsProject.FilerDS.Host.FindByHostID(CInt(e.HostID)))
            UserControl_Hosts1.FocusHBANameField()
        Else
            UserControl_Hosts1.PopulateHBA(sdsProject.FilerDS.HBA.FindByHBA_ID(CInt(e.ID)))
        End If
    End Sub

    Private Sub ShowHBAs(ByVal sender As Object, ByVal e As EventArgs) Handles UserControl_iGroups1.ShowHBAs
        ' The SAN trees tab is selected before its hosts tab, so the HBAs are visible when this
        ' returns.
        TabControlAdv_Trees.SelectedTab = TabPageAdv_SAN
        UserControl_SANTree1.ShowHostsTab()
    End Sub

    ''' <summary>The tab a control asks the project for, opened on the object or ready to add one.</summary>
    Private Sub Project_OpenTab(ByVal sender As Object, ByVal e As OpenTabEventArgs) Handles sdsProject.OpenTab
        ' Only AddItem counts as adding; every other mode opens the object with the given ID.
        Dim adding As Boolean = e.mode = OpenMode.AddItem
        Select Case e.TabName
            Case TabName.FilerCluster
                ShowEditor(UserControl_Filers1)
                UserControl_Filers1.Populate(sdsProject.FilerDS.Filer.FindByFilerID(CInt(e.ID)).StorageSystemRow)
            Case TabName.FilerDetail, TabName.ShelfStack
                ShowEditor(UserControl_DiskShelves_v31)
                If adding Then
                    UserControl_DiskShelves_v31.startAddStack(CInt(e.ID))
                ElseIf e.NodeType = NodeType.DiskShelf AndAlso e.TabName = TabName.FilerDetail Then
                    UserControl_DiskShelves_v31.populateStackInfo(sdsProject.FilerDS.DiskShelf.FindByDiskShelfID(CInt(e.ID)).StackID)
                Else
                    UserControl_DiskShelves_v31.populateStackInfo(e.ID)
                End If
            Case TabName.FCSwitchWin
                ShowEditor(UserControl_FCSwitch1)
                Select Case e.NodeType
                    Case NodeType.Switch
                        ' Ports have no add mode; switches and modules are either opened or
                        ' created.
                        If adding Then UserControl_FCSwitch1.PopulateAndAddSwitch() Else UserControl_FCSwitch1.PopulateSwitch(e.ID)
                    Case NodeType.SwitchModule
                        If adding Then UserControl_FCSwitch1.PopulateAndAddModule(e.ID) Else UserControl_FCSwitch1.PopulateModule(e.ID)
                    Case NodeType.SwitchPort
                        UserControl_FCSwitch1.PopulatePort(e.ID)
                End Select
            Case TabName.Interconnect_Editor
                ShowEditor(UserControl_FilerPorts1)
                ' The editor chooses by cluster, so the controller's ID is turned into its
                ' ClusterID.
                UserControl_FilerPorts1.ComboBox_Controllers.SelectedValue = sdsProject.FilerDS.Filer.FindByFilerID(CInt(e.ID)).ClusterID
            Case TabName.Zone
                ShowEditor(UserControl_Zoning1)
                If e.NodeType = NodeType.ZoneSet Then
                    If adding Then UserControl_Zoning1.PopulateAndAddZoneSet(e.ID) Else UserControl_Zoning1.Populate_ZoneSet(e.ID)
                ElseIf Not adding Then
                    UserControl_Zoning1.Populate_Zone(e.ID)
                ElseIf e.ID2 >= 0 Then
                    UserControl_Zoning1.PopulateAndAddZone(e.ID1, e.ID2)
                Else
                    UserControl_Zoning1.PopulateAndAddZone(e.ID1)
                End If
            Case TabName.Zoning, TabName.ZoningView
                ShowEditor(UserControl_Zoning1)
            Case TabName.ApplicationEditor
                ShowEditor(UserControl_Assessment1)
                UserControl_Assessment1.Populate(sdsProject.FilerDS.Application.FindByAppID(CInt(e.ID)))
        End Select
    End Sub

#End Region

#Region "Tools"

    ''' <summary>Runs the design check and lists its errors and warnings; a double-click opens the object.</summary>
    Public Sub RunErrorCheck()
        ' The check fills sdsProject.ErrDS, which the list form and the counts below both read.
        ErrorCheckEngine.ErrorCheckEngine.RunErrorCheck(sdsProject.FilerDS, sdsProject.ErrDS, Feature_Advanced)
        ' One list form is reused until the user closes it; a disposed form is replaced, since it
        ' cannot be shown again.
        If errorWarning Is Nothing OrElse errorWarning.IsDisposed Then errorWarning = New frmErrorWarning(sdsProject)
        errorWarning.Show(Me)
        errorWarning.Populate()
        ' The counts come from filtering on the ErrorWarning column; for example, 3 errors and 1
        ' warning give "3 errors, 1 warnings".
        SetStatus(sdsProject.ErrDS.List.Select("ErrorWarning = 'Error'").Length & " errors, " & sdsProject.ErrDS.List.Select("ErrorWarning = 'Warning'").Length & " warnings")
    End Sub

    Private Sub ErrorCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ErrorCheckToolStripMenuItem.Click, ToolStripButton_ErrorCheck.Click
        RunErrorCheck()
    End Sub

    Private Sub FindReplace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindReplaceToolStripMenuItem.Click
        ' The same reuse rule as the error list: at most one live find form.
        If findReplace Is Nothing OrElse findReplace.IsDisposed Then findReplace = New frmFindReplace()
        findReplace.Show(Me)
    End Sub

    ''' <summary>Find Next steps through the storage tree's matches, starting again after the last.</summary>
    Private Sub FindReplace_FindNext(ByVal sender As Object, ByVal e As FindReplaceEventArgs) Handles findReplace.findNextNode
        foundNodes = FindInStorageTree(e, False)
        If foundNodes.Count = 0 Then Return
        ' The index wraps, so with 3 matches an index of 2 moves to 0 and selection starts again
        ' at the first match.
        foundIndex = (foundIndex + 1) Mod foundNodes.Count
        UserControl_FilersTree1.TreeViewAdv_Storage.SelectedNode = foundNodes(foundIndex)
    End Sub

    Private Sub FindReplace_FindAll(ByVal sender As Object, ByVal e As FindReplaceEventArgs) Handles findReplace.findAllNode
        foundNodes = FindInStorageTree(e, True)
        ' The form receives the matching nodes themselves, not only how many there are.
        findReplace.findReplaceResult = foundNodes
        findReplace.displayDoneMessage(foundNodes.Count)
    End Sub

    Private Sub FindReplace_Replace(ByVal sender As Object, ByVal e As FindReplaceEventArgs) Handles findReplace.replace
        Dim selected As TreeNodeAdv = UserControl_FilersTree1.TreeViewAdv_Storage.SelectedNode
        ' The selection is replaced only if it still matches. matchCaseOption is passed inverted
        ' as an ignore-case flag, so an unticked Match Case compares without regard to case.
        If selected IsNot Nothing AndAlso ASPEN_Util.isTextMatch(e.txtFind, selected.Text, Not e.matchCaseOption, e.matchWholeOption) Then
            UserControl_FilersTree1.replaceNode(selected, e.txtFind, e.txtReplace, Not e.matchCaseOption)
        End If
        ' After a replacement, or with no match, the selection moves on to the next match.
        FindReplace_FindNext(sender, e)
    End Sub

    Private Sub FindReplace_ReplaceAll(ByVal sender As Object, ByVal e As FindReplaceEventArgs) Handles findReplace.replaceAll
        ' Replace All works from the same match list as Find Next, then reports how many nodes it
        ' touched.
        foundNodes = FindInStorageTree(e, False)
        UserControl_FilersTree1.replaceAll(foundNodes, e.txtFind, e.txtReplace, Not e.matchCaseOption)
        findReplace.displayDoneMessage(foundNodes.Count)
    End Sub

    Private Function FindInStorageTree(ByVal e As FindReplaceEventArgs, ByVal findAll As Boolean) As TreeNodeAdvCollection
        Dim tree As TreeViewAdv = UserControl_FilersTree1.TreeViewAdv_Storage
        ' With no selection the first root node is selected, since the search runs from the
        ' selected node; an empty tree gives an empty collection and a count of 0.
        If tree.SelectedNode Is Nothing AndAlso tree.Nodes.Count > 0 Then tree.SelectedNode = tree.Nodes(0)
        If tree.SelectedNode Is Nothing Then Return New TreeNodeAdvCollection()
        ' lookin is cast to NodeType, which limits the search to one kind of node.
        Return UserControl_FilersTree1.findNodesByTextAndType(e.txtFind, CType(e.lookin, NodeType), Not e.matchCaseOption, e.matchWholeOption, findAll)
    End Function

    ''' <summary>Saved options are kept under the user's registry key and read at the next start.</summary>
    Private Sub Options_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsToolStripMenuItem.Click, ToolStripButton_Options.Click
        ' A new form on each open, held in the WithEvents field so its OptionUpdated event reaches
        ' the handler below.
        options = New frmOptions()
        options.ShowDialog(Me)
    End Sub

    Private Sub Options_OptionUpdated(ByVal sender As Object) Handles options.OptionUpdated
        ' Every key in SettingDefaults is written from the current settings, so the registry
        ' receives exactly the names the constructor reads back.
        For Each setting As String In SettingDefaults().Keys
            options.SetRegValue(setting, ASPEN_Settings(setting))
        Next
    End Sub

    ''' <summary>The ASUP wizard, searching the ASUP repository too; an accepted ASUP's systems join the design.</summary>
    Private Sub ImportAsup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportAsupToolStripMenuItem.Click
        ' The importer is disposed when the Using block ends, so its result is taken and loaded
        ' before then; a missing result imports nothing.
        Using importer As New frmAsupImporter() With {.SearchEnabled = True}
            If importer.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso importer.getAsupImportResult() IsNot Nothing Then
                sdsProject.loadASUPData(importer.getAsupImportResult())
                SetStatus("ASUP imported")
            End If
        End Using
    End Sub

    Private Sub ImportExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportExcelToolStripMenuItem.Click
        Using dialog As New Windows.Forms.OpenFileDialog() With {.Filter = "Excel workbooks (*.xls;*.xlsx)|*.xls;*.xlsx"}
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then ImportExcelFile(dialog.FileName)
        End Using
    End Sub

    Public Sub ImportExcelFile(ByVal filename As String)
        Call New ImportExcel(sdsProject.FilerDS).ImportDataFromExcel(filename)
        ' InitComplete runs again so the editors pick up the imported systems.
        sdsProject.InitComplete()
        SetStatus("Imported " & Path.GetFileName(filename))
    End Sub

    Private Sub ExcelTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExcelTemplateToolStripMenuItem.Click
        Call New ImportExcel(sdsProject.FilerDS).ImportTemplate()
    End Sub

    Private Sub About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using about As New About_ASPEN()
            about.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "Output plug-ins"

    ''' <summary>The output plug-ins in the plug-in folder, all enabled; the Output menu runs them.</summary>
    Private Sub FindOutputPlugins()
        ' FindPlugins may return Nothing; the menu is built either way and is then left empty.
        Plugins = PluginServices.FindPlugins(ASPEN_Util.GetPluginDirectory(), "OutputPluginInterface")
        If Plugins IsNot Nothing Then
            ' Each scan enables every plug-in it finds, so earlier choices from the plug-in
            ' manager are reset.
            For i As Integer = 0 To Plugins.Length - 1
                Plugins(i).Enabled = True
            Next
        End If
        BuildOutputMenu()
    End Sub

    Private Sub BuildOutputMenu()
        ' Clearing first keeps rebuilt menus from doubling entries.
        OutputToolStripMenuItem.DropDownItems.Clear()
        If Plugins Is Nothing Then Return
        For Each plugin As PluginServices.AvailablePlugin In Plugins
            If Not plugin.Enabled Then Continue For
            ' Each enabled plug-in gets a fresh instance. Because output is declared inside the
            ' loop, each menu item's lambda captures its own instance.
            Dim output As Plugin_Interface.OutputPluginInterface = CType(PluginServices.CreateInstance(plugin), Plugin_Interface.OutputPluginInterface)
            OutputToolStripMenuItem.DropDownItems.Add(output.Name, My.Resources.Resources.output, Sub() RunOutput(output))
        Next
    End Sub

    Public Sub RunOutput(ByVal output As Plugin_Interface.OutputPluginInterface)
        ' The plug-in receives the whole project; the status reports completion only if Run
        ' returns without throwing.
        output.Run(sdsProject)
        SetStatus(output.Name & " done")
    End Sub

    ''' <summary>Lists the plug-ins; the Enabled column chooses those the Output menu offers, Rescan looks again.</summary>
    Private Sub PluginManager_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PluginManagerToolStripMenuItem.Click
        Using manager As New Dialog_PluginMgr()
            ' The grid is filled in the order of Plugins, so row i describes Plugins(i), which the
            ' OK branch relies on.
            Dim fill As Action = Sub()
                                     manager.DataGridView1.Rows.Clear()
                                     If Plugins Is Nothing Then Return
                                     For Each plugin As PluginServices.AvailablePlugin In Plugins
                                         Dim output As Plugin_Interface.OutputPluginInterface = CType(PluginServices.CreateInstance(plugin), Plugin_Interface.OutputPluginInterface)
                                         ' The version is read from the plug-in's assembly file,
                                         ' and the Enabled column starts from the current state.
                                         manager.DataGridView1.Rows.Add(output.Name, Reflection.AssemblyName.GetAssemblyName(plugin.AssemblyPath).Version.ToString(), False, plugin.Enabled)
                                     Next
                                 End Sub
            ' Rescan searches the folder again, which re-enables every plug-in and rebuilds the
            ' menu, then refills the grid.
            AddHandler manager.Button_Rescan.Click, Sub()
                                                        FindOutputPlugins()
                                                        fill()
                                                    End Sub
            fill()
            If manager.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso Plugins IsNot Nothing Then
                For i As Integer = 0 To Plugins.Length - 1
                    ' Enabled is read back by row index from the ModuleEnabled column, which is
                    ' valid only while the rows still follow the order of Plugins.
                    Plugins(i).Enabled = CBool(manager.DataGridView1.Rows(i).Cells("ModuleEnabled").Value)
                Next
                BuildOutputMenu()
            End If
        End Using
    End Sub

#End Region

End Class
