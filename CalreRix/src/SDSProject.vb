Imports System.IO
Imports System.Diagnostics
Imports GaldaLor.Synergy.MyPortfolio.Model
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports GaldaLor.Synergy.Model.Portability
Imports GaldaLor.Synergy.Plugin.Interfaces

Public Class SDSProject

    ''' <summary>
    ''' Holds the whole loaded project; every load clears and refills this one dataset, and
    ''' DBHelper, SpaceCalculator and the portable-model code all work on it.
    ''' </summary>
    Public WithEvents FilerDS As FilerDataSet
    Public WithEvents ErrDS As ErrorList
    ''' <summary>
    ''' Set at the start of each load method and cleared at its end.
    ''' </summary>
    Public initializing As Boolean
    Public Const DEFAULT_CUST_NAME As String = "customerName"
    Public Const DEFAULT_PROJ_NAME As String = "projectName"
    Public OutputDir As String
    Public Event OpenTab(ByVal sender As Object, ByVal e As OpenTabEventArgs)
    Public Event InitializationComplete(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ProjectClosed(ByVal sender As Object, ByVal e As EventArgs)
    Public helper As DBHelper
    Private myMPProject As Project

    Public Property MPProject() As Project
        Get
            Return Me.myMPProject
        End Get
        Set(ByVal value As Project)
            Me.myMPProject = value
        End Set
    End Property

    ''' <summary>
    ''' Falls back in this order: the portfolio project's customer name, then the CompanyName of the
    ''' dataset's Project row when there is exactly one such row, else the placeholder constant.
    ''' Zero rows and several rows both give "customerName".
    ''' </summary>
    Public ReadOnly Property CustomerName() As String
        Get
            If myMPProject.CustomerName IsNot Nothing Then
                Return myMPProject.CustomerName
            ElseIf FilerDS.Project.Rows.Count = 1 Then
                Return DirectCast(FilerDS.Project.Rows(0), FilerDataSet.ProjectRow).CompanyName
            Else
                Return DEFAULT_CUST_NAME
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same fallback order as CustomerName, using the portfolio project's Name and then the row's
    ''' ProjectName, and ending at "projectName".
    ''' </summary>
    Public ReadOnly Property ProjectName() As String
        Get
            If myMPProject.Name IsNot Nothing Then
                Return myMPProject.Name
            ElseIf FilerDS.Project.Rows.Count = 1 Then
                Return DirectCast(FilerDS.Project.Rows(0), FilerDataSet.ProjectRow).ProjectName
            Else
                Return DEFAULT_PROJ_NAME
            End If
        End Get
    End Property

    Public Sub New()

        Me.initializing = False

        Me.FilerDS = New FilerDataSet()
        Me.ErrDS = New ErrorList()

        Me.initializing = False

        ' The helper is bound to this FilerDS instance, so it must be created after the dataset;
        ' loads refill the same object rather than replacing it, which keeps the binding valid.
        Me.helper = New DBHelper(FilerDS)

    End Sub

    ''' <summary>
    ''' Loads a project XML file, upgrades it in place and writes the upgraded data back to the same
    ''' file, and only after that checks constraints.
    ''' </summary>
    Public Sub LoadProject(ByVal filename As String, ByVal plugin As IPlugin)

        Me.initializing = True

        SDS_Globals.addTreeLoadMilliSec = 0

        Me.OutputDir = CStr(SDS_Globals.ASPEN_Settings("OutputPath"))

        ' load data into dataset (XML)
        Me.FilerDS.Clear()

        ' Constraints are off while reading and fixing, so rows can arrive in any order and the
        ' fixes can pass through states that break keys or relations.
        Me.FilerDS.EnforceConstraints = False

        Dim w As Stopwatch = New Stopwatch()
        w.Start()

        ' carry out in-place upgrades on the dataset

        Me.FilerDS.ReadXml(ASPEN_Util.FixFileName(filename))
        ' The fixes run before the save, so the rewritten file holds the upgraded data; the save
        ' also happens while constraints are still off, so the file is written even when the later
        ' constraint check fails.
        DataSet_Fixes.DoDataSetFixes(FilerDS, plugin)

        'Now save the project file so it is updated and hopefully improved :)
        ' A file that cannot be written back, a read-only or locked one, still opens.
        Try
            Save_Project_File(filename)
        Catch ex As Exception

        End Try

        Try
            ' Turning constraints back on checks every row at once and throws if any row breaks a
            ' key or relation; the catch shows one message box per row with an error and lets the
            ' load continue.
            Me.FilerDS.EnforceConstraints = True
        Catch ex As Exception
            For Each tbl As DataTable In Me.FilerDS.Tables
                If tbl.HasErrors Then
                    For Each row As DataRow In tbl.Rows
                        If row.HasErrors Then
                            MsgBox("Error in Table: " & tbl.TableName & " with row error: " & row.RowError)
                        End If
                    Next
                End If
            Next
        End Try

        ' Marks every loaded and fixed row as unchanged, so change tracking afterwards sees only
        ' edits made after the load.
        Me.FilerDS.AcceptChanges()

        w.Stop()

        Me.initializing = False

    End Sub

    ''' <summary>
    ''' Follows the same load sequence as the file overload but reads XML from memory. It saves only
    ''' if a Project row exists, and then to a stand-alone path built from the customer and project
    ''' names rather than to a path given by the caller.
    ''' </summary>
    Public Sub LoadProject(ByVal memStream As MemoryStream, ByVal plugin As IPlugin)

        Me.initializing = True

        SDS_Globals.addTreeLoadMilliSec = 0

        Me.OutputDir = CStr(SDS_Globals.ASPEN_Settings("OutputPath"))

        ' load data into dataset (XML)
        Me.FilerDS.Clear()

        Me.FilerDS.EnforceConstraints = False

        Dim w As Stopwatch = New Stopwatch()
        w.Start()

        ' carry out in-place upgrades on the dataset

        Me.FilerDS.ReadXml(memStream)
        DataSet_Fixes.DoDataSetFixes(FilerDS, plugin)

        w.Stop()

        Try
            Me.FilerDS.EnforceConstraints = True
        Catch ex As Exception
            For Each tbl As DataTable In Me.FilerDS.Tables
                If tbl.HasErrors Then
                    For Each row As DataRow In tbl.Rows
                        If row.HasErrors Then
                            MsgBox("Error in Table: " & tbl.TableName & " with row error: " & row.RowError)
                        End If
                    Next
                End If
            Next
        End Try

        Me.FilerDS.AcceptChanges()

        ' stand-alone case
        'Use the old style save path from the customerName and ProjectName to avoid having to rewrite the save project file routines.
        If FilerDS.Project.Rows.Count > 0 Then
            ' The path is the directory from GenerateSaveDirStandAlone followed by the file name
            ' from GenerateSaveFileName; both take CustomerName and ProjectName, so they follow
            ' those properties' fallbacks.
            ' A copy that cannot be written there does not stop the load.
            Try
                Save_Project_File(ASPEN_Util.GenerateSaveDirStandAlone(CustomerName, ProjectName) & ASPEN_Util.GenerateSaveFileName("", CustomerName, ProjectName, ""))
            Catch ex As Exception

            End Try
        End If

        Me.initializing = False

    End Sub

    ''' <summary>
    ''' Fills the dataset from a portable model instead of XML; no dataset fixes run and nothing is
    ''' saved.
    ''' </summary>
    Public Function LoadProject(ByVal pmSource As PortableModel) As Boolean

        Me.initializing = True

        SDS_Globals.addTreeLoadMilliSec = 0

        Me.OutputDir = CStr(SDS_Globals.ASPEN_Settings("OutputPath"))

        ' load data into dataset (XML)
        Me.FilerDS.Clear()

        Me.FilerDS.EnforceConstraints = False

        Dim w As Stopwatch = New Stopwatch()
        w.Start()

        Dim result As Boolean

        'Clone portable model into SDS FilerDataSet
        Dim pmUtils As New PortableModelUtils

        ' The third argument is False here, while loadASUPData calls the same clone with True.
        result = pmUtils.ClonePortableModel(pmSource, FilerDS, False)

        ' Constraint checking and AcceptChanges run only on success. After a failed clone,
        ' constraints stay off and the rows keep their change state, but initializing is still
        ' cleared and False is returned.
        If result = True Then   'it worked

            w.Stop()

            Try
                Me.FilerDS.EnforceConstraints = True
            Catch ex As Exception
                For Each tbl As DataTable In Me.FilerDS.Tables
                    If tbl.HasErrors Then
                        For Each row As DataRow In tbl.Rows
                            If row.HasErrors Then
                                MsgBox("Error in Table: " & tbl.TableName & " with row error: " & row.RowError)
                            End If
                        Next
                    End If
                Next
            End Try

            Me.FilerDS.AcceptChanges()

        End If
        Me.initializing = False
        Return result
    End Function

    ''' <summary>
    ''' Shared, so it works from a file without a loaded project. Only names ending in ".ads"
    ''' (case-sensitive) give a node; any other name returns Nothing. The raw file bytes go under
    ''' UserSelections and the two names under Results, the same layout that
    ''' createMyPortfolioDataNode builds from the dataset.
    ''' </summary>
    Public Shared Function createMyPortfolioDataNodeFromADSFile(ByVal myplugin As IPlugin, ByVal filename As String, ByVal custName As String, ByVal projName As String) As MyPortfolioDataRootNode
        Dim save_custName As String = ""

        If filename.EndsWith(".ads") Then

            Dim mpNodeFactory As MyPortfolioNodeFactory = MyPortfolioNodeFactory.Instance
            Dim mpDataRootNode As MyPortfolioDataRootNode = mpNodeFactory.createDataRootNode(myplugin)
            mpDataRootNode.Specifications.DatabaseSource = myplugin.Name
            Dim error_read As Boolean = False

            Dim custNameNode, projNameNode As MyPortfolioNode

            'add the ads file as byte data
            Dim data As Byte()
            Dim XML_filename As String = ""

            If Not SDS_Globals.Feature_Advanced Then
                error_read = True
            End If

            Dim fs As New IO.FileStream(filename, FileMode.Open, FileAccess.Read)
            ' With an upper bound of Length - 1 the array holds exactly Length bytes; an empty
            ' file gives an empty array, and the read loop never runs.
            ReDim data(fs.Length - 1)
            Dim numBytesToRead As Integer = CInt(fs.Length)
            Dim numBytesRead As Integer = 0
            Dim n As Integer
            ' FileStream.Read may return fewer bytes than requested, so the loop moves the offset
            ' on by each count; a zero return means end of file and ends the loop early.
            While (numBytesToRead > 0)
                n = fs.Read(data, numBytesRead, numBytesToRead)
                If n = 0 Then
                    Exit While
                End If
                numBytesRead += n
                numBytesToRead -= n
            End While
            fs.Close()
            mpNodeFactory.createByteDataNode(mpDataRootNode.UserSelections, "nodeSerializedData", 0, Nothing, "Serialized Data", data)
            'cust & project name
            custNameNode = mpNodeFactory.createDataNode(DirectCast(mpDataRootNode.Results, MyPortfolioNode), "NodeCustomerName", 0, "Customer Name", custName, custName)
            projNameNode = mpNodeFactory.createDataNode(DirectCast(mpDataRootNode.Results, MyPortfolioNode), "NodeProjectName", 0, "Project Name", projName, projName)

            'make adsbuilt = false so it won't save in asbuild folder
            mpDataRootNode.Specifications.DenySolutionAsBuilt = True
            mpDataRootNode.Specifications.DenyAuthoritative = True

            mpDataRootNode.Label = projName
            Return mpDataRootNode
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Rebuilds the whole portfolio tree from FilerDS. It adds the dataset serialized as XML bytes,
    ''' then the customer and project nodes, then one cluster node per storage system with its
    ''' filers and their aggregates, and last a fresh portable model.
    ''' </summary>
    Public Function createMyPortfolioDataNode(ByVal myplugin As IPlugin, ByVal mpRoot As MyPortfolioDataRootNode) As MyPortfolioDataRootNode

        Dim save_custName As String = ""

        Dim mpNodeFactory As MyPortfolioNodeFactory = MyPortfolioNodeFactory.Instance


        Dim save_CFMode As String = ""

        'create new root data node if one wasn't passed in
        If mpRoot Is Nothing Then
            mpRoot = mpNodeFactory.createDataRootNode(myplugin)
            mpRoot.Specifications.DatabaseSource = myplugin.Name
        Else
            ' When a root is reused, both branches are cleared first, so repeated calls replace
            ' the tree instead of adding duplicate nodes.
            mpRoot.UserSelections.Children.Clear()
            mpRoot.Results.Children.Clear()
        End If

        'add the ads file as byte data
        Dim data As Byte()
        Dim memstream As New MemoryStream
        ' WriteXml serializes the current dataset, so the byte node is a full snapshot in the same
        ' XML form that the MemoryStream overload of LoadProject reads.
        FilerDS.WriteXml(memstream)
        data = memstream.ToArray
        mpNodeFactory.createByteDataNode(mpRoot.UserSelections, "nodeSerializedData", 0, Nothing, "Serialized Data", data)


        'cust & project name
        Dim custNameNode As MyPortfolioNode = mpNodeFactory.createDataNode(DirectCast(mpRoot.Results, MyPortfolioNode), "NodeCustomerName", 0, "Customer Name", CustomerName, CustomerName)

        Dim save_SDSTool As String = String.Empty
        Dim projNameNode As MyPortfolioNode = mpNodeFactory.createDataNode(DirectCast(mpRoot.Results, MyPortfolioNode), "NodeProjectName", 0, "Project Name", ProjectName, ProjectName)

        'Loop through all entities to add them
        Dim ss As FilerDataSet.StorageSystemRow
        Dim filer As FilerDataSet.FilerRow

        Dim save_ClusterName As String
        Dim sc As SpaceCalculator
        Dim aggr As FilerDataSet.AggregateRow

        Dim filerName As String
        Dim serialNumber As String = ""
        Dim ClusterNameNode, filerNameNode As MyPortfolioNode

        For Each ss In FilerDS.StorageSystem.Rows

            ' This variable holds the serial number, not a customer name; it is reset here once
            ' per storage system.
            save_custName = ""

            'save the cluster name used for the cluster node text
            save_ClusterName = ss.ClusterName

            ' Cluster nodes hang off the project node and are keyed "Node" plus the cluster name,
            ' so cluster C1 gives "NodeC1".
            ClusterNameNode = mpNodeFactory.createDataNode(projNameNode, "Node" + save_ClusterName, 16, Nothing, save_ClusterName, Nothing)

            'Loop through all the filers for this storageSystem
            If ss.GetFilerRows.Length <> 0 Then
                ' Each filer node gets child nodes for model, version, an optional serial number,
                ' CF mode, disk ownership, location, and one node per aggregate.
                For Each filer In ss.GetFilerRows

                    filerName = filer.Hostname
                    save_custName = ""

                    filerNameNode = mpNodeFactory.createDataNode(ClusterNameNode, "NodeFilerName", 1, "Filer", filerName, Nothing)
                    mpNodeFactory.createDataNode(filerNameNode, "NodeModelName", 0, "Model", filer.Model, Nothing)
                    mpNodeFactory.createDataNode(filerNameNode, "NodeVersion", 0, "Version", filer.ONTAPVersion, Nothing)

                    If SDS_Globals.Feature_Advanced Then
                        'try to find serial number, if it is not available then just save a blank so the filer can be found in cluster
                        If filer.IsSerialNumberNull OrElse filer.SerialNumber = "" Then  'project loaded from database converted to xml
                            'flag a problem unless it is an entry vseries
                            If Not filer.Model Like "FAS20*0" Then
                                ' Like treats * as any run of characters, so a model that starts
                                ' with FAS20 and ends with 0 skips this clearing.
                                save_custName = String.Empty
                            End If
                        Else
                            save_custName = filer.SerialNumber
                        End If

                        ' A serial-number node is written only when the held value is still
                        ' non-blank after trimming.
                        If save_custName.Trim() <> String.Empty Then
                            mpNodeFactory.createDataNode(filerNameNode, "NodeSerialNumber", 0, "Serial Number", save_custName, save_custName)
                        End If
                    End If


                    ' A null CFMode becomes an empty string, so every filer gets a CF Mode node
                    ' even when the column is unset.
                    If filer.IsCFModeNull Then
                        save_CFMode = String.Empty
                    Else
                        save_CFMode = filer.CFMode
                    End If
                    mpNodeFactory.createDataNode(filerNameNode, "NodeCFMode", 0, "CF Mode", save_CFMode, save_CFMode)

                    ' Disk ownership is passed straight from the row; the location node that
                    ' follows joins cabinet and slot, so cabinet 2 and slot 5 give "Cabinet 2 Slot
                    ' 5".
                    mpNodeFactory.createDataNode(filerNameNode, "NodeSoftwareDiskOwnership", 0, "SoftwareDiskOwnership", filer.SoftwareDiskOwnership, Nothing)

                    'add location for grouping in tree
                    mpNodeFactory.createDataNode(filerNameNode, "NodeLocation", 0, "Location", "Cabinet " & filer.Cabinet & " Slot " & filer.CabinetSlot, Nothing)

                    'Add aggregates
                    If filer.GetAggregateRows().Length > 0 Then
                        'version of AggrNode that lists usable size (to avoid having to scroll in browser)
                        'begin with a SpaceCalculator that will eliminate duplicate msgs about free space over 2 TB

                        sc = New SpaceCalculator(FilerDS)
                        ' One SpaceCalculator is created for each filer that has aggregates and is
                        ' shared by all of that filer's aggregates. The size is formatted with F0,
                        ' so 1234.6 becomes "1235 GiB", and the node, labelled with the aggregate
                        ' name, reads "Usable Space 1235 GiB".
                        For Each aggr In filer.GetAggregateRows()
                            'loop through aggregate for other filer, obtaining unique msgs thru sc object
                            save_SDSTool = String.Format("{0:F0} GiB", sc.AggrUsableSize(aggr, "GB"))
                            mpNodeFactory.createDataNode(filerNameNode, "NodeAggr", 6, aggr.Name, "Usable Space " & save_SDSTool, Nothing)
                        Next
                    End If

                Next
            End If
        Next

        Dim pmUtils As New PortableModelUtils

        ' Any earlier model on the root is cleared before a new one is built from the same
        ' dataset, so the portable model matches the serialized XML added above.
        If mpRoot.Model IsNot Nothing Then mpRoot.Model.Clear()

        mpRoot.Model = pmUtils.CreatePortableModelNode(FilerDS)

        Return mpRoot

    End Function

    ''' <summary>
    ''' Always starts from a new root, so the clearing branch of the two-argument overload runs on
    ''' empty children and the result is an entirely fresh tree.
    ''' </summary>
    Public Function createMyPortfolioDataNode(ByVal myplugin As IPlugin) As MyPortfolioDataRootNode
        Dim mpNodeFactory As MyPortfolioNodeFactory = MyPortfolioNodeFactory.Instance
        Dim root As MyPortfolioDataRootNode = mpNodeFactory.createDataRootNode(myplugin)
        root.Specifications.DatabaseSource = myplugin.Name
        Return Me.createMyPortfolioDataNode(myplugin, root)
    End Function

    ''' <summary>
    ''' Creates the target folder if needed, copies an existing file aside with MakeBackupCopy
    ''' before overwriting it, then writes the dataset as XML. A failure to write throws, so the
    ''' caller does not go on as if the project were saved.
    ''' </summary>
    Public Sub Save_Project_File(ByVal filename As String)

        Try
            CheckPath(ASPEN_Util.FixFileName(filename))
            If File.Exists(ASPEN_Util.FixFileName(filename)) Then
                ASPEN_Util.MakeBackupCopy(filename, CStr(SDS_Globals.ASPEN_Settings("OutputPath")), Me.CustomerName, Me.ProjectName)
            End If

            FilerDS.WriteXml(ASPEN_Util.FixFileName(filename))
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ' Ensures that the output path (for backups, reports and project files) exists   
    Private Sub CheckPath(ByVal filename As String)

        ' Directory.CreateDirectory creates every missing level of the path in one call; a Nothing
        ' name only shows a message and creates nothing.
        If Not filename Is Nothing Then
            Dim dirPath As String = Path.GetDirectoryName(ASPEN_Util.FixFileName(filename))
            Dim baseFileName As String = Path.GetFileName(ASPEN_Util.FixFileName(filename))

            If Not Directory.Exists(dirPath) Then          ' if the necessary subdirectories do not exist, create them
                Directory.CreateDirectory(dirPath)
            End If
        Else
            MsgBox("Filename does not defined for this project")
        End If

    End Sub

    ''' <summary>
    ''' Chooses one of three event payloads. A real node type with ID1 of zero or more in Populate
    ''' mode sends only ID1. A real node type in AddItem mode sends all three IDs, which may still
    ''' be -1. Anything else, including every call with NodeType.Other, sends only the tab name.
    ''' </summary>
    Public Sub raiseOpenTab(ByVal TabName As SDS_Globals.TabName, Optional ByVal NodeType As SDS_Globals.NodeType = SDS_Globals.NodeType.Other, Optional ByVal Mode As SDS_Globals.OpenMode = SDS_Globals.OpenMode.Populate, Optional ByVal ID1 As Long = -1, Optional ByVal ID2 As Long = -1, Optional ByVal ID3 As Long = -1)

        If NodeType <> SDS_Globals.NodeType.Other AndAlso ID1 >= 0 AndAlso Mode = SDS_Globals.OpenMode.Populate Then
            RaiseEvent OpenTab(Me, New OpenTabEventArgs(TabName, NodeType, ID1))
        ElseIf NodeType <> SDS_Globals.NodeType.Other AndAlso Mode = SDS_Globals.OpenMode.AddItem Then
            RaiseEvent OpenTab(Me, New OpenTabEventArgs(TabName, NodeType, ID1, ID2, ID3))
        Else
            RaiseEvent OpenTab(Me, New OpenTabEventArgs(TabName))
        End If

    End Sub

    Public Sub InitComplete()

        ' Raised with Nothing as both sender and args, so handlers must not rely on either.
        RaiseEvent InitializationComplete(Nothing, Nothing)

    End Sub

    Public Sub CloseProject()

        ' Clears both datasets in place rather than replacing them, so the helper and the
        ' WithEvents bindings stay attached to the same objects.
        Me.FilerDS.Clear()
        Me.ErrDS.Clear()

        Me.initializing = False

        RaiseEvent ProjectClosed(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Stamps the project row with the running plugin's major.minor version, so version 5.2 gives
    ''' "5.2", and writes only when the stored value is null or different. AcceptChanges on that row
    ''' keeps the stamp from showing as a pending edit.
    ''' </summary>
    Private Sub updateProjectSDSVersionNumber(ByVal filerData As FilerDataSet, ByVal prow As FilerDataSet.ProjectRow)

        If prow IsNot Nothing Then
            Dim projectSDSVersion As Object = getSDSVersion()

            If prow.IsSDSVersionNumberNull OrElse prow.SDSVersionNumber <> projectSDSVersion Then
                prow.SDSVersionNumber = CStr(projectSDSVersion)
                prow.AcceptChanges()
            End If
        End If

    End Sub

    Private Function getSDSVersion() As String

        Dim versionMajor As Integer = SDS_Globals.myPlugin.Version.Major
        Dim versionMinor As Integer = SDS_Globals.myPlugin.Version.Minor

        Dim version As String = CStr(versionMajor) + "." + CStr(versionMinor)

        Return version

    End Function

    ''' <summary>
    ''' Clones a portable model into the current dataset with the True flag, without clearing it
    ''' first or turning constraints off. It raises InitializationComplete whatever the clone
    ''' returns.
    ''' </summary>
    Public Function loadASUPData(ByVal pModel As PortableModel) As Boolean

        Me.initializing = True

        'Clone portable model into SDS FilerDataSet
        Dim pmUtils As New PortableModelUtils

        Dim result = pmUtils.ClonePortableModel(pModel, FilerDS, True)
        Me.initializing = False         ' must be here as write-back logic in ToolStripPanelTop will not kick in unless this flag is cleared

        RaiseEvent InitializationComplete(Nothing, Nothing)

        Return result

    End Function

End Class
