Imports System.IO
Imports Aspose.Cells

''' <summary>
''' Turns the worksheets of an import workbook into rows of the shared FilerDataSet. Each sheet is
''' read into a DataTable, and each row is checked for required columns and known parents. The row
''' either updates a matching record or adds a new one. Rows that fail a check go to the warning
''' list instead of stopping the import.
''' </summary>
Public Class ImportExcel
    ''' <summary>
    ''' One Workbook instance is reused for every call to ImportDataFromExcel. Open reloads it from
    ''' the chosen file each time.
    ''' </summary>
    Private objWorkbook As Workbook = New Workbook()
    ''' <summary>
    ''' Holds the warning lines built by MessageLog. They are joined and shown in a single message
    ''' box once all sheets are processed.
    ''' </summary>
    Private arrMessage As ArrayList = New ArrayList()
    ''' <summary>
    ''' Holds the FilerIDs, boxed as Integer, of controllers written by this import. A row on a
    ''' later sheet is accepted only when its controller is listed here. Otherwise it is logged as
    ''' "does not exists in the spreadsheet", even if the controller is already in the data set.
    ''' </summary>
    Private arrControllers As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the AggregateIDs written from the Aggregate sheet. ImportFlexVol accepts a volume only
    ''' when its aggregate's ID is listed here.
    ''' </summary>
    Private arrAggregates As ArrayList = New ArrayList
    ''' <summary>
    ''' Collects the iGroupID of every iGroup row inserted or updated from the iGroup sheet.
    ''' </summary>
    Private arriGroups As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the FlexVolIDs written from the Flexvol sheet. ImportQTree and ImportLUN accept a row
    ''' only when its volume's ID is listed here.
    ''' </summary>
    Private arrFlexVol As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the QtreeIDs written from the Qtree sheet. A LUN row that names a qtree is accepted
    ''' only when that qtree's ID is listed here.
    ''' </summary>
    Private arrQTree As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the HostIDs written from the Host sheet. ImportHBA accepts an HBA row only when its
    ''' host's ID is listed here.
    ''' </summary>
    Private arrHost As ArrayList = New ArrayList
    ''' <summary>
    ''' Each flag turns True after the first successful row of its sheet. ImportDataFromExcel reads
    ''' the flags to decide whether dependent sheets are imported at all.
    ''' </summary>
    Private IsControllerImported As Boolean
    Private IsDisksImported As Boolean
    Private IsAggregateImported As Boolean
    Private IsiGroupImported As Boolean
    Private IsFlexVolImported As Boolean
    Private IsHostImported As Boolean

    ''' <summary>
    ''' The planning data set that every imported row is written into. The caller's instance is
    ''' shared, so all changes are visible to the caller.
    ''' </summary>
    Private filerDS As FilerDataSet

    ''' <summary>
    ''' Built over the same data set, so its ID lookups see rows added earlier in this import.
    ''' </summary>
    Private dbHelper As DBHelper

    ''' <summary>
    ''' Keeps the caller's data set and creates the DBHelper that the import methods use for ID
    ''' lookups and name checks.
    ''' </summary>
    Public Sub New(ByRef filerDS As FilerDataSet)

        Me.filerDS = filerDS
        dbHelper = New DBHelper(filerDS)
    End Sub

#Region "Import from Excel"
    ''' <summary>
    ''' Imports every known sheet of the workbook at FileName in the order the sheets appear.
    ''' Afterwards it shows the elapsed time and any warnings, then accepts all data set changes. A
    ''' file that cannot be read, or that lacks an expected column, ends with a message box instead
    ''' of an exception.
    ''' </summary>
    Public Sub ImportDataFromExcel(ByVal FileName As String)
        If objWorkbook Is Nothing Then
            objWorkbook = New Workbook()
        End If
        arrMessage = New ArrayList()
        arrControllers = New ArrayList
        arrAggregates = New ArrayList
        arriGroups = New ArrayList
        arrFlexVol = New ArrayList
        arrQTree = New ArrayList
        arrHost = New ArrayList
        ' Times the whole import. The duration is reported in seconds once all sheets are done.
        Dim ts As System.Diagnostics.Stopwatch = New System.Diagnostics.Stopwatch()
        ts.Start()
        Try
            ' Throws IOException when the file cannot be read, for example while it is open
            ' elsewhere. The first Catch handles that case.
            objWorkbook.Open(FileName)
            Dim SheetCount As Object = objWorkbook.Worksheets.Count
            Dim sheet As Worksheet

            ' Resets the gating flags so that a sheet's prerequisites must be met again within
            ' this workbook.
            IsControllerImported = False
            IsDisksImported = False
            IsAggregateImported = False
            IsiGroupImported = False
            IsFlexVolImported = False
            IsHostImported = False
            ' Sheets are handled in workbook order, not dependency order. If a Flexvol sheet comes
            ' before the Aggregate sheet, IsAggregateImported is still False when Flexvol is
            ' reached, so that sheet is skipped without a warning.
            For Each sheet In objWorkbook.Worksheets

                ' The Controller sheet has no prerequisite. Every other storage sheet needs at
                ' least one controller imported before it is reached.
                If sheet.Name = "Controller" Then
                    ImportControllers(sheet)
                    If Not IsControllerImported Then MessageLog("No Controller imported")
                ElseIf sheet.Name = "Disks" Then
                    ' Disks rows need controllers already imported, because each shelf is attached
                    ' to the cluster of a controller listed in arrControllers.
                    If IsControllerImported Then
                        ImportDisks(sheet)
                        If Not IsDisksImported Then MessageLog("No Disk imported")
                    End If

                ElseIf sheet.Name = "Aggregate" Then
                    If IsControllerImported Then
                        ImportAggregate(sheet)
                        If Not IsAggregateImported Then MessageLog("No Aggregate imported")
                    End If

                ElseIf sheet.Name = "Flexvol" Then
                    ' Volumes need both a controller and an aggregate. Each volume row is checked
                    ' against arrControllers and arrAggregates.
                    If IsControllerImported AndAlso IsAggregateImported Then
                        ImportFlexVol(sheet)
                        If Not IsFlexVolImported Then MessageLog("No FlexVol imported")
                    End If
                ElseIf sheet.Name = "Qtree" Then
                    ' Qtrees sit on imported volumes. No "none imported" warning is logged for
                    ' this sheet.
                    If IsControllerImported AndAlso IsAggregateImported AndAlso IsFlexVolImported Then
                        ImportQTree(sheet)
                    End If
                ElseIf sheet.Name = "iGroup" Then
                    ' iGroups need only a controller.
                    If IsControllerImported Then
                        ImportiGroup(sheet)
                        If Not IsiGroupImported Then MessageLog("No iGroup imported")
                    End If

                ElseIf sheet.Name = "LUN" Then
                    ' A LUN needs an imported controller and volume. A qtree check is added only
                    ' when its Qtree cell is filled.
                    If IsControllerImported AndAlso IsAggregateImported AndAlso IsFlexVolImported Then
                        ImportLUN(sheet)
                    End If
                ElseIf sheet.Name = "Host" Then
                    ' Hosts do not depend on any storage sheet and are always imported when the
                    ' sheet is present.
                    ImportHost(sheet)
                    If Not IsHostImported Then MessageLog("No Host imported")

                ElseIf sheet.Name = "HBA" Then
                    ' HBAs are attached to hosts, so this sheet is skipped unless the Host sheet
                    ' already imported at least one host.
                    If IsHostImported Then
                        ImportHBA(sheet)
                    End If
                End If
            Next
            ' Each stored message already ends in vbNewLine, so plain concatenation gives one
            ' warning per line. The first line is the header added by MessageLog.
            Dim strMessage As String = ""
            For Each str As String In arrMessage
                strMessage &= str
            Next

            ts.Stop()
            ' ElapsedMilliseconds / 1000.0 gives seconds as a Double. For example, 2500 ms is
            ' shown as 2.5.
            MsgBox("Import completed in: " & ts.ElapsedMilliseconds / 1000.0, , "Excel Import Completed")
            If strMessage <> "" Then MsgBox(strMessage, MsgBoxStyle.Information, "Warning(s)")
            ' Commits every pending change in the data set, so rows added or edited during the
            ' import stop being marked Added or Modified.
            filerDS.AcceptChanges()


        Catch exIO As IOException
            ' Reached when Open cannot read the file. Nothing from the workbook has been imported
            ' at this point.
            MsgBox("Unable to read the file :" & FileName & ". If it is opened now, close it first and re-import it.", MsgBoxStyle.Information, "Import Error")

        Catch ex As ArgumentException
            ' Accessing a DataRow column that does not exist throws ArgumentException, so a sheet
            ' missing an expected header lands here. Sheets processed before that point keep their
            ' imported rows.
            MsgBox("Invalid template for Importing SDS data, Please download the template from  Storage Design Studio -> Excel Import/Output -> Download Excel Import Template and re-import the data.", MsgBoxStyle.Information, "Import Error")
        End Try
    End Sub

    ''' <summary>
    ''' Creates or updates a StorageSystem row plus one Filer row for the controller and, when
    ''' Cluster Partner is filled, a second Filer row for the partner. It then builds ports,
    ''' interfaces and vfiler0 for each controller and records their FilerIDs in arrControllers.
    ''' </summary>
    Private Sub ImportControllers(ByVal sheet As Worksheet)

        ' MaxDataRow is the zero-based index of the last used row. The header sits at index 1, so
        ' a value of 1 means the sheet has a header and no data.
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        ' Exports from row 1, column 1 (zero-based). That row supplies the column names, so data
        ' rows start at index 2. MaxDataRow rows starting at index 1 reach exactly the last used
        ' row.
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        ' rowNo counts data rows from 1 and is used only in warning text.
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim controller As String = dr("Hostname").ToString()
            Dim partner As String = dr("Cluster Partner").ToString()
            Dim model As String = dr("Model").ToString()
            Dim ontapVer As String = dr("ONTAP Version").ToString()
            ' Hostname, Model and ONTAP Version are required. Cluster Partner is optional, and a
            ' blank partner makes a single controller.
            If controller <> "" AndAlso model <> "" AndAlso ontapVer <> "" Then
                ' A controller whose hostname already exists is updated in place along with its
                ' storage system row, rather than added a second time.
                Dim drsController() As FilerDataSet.FilerRow = filerDS.Filer.Select("HostName = '" & controller & "'")
                Dim drController As FilerDataSet.FilerRow
                Dim drPartner As FilerDataSet.FilerRow
                Dim drStorageSystem As FilerDataSet.StorageSystemRow
                Dim ClusterID As UInteger
                Dim IsNewController As Boolean = False
                ' Platform data for the model is fetched before the model is validated. It is used
                ' later only for the partner's slot choice.
                Dim ClusterModel As GaldaLor.Synergy.Data.DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(model)

                ' The existing path opens edits on both rows. EndEdit is called later on the same
                ' rows.
                If drsController.Length >= 1 Then
                    drController = drsController(0)
                    drStorageSystem = filerDS.StorageSystem.FindByClusterID(drController.ClusterID)

                    drStorageSystem.BeginEdit()
                    drController.BeginEdit()
                    IsNewController = False
                Else
                    ' New rows are built detached. Their FilerID and ClusterID are read before
                    ' they are added to their tables.
                    drStorageSystem = filerDS.StorageSystem.NewStorageSystemRow
                    drController = filerDS.Filer.NewFilerRow()
                    IsNewController = True
                End If
                Dim dm As GaldaLor.Synergy.Data.DM = SynergyDataManager.getInstance.getDM()
                ' A model absent from the platform table makes the whole row a warning. Nothing
                ' for this row is written, including the partner.
                If dm.PlatformModel.Select("Name = '" & model & "'").Length = 0 Then
                    MessageLog("Tab 'Controller' Row(" & rowNo & ")-> Model " & model & " does not exists in the system")
                Else
                    Dim bHaClustered As Boolean = False
                    bHaClustered = IIf(partner <> "", True, False)
                    If bHaClustered Then
                        ' For an existing controller, the partner is found through the storage
                        ' system's PartnerFilerID. For a new controller, a fresh Filer row is
                        ' created.
                        If IsNewController Then drPartner = filerDS.Filer.NewFilerRow() Else drPartner = filerDS.Filer.FindByFilerID(drStorageSystem.PartnerFilerID)
                        drStorageSystem.Clustered = True
                        ' A pair is named "controller/partner". For example, "fas1" with partner
                        ' "fas2" gives the ClusterName "fas1/fas2".
                        drStorageSystem.ClusterName = controller & "/" & partner
                    Else
                        drStorageSystem.Clustered = False
                        drStorageSystem.ClusterName = controller

                    End If
                    ' Model and version also feed the tooltip built next. For ClusterName "a/b",
                    ' model "X" and version "V", the tooltip reads "a/b (XHA) - V". A single
                    ' controller gets "(X) - V".
                    drStorageSystem.Model = model
                    drStorageSystem.ONTAPVersion = ontapVer
                    '-- construct the tooltip.
                    drStorageSystem.ToolTip = drStorageSystem.ClusterName & " (" & drStorageSystem.Model & IIf(bHaClustered, "HA)", ")") & " - " & ontapVer

                    ' Copies the storage system's ClusterID, so both Filer rows written below
                    ' carry the same cluster.
                    If ClusterID <> drStorageSystem.ClusterID Then ClusterID = drStorageSystem.ClusterID

                    Dim PrimaryFilerID As UInteger
                    ' The row's own FilerID becomes the storage system's primary. For a new row,
                    ' this ID is read before AddFilerRow.
                    PrimaryFilerID = drController.FilerID
                    drStorageSystem.PrimaryFilerID = PrimaryFilerID

                    Dim PartnerFilerID As UInteger
                    If bHaClustered Then
                        ' Covers an existing single controller that now has a partner in the
                        ' sheet. The lookup then finds no row, so a new Filer row is created for
                        ' the partner.
                        If drPartner Is Nothing Then drPartner = filerDS.Filer.NewFilerRow()
                        PartnerFilerID = drPartner.FilerID
                        drStorageSystem.PartnerFilerID = PartnerFilerID
                    End If
                    ' The storage system row is added or committed before the Filer rows are
                    ' filled in.
                    If IsNewController Then
                        filerDS.StorageSystem.AddStorageSystemRow(drStorageSystem)
                    Else
                        drStorageSystem.EndEdit()
                    End If
                    drController.Hostname = controller
                    drController.ClusterPartner = partner
                    drController.Clustered = bHaClustered
                    drController.Model = model
                    drController.ONTAPVersion = ontapVer
                    drController.ClusterID = ClusterID
                    ' The controller always goes in cabinet 1, slot 18. Only the partner's
                    ' placement varies with the model.
                    drController.Cabinet = 1
                    drController.CabinetSlot = 18

                    ' Software disk ownership is switched on exactly when the controller is part
                    ' of an HA pair.
                    drController.SoftwareDiskOwnership = bHaClustered
                    If IsNewController Then
                        filerDS.Filer.AddFilerRow(drController)
                    Else
                        drController.EndEdit()
                    End If
                    ' Stored as Integer because later checks call Contains with an Integer
                    ' FilerID. A boxed UInteger would never equal a boxed Integer.
                    arrControllers.Add(CInt(PrimaryFilerID))
                    IsControllerImported = True
                    ' MakePorts creates the default ipspace, and MakeVfiler0 needs that ipspace's
                    ' ID. This call order has to be kept.
                    MakePorts(drController)
                    MakeVfiler0(drController)
                    If bHaClustered Then
                        drPartner.Hostname = partner
                        drPartner.ClusterPartner = controller
                        drPartner.Clustered = bHaClustered
                        drPartner.Model = model
                        drPartner.ONTAPVersion = ontapVer
                        drPartner.ClusterID = ClusterID
                        ' Partner placement depends on the model's rack units. Above 3 units, the
                        ' partner goes in cabinet 2, slot 18.
                        Dim RackUnits As Long = dbHelper.GetControllerRackUnits(model)

                        If RackUnits > 3 Then
                            drPartner.Cabinet = 2
                            drPartner.CabinetSlot = 18
                        Else
                            drPartner.Cabinet = 1
                            ' For models of 3 units or fewer, the partner stays in cabinet 1. It
                            ' gets slot 0 when the platform flags a single-enclosure cluster, and
                            ' slot 21 otherwise.
                            If Not ClusterModel.IsSDS_SingleEnclosureClusterNull AndAlso CBool(ClusterModel.SDS_SingleEnclosureCluster) Then
                                drPartner.CabinetSlot = 0
                            Else
                                drPartner.CabinetSlot = 21
                            End If
                        End If
                        drPartner.SoftwareDiskOwnership = bHaClustered
                        If drPartner.RowState = DataRowState.Detached Then
                            filerDS.Filer.AddFilerRow(drPartner)
                        Else
                            drPartner.EndEdit()
                        End If
                        arrControllers.Add(CInt(PartnerFilerID))
                        MakePorts(drPartner)
                        MakeVfiler0(drPartner)
                    End If
                End If

            Else
                ' Lists every blank required column in one line. For example, a row with no Model
                ' and no ONTAP Version logs "Tab 'Controller' Row(3)-> 'Model' 'ONTAP Version' is
                ' missing".
                MessageLog("Tab 'Controller' Row(" & rowNo & ")-> " & IIf(controller = "", "'Controller' ", "") & IIf(model = "", "'Model' ", "") & IIf(ontapVer = "", "'ONTAP Version' ", "") & "is missing")
            End If
            rowNo += 1
        Next

    End Sub


    ''' <summary>
    ''' Adds DiskShelf rows to the cluster of an imported controller, one row per shelf. Before
    ''' that, it checks that the disk size is offered for the shelf type and that the controller
    ''' supports DS4243 or DS2246 shelves.
    ''' </summary>
    Private Sub ImportDisks(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim controller = dr("Controller").ToString()
            Dim diskSize = dr("Disk Size").ToString()
            Dim shelf = dr("Shelf Type").ToString()
            Dim numShelf = dr("Number of Shelves").ToString()
            Dim shelfDisk = dr("Disks Per Shelf").ToString()

            If controller <> "" AndAlso diskSize <> "" AndAlso shelf <> "" AndAlso numShelf <> "" AndAlso shelfDisk <> "" Then
                ' The controller must exist in the data set and also have been imported from this
                ' workbook. Each case has its own warning text.
                If filerDS.Filer.Select("HostName = '" & controller & "'").Length > 0 Then
                    Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(controller)
                    If arrControllers.Contains(filerId) Then
                        ' Any exception in this block, such as a non-numeric shelf count, ends the
                        ' row and logs a warning.
                        Try
                            Dim numDisk As Long = 0
                            Dim drNewDiskShelf As FilerDataSet.DiskShelfRow

                            Dim i As Long

                            Dim diskCount As Long = 0
                            Dim dvDriveInfo As DataView = New DataView
                            Dim drFiler = filerDS.Filer.FindByFilerID(filerId)
                            ' Loads the drive options for this controller's model, ONTAP version
                            ' and shelf type.
                            dvDriveInfo = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(drFiler.Model, drFiler.ONTAPVersion, shelf)


                            '--get the list of supported Disks Per Shelf for this shelf type
                            '--get rows with matching bay count.
                            dvDriveInfo.RowFilter = "SDS_DriveName not like '144SAS'"

                            Dim IsdiskSizeValid As Boolean = False

                            ' Scans the rows passing the view's filter for an SDS_DriveName
                            ' equal to the Disk Size text, compared exactly as strings.
                            For Each drr As DataRowView In dvDriveInfo
                                '-- for each diskover. find if the disksize is matchign with the row id.
                                If drr("SDS_DriveName").ToString() = diskSize Then
                                    IsdiskSizeValid = True

                                End If
                            Next
                            ' Continue For moves straight to the next DataRow, so rowNo is
                            ' advanced first.
                            If Not IsdiskSizeValid Then
                                MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " Disk Size does not match with " + shelf + " Shelf")
                                rowNo += 1
                                Continue For
                            End If
                            ' Only these two shelf types are checked against the controller's
                            ' storage system. Any other shelf type passes without a check.
                            If shelf = "DS4243" Then
                                Dim supports4243Shelves = ASPEN_Util.IsDS4243Controller(filerDS.StorageSystem.FindByClusterID(filerDS.Filer.FindByFilerID(filerId).ClusterID))
                                If Not supports4243Shelves Then
                                    MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " does not support DS4243 controller, " & diskSize & " could not import")
                                    rowNo += 1
                                    Continue For
                                End If
                                'Make sure Controller supports 2246 shelf.
                            ElseIf shelf = "DS2246" Then
                                Dim supports2246Shelves = ASPEN_Util.IsDS2246Controller(filerDS.StorageSystem.FindByClusterID(filerDS.Filer.FindByFilerID(filerId).ClusterID))
                                If Not supports2246Shelves Then
                                    MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " does not support DS2246 controller, " & diskSize & " could not import")
                                    rowNo += 1
                                    Continue For
                                End If
                            End If

                            ' Number of Shelves is a string converted implicitly. The loop then
                            ' adds one DiskShelf row per shelf.
                            numDisk = numShelf
                            ' For example, 3 shelves with 24 disks per shelf give three rows, each
                            ' with Disks = 24 and the same disk type and model.
                            For i = 1 To numDisk
                                drNewDiskShelf = filerDS.DiskShelf.NewDiskShelfRow
                                drNewDiskShelf.DiskType = diskSize
                                drNewDiskShelf.Disks = shelfDisk
                                drNewDiskShelf.ShelfModel = shelf
                                ' New shelves get cabinet 0, slot 0 and ShelfID 0.
                                drNewDiskShelf.Cabinet = 0
                                drNewDiskShelf.CabinetSlot = 0
                                drNewDiskShelf.ShelfID = 0
                                ' Shelves belong to the cluster, not to the controller. Rows for
                                ' both members of a pair land on the same ClusterID.
                                drNewDiskShelf.ClusterID = filerDS.Filer.FindByFilerID(filerId).ClusterID
                                filerDS.DiskShelf.AddDiskShelfRow(drNewDiskShelf)
                            Next
                            ' Commits the new shelf rows right away, ahead of the data set-wide
                            ' AcceptChanges at the end of the import.
                            filerDS.DiskShelf.AcceptChanges()

                            ' Set only after all shelves of the row are added.
                            IsDisksImported = True
                        Catch ex As Exception
                            '-- WARNING: Error handling is horrible. Stability is not addressed.
                            MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " disks could not import")
                        End Try
                    Else
                        MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " does not exists in the spreadsheet")
                    End If

                Else
                    MessageLog("Tab 'Disks' Row(" & rowNo & ")-> Controller " & controller & " does not exists in the system")
                End If
            Else
                ' Names every blank column among the five required ones in a single warning.
                MessageLog("Tab 'Disks' Row(" & rowNo & ")-> " & IIf(controller = "", "'Controller' ", "") & IIf(diskSize = "", "'Disk Size' ", "") & IIf(shelf = "", "'Shelf Type' ", "") & IIf(numShelf = "", "'Number of Shelves' ", "") & IIf(shelfDisk = "", "'Disks Per Shelf' ", "") & "is missing")
            End If
            rowNo += 1
        Next

    End Sub

    ''' <summary>
    ''' Creates or updates an aggregate for an imported controller, computes its usable size and
    ''' rebuilds its RAID groups from Disk Count and RG Size. The AggregateID is then added to
    ''' arrAggregates.
    ''' </summary>
    Private Sub ImportAggregate(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim controller = dr("Controller").ToString()
            Dim aggrName = dr("Aggregate Name").ToString()
            Dim diskCnt = dr("Disk Count").ToString()
            Dim raidtype = dr("Raid Type").ToString()
            Dim diskSize = dr("Disk Size").ToString()
            Dim rgSize = dr("RG Size").ToString()
            Dim snapReserve = dr("Snap Reserve %").ToString()
            Dim SnapLock = dr("SnapLock").ToString()
            Dim SyncMirrored = dr("SyncMirrored").ToString()

            ' The six core columns are required. Snap Reserve %, SnapLock and SyncMirrored are
            ' applied only when filled.
            If controller <> "" AndAlso aggrName <> "" AndAlso diskSize <> "" AndAlso diskCnt <> "" AndAlso raidtype <> "" AndAlso rgSize <> "" Then
                If filerDS.Filer.Select("HostName = '" & controller & "'").Length > 0 Then
                    '-- find a filerid from hostname
                    Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(controller)
                    'Validate.
                    If arrControllers.Contains(filerId) Then


                        ' Aggregate names are matched per controller, so the same name on two
                        ' controllers gives two aggregates.
                        aggrName = dr("Aggregate Name").ToString()
                        '-- controller/ aggregate combo exists.
                        Dim aggrRows() As FilerDataSet.AggregateRow = filerDS.Aggregate.Select("Name = '" & aggrName & "' ANd FilerId = " & filerId)
                        Dim IsNewAggregate As Boolean = False
                        Dim drAggr As FilerDataSet.AggregateRow
                        ' A matching aggregate is reused, but all its RAID groups are removed
                        ' first. The loop below then recreates them from the new disk counts.
                        If aggrRows.Length = 0 Then
                            drAggr = filerDS.Aggregate.NewAggregateRow()
                            IsNewAggregate = True
                        Else
                            drAggr = aggrRows(0)

                            '-- delete raid group for the aggregate
                            For Each Row As FilerDataSet.RaidGroupRow In drAggr.GetRaidGroupRows()
                                ' Delete followed by AcceptChanges removes these rows from the
                                ' table for good, so they never linger as Deleted rows.
                                Row.Delete()

                            Next
                            filerDS.RaidGroup.AcceptChanges()
                            drAggr.BeginEdit()

                        End If

                        drAggr.FilerID = filerId
                        drAggr.Name = aggrName
                        ' Disk Count and RG Size arrive as strings and are converted implicitly on
                        ' assignment.
                        drAggr.Disks = diskCnt
                        drAggr.DiskType = diskSize
                        drAggr.RAIDType = raidtype
                        drAggr.RGSize = rgSize
                        drAggr.AdvRGLayout() = False
                        ' Snap Reserve % is stored exactly as the cell holds it. It is not turned
                        ' into a fraction the way volume snap reserve is.
                        If snapReserve <> "" Then drAggr.SnapReserve = dr("Snap Reserve %")
                        If SnapLock <> "" Then drAggr.SnapLock = SnapLock
                        ' Only "Y" turns SyncMirrored on. Any other non-blank value turns it off.
                        If SyncMirrored <> "" Then drAggr.SyncMirrored = IIf(SyncMirrored = "Y", True, False)

                        Dim calculator As Object = New SpaceCalculator(filerDS)
                        ' The calculator is typed As Object, so AggrUsableSize is resolved at run
                        ' time. Its result is divided by 1024 and rounded, so 2048000 gives "2000
                        ' GiB".
                        drAggr.UsableSize = String.Format("{0:F0} GiB", CLng(calculator.AggrUsableSize(drAggr) / 1024))
                        Try
                            '-- Create all of the rows.
                            If IsNewAggregate Then
                                filerDS.Aggregate.AddAggregateRow(drAggr)
                            Else
                                drAggr.EndEdit()
                            End If

                            ' The group count is the ceiling of Disks / RGSize. For example, 30
                            ' disks with RG Size 16 give 30 \ 16 = 1, plus 1 for the remainder of
                            ' 14, so 2 groups.
                            Dim RGCount As Integer = drAggr.Disks \ drAggr.RGSize
                            If (drAggr.Disks Mod drAggr.RGSize) > 0 Then RGCount = RGCount + 1
                            '-- create raid group
                            Dim ONTAPSizeGB = WAFL.helperGetDiskOntapSize_GB(drAggr.DiskType, filerDS)

                            ' Creates one RaidGroup row and one RaidGroupDisks row for each group
                            ' index from 0 to RGCount - 1.
                            Dim i As Integer = 0
                            Do Until i > RGCount - 1
                                Dim drNewRG As FilerDataSet.RaidGroupRow = filerDS.RaidGroup.NewRaidGroupRow
                                ' The aggregate was already added or committed above, so its
                                ' AggregateID is set before child rows point at it.
                                drNewRG.AggregateID = drAggr.AggregateID
                                drNewRG.ONTAPSizeGB = ONTAPSizeGB
                                drNewRG.RGSize = drAggr.RGSize
                                filerDS.RaidGroup.AddRaidGroupRow(drNewRG)
                                Dim drDisk As FilerDataSet.RaidGroupDisksRow = filerDS.RaidGroupDisks.NewRaidGroupDisksRow

                                drDisk.RAIDGroupID = drNewRG.RAIDGroupID
                                drDisk.DiskSize = drAggr.DiskType
                                ' Full groups get RGSize disks and the last group gets what
                                ' remains. With 30 disks and size 16, group 0 gets 16 and group 1
                                ' gets 30 - 16 = 14.
                                If (drAggr.Disks - (i * drAggr.RGSize) > drAggr.RGSize) Then
                                    drDisk.Disks = drAggr.RGSize
                                Else
                                    drDisk.Disks = drAggr.Disks - (i * drAggr.RGSize)
                                End If
                                filerDS.RaidGroupDisks.AddRaidGroupDisksRow(drDisk)
                                ' Each new group row and disk row is committed as soon as it is
                                ' added.
                                drNewRG.AcceptChanges()
                                drDisk.AcceptChanges()
                                i = i + 1
                            Loop
                            ' Set only after the row and all its RAID groups are created.
                            IsAggregateImported = True
                        Catch ex As Exception
                            MessageLog("Tab 'Aggregate' Row(" & rowNo & ")-> Aggregate " & aggrName & " could not import")
                            rowNo += 1
                            Continue For
                        End Try
                        ' Recorded only when the Try block completed.
                        arrAggregates.Add(drAggr.AggregateID)
                    Else
                        MessageLog("Tab 'Aggregate' Row(" & rowNo & ")-> Controller " & controller & " does not exists in the spreadsheet")
                    End If
                Else
                    MessageLog("Tab 'Aggregate' Row(" & rowNo & ")-> Controller " & controller & " does not exists in the system")
                End If
            Else
                ' One warning names every blank column among the six required ones.
                MessageLog("Tab 'Aggregate' Row(" & rowNo & ")-> " & IIf(controller = "", "'Controller' ", "") & IIf(aggrName = "", "'Aggregate name' ", "") & IIf(diskSize = "", "'Disk Size' ", "") & IIf(diskCnt = "", "'Disk Count' ", "") & IIf(raidtype = "", "'Raid Type' ", "") & IIf(rgSize = "", "'RG Size' ", "") & "is missing")
            End If
            rowNo += 1
        Next
    End Sub

    ''' <summary>
    ''' Creates or updates a flexible volume on an imported controller and aggregate. It sets size,
    ''' reserves, vfiler0, space guarantee, snapshot schedule, dedupe and preset, then records the
    ''' FlexVolID in arrFlexVol.
    ''' </summary>
    Private Sub ImportFlexVol(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)

        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim Controller = dr("Controller").ToString()
            Dim aggrName = dr("Aggregate").ToString()
            Dim flexVolName = dr("Volume Name").ToString()
            Dim volSize = dr("Volume Size (GB)").ToString()
            Dim volUnit = dr("Unit").ToString()
            Dim volSnapReserve = dr("Snap Reserve %").ToString()

            Dim volSecurityStyle = dr("SecurityStyle").ToString()
            ' The header must match exactly, including the trailing space after %. Otherwise the
            ' column lookup throws ArgumentException and the import stops.
            Dim volFractionalReserve = dr("Fractional Reserve % ").ToString()
            Dim volSpaceGuarantee = dr("Space Guarantee").ToString()
            Dim volSnapScheduleString = dr("Snapshot Schedule").ToString()
            Dim volDedupe = dr("De-Dupe").ToString()
            Dim volSched = dr("SIS Schedule").ToString()
            Dim volPreset = dr("Volume Preset").ToString()

            ' Controller, Aggregate, Volume Name, Volume Size (GB) and Unit are required. All
            ' other columns are optional.
            If Controller <> "" AndAlso aggrName <> "" AndAlso flexVolName <> "" AndAlso volSize <> "" AndAlso volUnit <> "" Then
                If Not IsNumeric(volSize) Then
                    MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> Volume Size " & volSize & " is not a number")
                    rowNo += 1
                    Continue For
                End If
                If filerDS.Filer.Select("HostName = '" & Controller & "'").Length > 0 Then
                    ' This check looks for the aggregate name on any controller. The
                    ' per-controller match comes from GetAggregateIDByName below.
                    If filerDS.Aggregate.Select("Name = '" & aggrName & "'").Length > 0 Then
                        Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(Controller)
                        '-- Validate that controller exists.
                        If arrControllers.Contains(filerId) Then
                            '-- Validate that volume exists.
                            Dim aggrId As Integer = dbHelper.GetAggregateIDByName(Controller, aggrName)
                            ' The aggregate must have come from this workbook's Aggregate sheet.
                            If arrAggregates.Contains(aggrId) Then

                                Dim IsNewFlexVol As Boolean = False
                                Dim drFlexVol As FilerDataSet.FlexVolRow
                                ' Volumes are matched by name and FilerID. A match is edited in
                                ' place instead of being duplicated.
                                If filerDS.FlexVol.Select("Name = '" & flexVolName & "' ANd FilerId = " & filerId).Length = 0 Then
                                    drFlexVol = filerDS.FlexVol.NewFlexVolRow()
                                    IsNewFlexVol = True
                                Else
                                    drFlexVol = filerDS.FlexVol.Select("Name = '" & flexVolName & "' ANd FilerId = " & filerId)(0)
                                    drFlexVol.BeginEdit()
                                End If

                                drFlexVol.Name = flexVolName
                                drFlexVol.FilerID = filerId
                                drFlexVol.AggregateID = aggrId
                                ' A size of 0 marks the volume as autosized. Any other value turns
                                ' AutoSize off.
                                drFlexVol.Size = CLng(volSize)
                                If drFlexVol.Size = 0 Then
                                    drFlexVol.AutoSize = True
                                Else
                                    drFlexVol.AutoSize = False

                                End If
                                drFlexVol.Unit = volUnit
                                ' The sheet gives a percentage and the row stores a fraction, so
                                ' 20 becomes 0.2.
                                If volSnapReserve <> "" Then
                                    ' convert from percentage.
                                    drFlexVol.SnapReserve = CDbl(volSnapReserve) / 100
                                Else
                                    ' A blank reserve counts as 0 for the usable-space
                                    ' calculation, but SnapReserve on the row is left unchanged.
                                    volSnapReserve = 0
                                End If
                                ' Usable space is the size minus the snap reserve. For example,
                                ' 100 with 20% gives CLng(100) * (1 - 0.2) = 80.
                                drFlexVol.UsableSpace = CULng(CLng(volSize) * (1 - (CDbl(volSnapReserve) / 100)))
                                drFlexVol.SecurityStyle = volSecurityStyle
                                ' Fractional reserve is stored as the raw percentage, not divided
                                ' by 100.
                                If volFractionalReserve <> "" Then drFlexVol.FractionalReserve = CDbl(volFractionalReserve)
                                ' Every imported volume is placed on the controller's vfiler0,
                                ' which ImportControllers created through MakeVfiler0.
                                drFlexVol.vFilerID = dbHelper.GetVfiler0ID(drFlexVol.FilerID)
                                '-- set space guarantee.
                                If volSpaceGuarantee <> "" Then SetSpaceGuarantee(drFlexVol, volSpaceGuarantee)

                                '-- Set Volume Snapshot Schedule
                                If volSnapScheduleString <> "" Then
                                    ' A schedule that does not parse adds a warning, but the
                                    ' volume is still imported without a schedule.
                                    If SetSnapSched(drFlexVol, volSnapScheduleString) = False Then
                                        MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> System can not retrieve Snap Schedule information")
                                    End If
                                End If
                                '-- set dedup.
                                If volDedupe = "Yes" Then drFlexVol.SIS = True

                                ' Only the exact text "Yes" enables dedupe. The SIS schedule is
                                ' applied only when dedupe is on.
                                If drFlexVol.SIS Then
                                    '-- set dedup schedule
                                    If volSched <> "" Then drFlexVol.SIS_Schedule = volSched
                                End If
                                '--- set preset
                                If volPreset <> "" Then
                                    ' Runs before the row is added, so a "Root" preset or a
                                    ' root-flag reset applies to the detached row.
                                    SetVolumePreset(drFlexVol, volPreset)
                                End If
                                Try
                                    ' New volumes are added and existing ones committed. The
                                    ' import flag is set only when this succeeds.
                                    If IsNewFlexVol Then
                                        filerDS.FlexVol.AddFlexVolRow(drFlexVol)
                                    Else
                                        drFlexVol.EndEdit()
                                    End If

                                    IsFlexVolImported = True
                                Catch ex As Exception

                                End Try
                                ' The FlexVolID is recorded even when the add failed, so Qtree and
                                ' LUN rows may still refer to this volume.
                                arrFlexVol.Add(drFlexVol.FlexVolID)
                            Else
                                MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> Aggregate " & aggrName & " does not exists in the spreadsheet")
                            End If
                        Else
                            MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the spreadsheet")
                        End If
                    Else
                        MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> Aggregate " & aggrName & " does not exists in the system")
                    End If
                Else
                    MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the system")
                End If


            Else
                MessageLog("Tab 'FlexVol' Row(" & rowNo & ")-> " & IIf(Controller = "", "'Controller' ", "") & IIf(aggrName = "", "'Aggregate name' ", "") & IIf(flexVolName = "", "'Volume Name' ", "") & IIf(volSize = "", "'Volume Size' ", "") & IIf(volUnit = "", "'Unit' ", "") & "is missing")
            End If
            rowNo += 1
        Next

    End Sub

    ''' <summary>
    ''' Creates or updates a qtree under an imported volume and records its QtreeID in arrQTree. A
    ''' LUN row that names a qtree later needs that ID.
    ''' </summary>
    Private Sub ImportQTree(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim Controller = dr("Controller").ToString()
            Dim flexVolName = dr("Volume").ToString()
            Dim QTreeName = dr("Qtree Name").ToString()
            Dim QTreeSecurity = dr("Qtree Security").ToString()

            ' All four columns, including Qtree Security, are required.
            If Controller <> "" AndAlso flexVolName <> "" AndAlso QTreeName <> "" AndAlso QTreeSecurity <> "" Then
                If filerDS.Filer.Select("HostName = '" & Controller & "'").Length > 0 Then
                    ' This check looks for the volume name on any controller. GetVolumeIDbyName
                    ' then resolves it for this controller.
                    If filerDS.FlexVol.Select("Name = '" & flexVolName & "'").Length > 0 Then
                        Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(Controller)

                        '-- Validate that controller exists.
                        If arrControllers.Contains(filerId) Then

                            Dim volId As Integer = dbHelper.GetVolumeIDbyName(filerId, flexVolName)
                            '-- Validate that volume exists.
                            If arrFlexVol.Contains(volId) Then
                                dbHelper.CheckForNameCollision(volId, SDS_Globals.NodeType.FlexVolume, QTreeName, SDS_Globals.NodeType.Qtree, -1)
                                Dim IsNewQtree As Boolean = False
                                Dim drNewQtree As FilerDataSet.QtreeRow

                                ' A True result from CheckForNameCollision is treated as "this
                                ' qtree already exists in the volume". That existing row is then
                                ' found by ID and edited.
                                If Not dbHelper.CheckForNameCollision(volId, SDS_Globals.NodeType.FlexVolume, QTreeName, SDS_Globals.NodeType.Qtree, -1) Then
                                    drNewQtree = filerDS.Qtree.NewQtreeRow()
                                    IsNewQtree = True
                                Else
                                    Dim qtreeId As Integer = dbHelper.GetQtreeIDByName(filerId, volId, QTreeName)
                                    drNewQtree = filerDS.Qtree.FindByQtreeID(qtreeId)
                                    drNewQtree.BeginEdit()
                                End If
                                drNewQtree.Name = QTreeName
                                drNewQtree.FilerID = filerId
                                ' Qtrees are tied to both the controller and the volume IDs
                                ' resolved above.
                                drNewQtree.VolumeID = volId
                                drNewQtree.SecurityStyle = QTreeSecurity
                                Try
                                    If IsNewQtree Then
                                        filerDS.Qtree.AddQtreeRow(drNewQtree)
                                    Else
                                        drNewQtree.EndEdit()
                                    End If

                                Catch ex As Exception

                                End Try
                                ' The QtreeID is recorded whether the add succeeded or not.
                                arrQTree.Add(drNewQtree.QtreeID)
                            Else
                                MessageLog("Tab 'QTree' Row(" & rowNo & ")-> Volume " & flexVolName & " does not exists in the spreadsheet")
                            End If
                        Else
                            MessageLog("Tab 'QTree' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the spreadsheet")
                        End If
                    Else
                        MessageLog("Tab 'QTree' Row(" & rowNo & ")-> Volume " & flexVolName & " does not exists in the system")
                    End If
                Else
                    MessageLog("Tab 'QTree' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the system")
                End If
            Else
                MessageLog("Tab 'QTree' Row(" & rowNo & ")-> " & IIf(Controller = "", "'Controller' ", "") & IIf(flexVolName = "", "'Volume name' ", "") & IIf(QTreeName = "", "'QTree Name' ", "") & IIf(QTreeSecurity = "", "'QTree Security' ", "") & "is missing")
            End If

            rowNo += 1
        Next

    End Sub

    ''' <summary>
    ''' Creates or updates an initiator group for an imported controller. The protocol is normalised
    ''' to "fcp" or "iscsi" and the ALUA setting is applied.
    ''' </summary>
    Private Sub ImportiGroup(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim Controller = dr("Controller").ToString()
            Dim iGroupName = dr("iGroup Name").ToString()
            Dim OSType = dr("OS Type").ToString()
            Dim iGrouptype = dr("iGroup Type").ToString()
            Dim ALUA = dr("ALUA").ToString()

            ' Controller, iGroup Name and OS Type are required. iGroup Type and ALUA fall back to
            ' defaults when blank.
            If Controller <> "" AndAlso iGroupName <> "" AndAlso OSType <> "" Then
                If filerDS.Filer.Select("HostName = '" & Controller & "'").Length > 0 Then
                    Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(Controller)

                    '-- Validate that controller exists.
                    If arrControllers.Contains(filerId) Then
                        Dim iGroupRows() As FilerDataSet.iGroupRow = filerDS.iGroup.Select("Name = '" & iGroupName & "' ANd FilerId = " & filerId)
                        Dim IsNewiGroup As Boolean = False
                        Dim drIgroup As FilerDataSet.iGroupRow
                        ' iGroups are matched by name and FilerID. A match is edited in place.
                        If iGroupRows.Length = 0 Then
                            drIgroup = filerDS.iGroup.NewiGroupRow()
                            IsNewiGroup = True
                        Else
                            drIgroup = iGroupRows(0)
                            drIgroup.BeginEdit()
                        End If
                        drIgroup.FilerID = filerId
                        drIgroup.Name = iGroupName
                        drIgroup.OSType = OSType
                        ' The type defaults to "fcp". Only the exact text "iSCSI" selects "iscsi".
                        drIgroup.Type = "fcp"
                        If iGrouptype = "iSCSI" Then drIgroup.Type = "iscsi"

                        ' ALUA is on only when the cell reads "True", which is how a checked Excel
                        ' boolean converts to text.
                        drIgroup.ALUA = False
                        If ALUA = "True" Then drIgroup.ALUA = True
                        Try
                            ' Set before the add, so it is True even if the add throws.
                            IsiGroupImported = True
                            If IsNewiGroup Then
                                filerDS.iGroup.AddiGroupRow(drIgroup)
                            Else
                                drIgroup.EndEdit()
                            End If
                        Catch ex As Exception

                        End Try
                        arriGroups.Add(drIgroup.iGroupID)
                    Else
                        MessageLog("Tab 'iGroup' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the spreadsheet")
                    End If
                Else
                    MessageLog("Tab 'iGroup' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the system")
                End If
            Else
                MessageLog("Tab 'iGroup' Row(" & rowNo & ")-> " & IIf(Controller = "", "'Controller' ", "") & IIf(iGroupName = "", "'iGroup name' ", "") & IIf(OSType = "", "'OS Type' ", "") & "is missing")
            End If

            rowNo += 1
        Next

    End Sub

    ''' <summary>
    ''' Creates or updates a LUN in an imported volume, optionally inside an imported qtree. It then
    ''' replaces its iGroup mappings from the semicolon-separated iGroup column and recalculates the
    ''' volume's sizes.
    ''' </summary>
    Private Sub ImportLUN(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows
            Dim Controller = dr("Controller").ToString()
            Dim flexVolName = dr("Volume").ToString()
            Dim qTreeName = dr("Qtree").ToString()
            Dim lunName = dr("LUN Name").ToString()
            Dim lunSize = dr("LUN Size (GB)").ToString()
            Dim lunUnit = dr("Unit").ToString()

            Dim lunType = dr("LUN Type").ToString()
            Dim iGroup = dr("iGroup").ToString()

            ' Controller, Volume, LUN Name, LUN Size (GB) and Unit are required. Qtree, LUN Type
            ' and iGroup are optional.
            If Controller <> "" AndAlso flexVolName <> "" AndAlso lunName <> "" AndAlso lunSize <> "" AndAlso lunUnit <> "" Then
                If filerDS.Filer.Select("HostName = '" & Controller & "'").Length > 0 Then
                    If filerDS.FlexVol.Select("Name = '" & flexVolName & "'").Length > 0 Then
                        Dim filerId As Integer = dbHelper.GetFilerIDbyHostname(Controller)

                        '-- Validate that controller exists.
                        If arrControllers.Contains(filerId) Then
                            ' The volume is resolved for this controller. Only volumes imported
                            ' from this workbook are accepted.
                            Dim volId As Integer = dbHelper.GetVolumeIDbyName(filerId, flexVolName)
                            Dim drLun As FilerDataSet.LUNRow
                            Dim IsNewLUN As Object = False
                            ' A value of -1 means the LUN is placed directly in the volume. It is
                            ' stored as the QtreeID when the Qtree column is blank.
                            Dim qTreeId As Integer = -1

                            '-- Validate that volume exists.
                            If arrFlexVol.Contains(volId) Then

                                ' A named qtree must exist for this controller and volume, and
                                ' must have been imported from the Qtree sheet. Otherwise the row
                                ' is skipped with a warning.
                                If qTreeName <> "" Then

                                    '-- Validate that qtree exists.
                                    If filerDS.Qtree.Select("FilerId = " & filerId & " and VolumeID = " & volId & " and Name = '" & qTreeName & "'").Length > 0 Then

                                        qTreeId = dbHelper.GetQtreeIDByName(filerId, volId, qTreeName)
                                        If Not arrQTree.Contains(qTreeId) Then
                                            MessageLog("Tab 'LUN' Row(" & rowNo & ")-> QTree " & qTreeName & " does not exists in the spreadsheet")
                                            Continue For
                                        End If

                                        If Not dbHelper.CheckForExistingQtreeLUNCombo(lunName, qTreeId, -1) Then
                                        Else
                                            IsNewLUN = True
                                        End If


                                    Else
                                        MessageLog("Tab 'LUN' Row(" & rowNo & ")-> QTree " & qTreeName & " does not exists in the system")
                                        Continue For
                                    End If
                                Else
                                    If dbHelper.CheckForExistingVolumeLUNCombo(lunName, volId, -1) Then
                                        IsNewLUN = True
                                    End If

                                End If

                                Dim IsLun As Boolean = False
                                Dim drLunlist() As FilerDataSet.LUNRow = filerDS.LUN.Select("FilerID = " & filerId & " AND VolumeID = " & volId & " AND Name = '" & lunName & "'")
                                ' LUNs are matched by controller, volume and name, regardless of
                                ' qtree. A match is edited in place.
                                If drLunlist.Length > 0 Then
                                    drLun = drLunlist(0)
                                    drLun.BeginEdit()
                                Else

                                    drLun = filerDS.LUN.NewLUNRow()
                                    IsLun = True
                                End If

                                drLun.Name = lunName
                                drLun.FilerID = filerId
                                drLun.VolumeID = volId
                                drLun.QtreeID = qTreeId
                                ' The size is converted with CInt, so a fractional size such as
                                ' "10.5" is rounded using banker's rounding to 10.
                                drLun.Size = CInt(lunSize)
                                drLun.Unit = lunUnit
                                If lunType <> "" Then drLun.Type = lunType
                                ' Marks the LUN as mapped through iGroups. The mapping rows are
                                ' built from the iGroup column below.
                                drLun.PresetValue = "iGroup"
                                Try
                                    If IsLun Then
                                        filerDS.LUN.AddLUNRow(drLun)
                                    Else
                                        drLun.EndEdit()
                                    End If
                                    'MapLUNToiGroup
                                    Dim iGroupList() As String = iGroup.Split(";")
                                    '-- delete existing iGroup Mapping
                                    Dim igrmaplun As FilerDataSet.IGroupMappedLUNRow
                                    ' An existing LUN loses all its old mappings first, so the
                                    ' sheet's list fully replaces them.
                                    If Not IsLun Then
                                        For Each igrmaplun In drLun.GetiGroupMappedLUNRows()
                                            igrmaplun.Delete()
                                        Next
                                    End If

                                    ' The first listed name becomes MappedTo. A blank iGroup cell
                                    ' splits into one empty entry, so MappedTo is set to an empty
                                    ' string and no mappings are made.
                                    If iGroupList.Length > 0 Then drLun.MappedTo = iGroupList(0)
                                    For Each iGroupName As String In iGroupList

                                        ' Empty entries, such as the one after a trailing ";", are
                                        ' skipped. "ig1;;ig2" maps only ig1 and ig2.
                                        If iGroupName = "" Then Continue For

                                        '--lets try to map this to existing iGroup
                                        Dim drIGRArray() As FilerDataSet.iGroupRow = filerDS.iGroup.Select("Name = '" & iGroupName & "' AND FilerID = " & filerId)
                                        Dim iGroupId As Long = -1
                                        ' An unknown iGroup name is still mapped, with iGroupID
                                        ' -1, and keeps its name in MappedTo.
                                        If drIGRArray.Length > 0 Then iGroupId = drIGRArray(0).iGroupID

                                        ' Skips duplicates, so "ig1;ig1" adds one mapping. After
                                        ' the loop, the volume sizes are recalculated from the
                                        ' LUN's VolumeID.
                                        If filerDS.IGroupMappedLUN.Select("LUNID = " & drLun.LUNID & " AND iGroupId = " & iGroupId).Length = 0 Then
                                            Dim drNewIGMapLUN As FilerDataSet.IGroupMappedLUNRow
                                            drNewIGMapLUN = filerDS.IGroupMappedLUN.NewIGroupMappedLUNRow
                                            drNewIGMapLUN.LUNID = drLun.LUNID
                                            drNewIGMapLUN.iGroupID = iGroupId
                                            drNewIGMapLUN.MappedTo = iGroupName
                                            filerDS.IGroupMappedLUN.AddIGroupMappedLUNRow(drNewIGMapLUN)
                                            filerDS.IGroupMappedLUN.AcceptChanges()
                                        End If
                                    Next
                                    '-- update volume size.
                                    dbHelper.RecalcVolumeSizes(drLun.VolumeID)
                                Catch ex As Exception
                                    MessageLog("Tab 'LUN' Row(" & rowNo & ")-> LUN " & lunName & " could not import")
                                End Try

                            Else
                                MessageLog("Tab 'LUN' Row(" & rowNo & ")-> Volume " & flexVolName & " does not exists in the spreadsheet")
                            End If
                        Else
                            MessageLog("Tab 'LUN' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the spreadsheet")
                        End If
                    Else
                        MessageLog("Tab 'LUN' Row(" & rowNo & ")-> Volume " & flexVolName & " does not exists in the system")
                    End If
                Else
                    MessageLog("Tab 'LUN' Row(" & rowNo & ")-> Controller " & Controller & " does not exists in the system")
                End If
            Else
                ' One warning names every blank column among the five required ones.
                MessageLog("Tab 'LUN' Row(" & rowNo & ")-> " & IIf(Controller = "", "'Controller' ", "") & IIf(flexVolName = "", "'Volume name' ", "") & IIf(lunName = "", "'LUN Name' ", "") & IIf(lunSize = "", "'LUN Size' ", "") & IIf(lunUnit = "", "'Unit' ", "") & "is missing")
            End If

            rowNo += 1
        Next
    End Sub

    ''' <summary>
    ''' Creates or updates a host matched by hostname across the whole data set. It stores OS, IP
    ''' address and the SnapDrive details, then records the HostID for ImportHBA.
    ''' </summary>
    Private Sub ImportHost(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows

            Dim hostname = dr("Hostname").ToString()
            Dim os = dr("OS").ToString()
            Dim ip = dr("IP Address").ToString()
            Dim SnapDriveVersion As String = ""
            Dim SnapDriveSvcAccount As String = ""
            ' SnapDrive is read only when the OS text contains "Windows", matched
            ' case-sensitively. Only "SnapDrive for Windows 5" also keeps the service account. Any
            ' other value leaves both fields blank.
            If os Like "*Windows*" Then
                If dr("SnapDrive Version").ToString() = "SnapDrive for Windows 5" Then
                    SnapDriveVersion = "SnapDrive for Windows 5"
                    SnapDriveSvcAccount = dr("SnapDrive Service Account").ToString()
                ElseIf dr("SnapDrive Version").ToString() = "SnapDrive for Windows 6" Then
                    SnapDriveVersion = "SnapDrive for Windows 6"

                End If
            End If


            ' Hostname and OS are required. A blank IP address is stored as blank.
            If hostname <> "" AndAlso os <> "" Then

                Dim drHost As FilerDataSet.HostRow


                Dim IsNewHost As Boolean = False

                ' Hosts are matched by hostname alone. A repeated hostname updates the existing
                ' host.
                If filerDS.Host.Select("Hostname = '" & hostname & "'").Length = 0 Then
                    drHost = filerDS.Host.NewHostRow()
                    IsNewHost = True
                Else
                    drHost = filerDS.Host.Select("Hostname = '" & hostname & "'")(0)
                    drHost.BeginEdit()
                End If

                drHost.Hostname = hostname
                drHost.OS = os
                drHost.IPAddress = ip
                drHost.SnapDrive = SnapDriveVersion
                drHost.SnapDriveSvcAccount = SnapDriveSvcAccount
                Try
                    If IsNewHost Then
                        filerDS.Host.AddHostRow(drHost)
                    Else
                        drHost.EndEdit()
                    End If
                    ' Set only after the add or commit succeeds, so a failed first row does not
                    ' enable the HBA sheet.
                    IsHostImported = True
                Catch ex As Exception

                End Try
                ' The HostID is recorded whether the add succeeded or not.
                arrHost.Add(drHost.HostID)
            Else
                MessageLog("Tab 'Host' Row(" & rowNo & ")-> " & IIf(hostname = "", "'Host Name' ", "") & IIf(os = "", "'OS' ", "") & "is missing")
            End If

            rowNo += 1
        Next


    End Sub

    ''' <summary>
    ''' Creates or updates an HBA on a host imported from the Host sheet. HBAs are matched by
    ''' description and host, and the address is stored.
    ''' </summary>
    Private Sub ImportHBA(ByVal sheet As Worksheet)
        If sheet.Cells.MaxDataRow = 1 Then
            Return
        End If
        Dim dt As System.Data.DataTable = sheet.Cells.ExportDataTable(1, 1, sheet.Cells.MaxDataRow, sheet.Cells.MaxDataColumn, True)
        Dim rowNo As Integer = 1
        For Each dr As System.Data.DataRow In dt.Rows

            Dim hostname = dr("Hostname").ToString()
            Dim HBAName = dr("HBA Name").ToString()

            ' Hostname and HBA Name are required. Address is optional.
            If hostname <> "" And HBAName <> "" Then
                ' The host must exist in the data set and also have been imported from this
                ' workbook. Each case has its own warning.
                If filerDS.Host.Select("HostName = '" & hostname & "'").Length > 0 Then
                    '-- find a host from hostname
                    Dim hostId As Integer = dbHelper.GetHostIDbyName(hostname)
                    'Validate.
                    If arrHost.Contains(hostId) Then


                        Dim address = dr("Address").ToString()

                        Dim IsNewHBA As Boolean = False


                        Dim drHBA As FilerDataSet.HBARow
                        ' HBAs are matched by HBADescription and HostID, so the same HBA name on
                        ' two hosts gives two rows.
                        If filerDS.HBA.Select("HBADescription = '" & HBAName & "' AND HostID = " & hostId).Length = 0 Then
                            drHBA = filerDS.HBA.NewHBARow()
                            IsNewHBA = True
                        Else
                            drHBA = filerDS.HBA.Select("HBADescription = '" & HBAName & "' AND HostID = " & hostId)(0)
                            drHBA.BeginEdit()
                        End If

                        drHBA.HBADescription = HBAName
                        drHBA.HostID = hostId
                        drHBA.Address = address

                        Try
                            If IsNewHBA Then
                                filerDS.HBA.AddHBARow(drHBA)
                            Else
                                drHBA.EndEdit()
                            End If

                        Catch ex As Exception

                        End Try
                    Else
                        MessageLog("Tab 'HBA' Row(" & rowNo & ")-> Host " & hostname & " does not exists in the spreadsheet")
                    End If
                Else
                    MessageLog("Tab 'HBA' Row(" & rowNo & ")-> Host " & hostname & " does not exists in the system")
                End If
            Else
                MessageLog("Tab 'HBA' Row(" & rowNo & ")-> " & IIf(hostname = "", "'Host Name' ", "") & IIf(HBAName = "", "'HBA Name'  ", "") & "is missing")
            End If

            rowNo += 1
        Next


    End Sub

#End Region

    ''' <summary>
    ''' Adds a warning line ending in vbNewLine. The header line is inserted only before the first
    ''' message, so it appears once per import.
    ''' </summary>
    Private Sub MessageLog(ByVal message As String)
        If arrMessage.Count = 0 Then
            arrMessage.Add("Following rows not imported from the spreadsheet" & vbNewLine)
        End If
        arrMessage.Add(message & vbNewLine)
    End Sub

    ''' <summary>
    ''' Builds a controller's default network layout. It ensures the default ipspace, adds an
    ''' Ethernet port and data interface for each on-board port, and adds e0M for FAS31 models or
    ''' removes it otherwise. It then adds the RLM interface and FC ports in Initiator mode. Ports
    ''' above the model's counts, up to 6 Ethernet and 8 FC, are removed.
    ''' </summary>
    Public Sub MakePorts(ByVal fdr As FilerDataSet.FilerRow)
        'Create the PortsTable
        Dim EthernetPortCount As Long = 0
        Dim MaxEtherNetPorts As Long = 6
        Dim FCPortCount As Long = 0
        Dim MaxFCPorts As Long = 8

        Dim PCISlotCount As Long = 0
        Dim sPortMode As String
        Dim i As Long

        '--Detect multipier for ports for FAS32XX Controllers
        Dim dr As GaldaLor.Synergy.Data.DM.PlatformModelRow
        ' Port and slot counts come from the platform row for the controller's model, scaled down
        ' by the model's port calculation factor.
        dr = SynergyDataManager.getInstance.getGaldaLorPlatform(fdr.Model)
        '-- calculate etherent port count.
        Dim intPortCalculationFactor = SynergyDataManager.getInstance.GetPortCalculationFactor(dr)

        ' Division gives a Double that is rounded on assignment to Long. For example, 4 ports with
        ' factor 2 give 2, and 5 ports with factor 2 give 2.5, which rounds to 2.
        EthernetPortCount = dr.EthernetPortCount / intPortCalculationFactor
        FCPortCount = dr.FCPortCount / intPortCalculationFactor
        PCISlotCount = dr.PCISlotCount / intPortCalculationFactor

        i = 1

        '-- make sure there's the default ipspace for this controller's filerid.
        If (filerDS.IPSpace.Select("Name = 'default-ipspace' AND FilerID = " & fdr.FilerID).Length = 0) Then
            ' The default ipspace is created before any interface, because each interface and
            ' vfiler0 takes its IPSpaceID from GetDefaultIPSpaceID.
            Dim drNewFC As FilerDataSet.IPSpaceRow = filerDS.IPSpace.NewIPSpaceRow
            drNewFC.FilerID = fdr.FilerID
            drNewFC.Name = "default-ipspace"
            filerDS.IPSpace.AddIPSpaceRow(drNewFC)
        End If


        ' For each index i, the port is named "e0" followed by ASPEN_Util.NumberTOPortLetter(i).
        ' Both the FilerPort row and the NetworkInterface row are created only if missing, so
        ' re-importing a controller adds no duplicates.
        Do While i <= EthernetPortCount
            If filerDS.FilerPort.Select("PortName = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                filerDS.FilerPort.AddFilerPortRow(fdr, "e0" & ASPEN_Util.NumberTOPortLetter(i), "Ethernet", "", "", False, 0, Nothing)
            End If

            If filerDS.NetworkInterface.Select("Name = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                Dim drNewIF As FilerDataSet.NetworkInterfaceRow = filerDS.NetworkInterface.NewNetworkInterfaceRow
                drNewIF.Name = "e0" & ASPEN_Util.NumberTOPortLetter(i)
                drNewIF.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID)
                ' Each on-board interface starts with no VLAN tag and no vif.
                drNewIF.InterfaceType = SDS_Globals.NetworkInterfaceTypes.EthernetPhysical '-- data port.
                drNewIF.VLANTag = -1
                drNewIF.vifID = -1
                drNewIF.FilerID = fdr.FilerID
                filerDS.NetworkInterface.AddNetworkInterfaceRow(drNewIF)
            End If

            i += 1
        Loop

        ' Only models matching "FAS31*" get an e0M interface. For any other model, an e0M left
        ' from an earlier model is deleted.
        If fdr.Model Like "FAS31*" Then

            If filerDS.NetworkInterface.Select("Name = 'e0M' AND FilerID = " & fdr.FilerID).Length = 0 Then
                Dim drNewIF As FilerDataSet.NetworkInterfaceRow = filerDS.NetworkInterface.NewNetworkInterfaceRow
                drNewIF.Name = "e0M"
                drNewIF.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID)
                drNewIF.InterfaceType = SDS_Globals.NetworkInterfaceTypes.EthernetPhysical '-- data port.
                drNewIF.VLANTag = -1
                drNewIF.vifID = -1
                drNewIF.FilerID = fdr.FilerID
                filerDS.NetworkInterface.AddNetworkInterfaceRow(drNewIF)
            End If
        ElseIf filerDS.NetworkInterface.Select("Name = 'e0M' AND FilerID = " & fdr.FilerID).Length > 0 Then
            'Delete the ehternet port.
            Dim drPort As FilerDataSet.NetworkInterfaceRow = filerDS.NetworkInterface.Select("Name = 'e0M' AND FilerID = " & fdr.FilerID)(0)
            drPort.Delete()
        End If


        'Increment from futher ports in the list.
        Do
            ' Continues from the first index past EthernetPortCount up to 6, deleting matching
            ' ports and interfaces. This drops ports left over when a controller is re-imported
            ' with a smaller model.
            Dim dv() As FilerDataSet.FilerPortRow = filerDS.FilerPort.Select("PortName = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID)
            If dv.Length = 1 Then dv(0).Delete()
            Dim if_dv() As FilerDataSet.NetworkInterfaceRow = filerDS.NetworkInterface.Select("Name = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID)
            If if_dv.Length = 1 Then if_dv(0).Delete()
            i = i + 1
        Loop While i <= CLng(MaxEtherNetPorts)

        '-- add the rlm (remote lan-man) interface.
        If filerDS.NetworkInterface.Select("Name = 'RLM' AND FilerID = " & fdr.FilerID).Length = 0 Then
            ' Every controller gets one RLM interface, with interface type NodeType.RLM, on the default
            ' ipspace.
            Dim drNew As FilerDataSet.NetworkInterfaceRow = filerDS.NetworkInterface.NewNetworkInterfaceRow
            drNew.Name = "RLM"
            drNew.vifID = -1
            drNew.FilerID = fdr.FilerID
            drNew.InterfaceType = SDS_Globals.NodeType.RLM
            drNew.IPSpaceID = dbHelper.GetDefaultIPSpaceID(drNew.FilerID)
            filerDS.NetworkInterface.AddNetworkInterfaceRow(drNew)
        End If

        'FC ports for Oa-Ob
        i = 1
        ' FC ports are named "0" followed by NumberTOPortLetter(i) and are created for indexes 1
        ' to FCPortCount.
        Do While i <= FCPortCount
            Dim dv() As FilerDataSet.FilerPortRow
            Dim sPort As String = "0" & ASPEN_Util.NumberTOPortLetter(i)

            ' OnBoardFCMode always returns Initiator, so every on-board FC port gets the mode
            ' "Initiator".
            If OnBoardFCMode(sPort) = SDS_Globals.PortMode.Initiator Then
                sPortMode = "Initiator"
            ElseIf OnBoardFCMode(sPort) = SDS_Globals.PortMode.Target Then
                sPortMode = "Target"
            Else
                i = i + 1
                Continue Do
            End If

            dv = filerDS.FilerPort.Select("PortName = '" & sPort & "' and FilerID = " & fdr.FilerID)
            If dv.Length > 0 Then
                ' An existing port has only its mode changed, and that change is committed at
                ' once.
                dv(0).PortMode = sPortMode
                dv(0).AcceptChanges()
                i = i + 1
            Else
                filerDS.FilerPort.AddFilerPortRow(fdr, sPort, "FC", "", sPortMode, False, 0, Nothing)
                i = i + 1
            End If
        Loop


        'Onboard FC should be 0c+
        Do
            ' Continues from the first index past FCPortCount up to 8, deleting leftover FC ports.
            Dim dv() As FilerDataSet.FilerPortRow
            Dim sPort As String = "0" & ASPEN_Util.NumberTOPortLetter(i)
            dv = filerDS.FilerPort.Select("PortName = '" & sPort & "' AND FilerID=" & fdr.FilerID)
            If dv.Length = 1 Then dv(0).Delete()
            i = i + 1
        Loop While i <= MaxFCPorts

    End Sub

    ''' <summary>
    ''' Ignores the port name and always reports Initiator mode.
    ''' </summary>
    Public Function OnBoardFCMode(ByVal port As String) As SDS_Globals.PortMode
        Return SDS_Globals.PortMode.Initiator
    End Function

    ''' <summary>
    ''' Ensures each controller has exactly one MultiStore row named vfiler0. ImportFlexVol assigns
    ''' volumes to it through GetVfiler0ID.
    ''' </summary>
    Private Sub MakeVfiler0(ByVal fdr As FilerDataSet.FilerRow)
        '-- check if Vfiler already exists.
        If filerDS.MultiStore.Select("FilerID = " & fdr.FilerID & " AND Name = 'vfiler0'").Length > 0 Then Exit Sub
        'make vfiler0
        Dim drNewVFiler As FilerDataSet.MultiStoreRow = filerDS.MultiStore.NewMultiStoreRow
        drNewVFiler.FilerID = fdr.FilerID
        drNewVFiler.Name = "vfiler0"
        ' Needs the default ipspace that MakePorts creates, which is why MakePorts is called
        ' first.
        drNewVFiler.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID)
        filerDS.MultiStore.AddMultiStoreRow(drNewVFiler)
    End Sub

    ''' <summary>
    ''' Lets the user save a copy of the blank import workbook kept in the plugin's
    ''' DocumentTemplates folder.
    ''' </summary>
    Public Sub ImportTemplate()
        Dim strFile As String = ASPEN_Util.GetPluginDirectory() & "\DocumentTemplates\SDSImportWorkbook_Template.xls"
        ' Configure save file dialog box
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.FileName = "SDSImportWorkbook_Template.xls"
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Copies with overwrite on, so choosing an existing file replaces it. Cancelling the
            ' dialog copies nothing.
            System.IO.File.Copy(strFile, dlg.FileName, True)
        End If

    End Sub


    ''' <summary>
    ''' Maps the sheet labels "Volume" and "None" to lowercase guarantee values. Any other label
    ''' leaves the row's Guarantee unchanged.
    ''' </summary>
    Private Sub SetSpaceGuarantee(ByRef drFlexVol As FilerDataSet.FlexVolRow, ByVal Guarantee As String)
        '-- Set volume space.
        If Guarantee = "Volume" Then
            drFlexVol.Guarantee = "volume"
        End If
        If Guarantee = "None" Then
            drFlexVol.Guarantee = "none"
        End If
    End Sub

    ''' <summary>
    ''' Parses a schedule of three space-separated parts: weekly, nightly, and the hourly count
    ''' followed by "@" and its hours. It returns True when all fields are set, and False when the
    ''' part count is wrong or a conversion throws.
    ''' </summary>
    Private Function SetSnapSched(ByRef drFlexVol As FilerDataSet.FlexVolRow, ByVal volSnapSched As String) As Boolean
        If volSnapSched <> "" Then
            '-- get weekly nightly hourly.
            Try


                ' For example, "0 2 6@8,12,16,20" splits into "0", "2" and "6@8,12,16,20".
                Dim arr() As String = volSnapSched.Split(" ")

                ' "0 2" or "0 2 6 @8" gives a part count other than 3, so the row's schedule
                ' fields are left untouched.
                If arr.Length <> 3 Then Return False
                If arr.Length = 3 Then
                    '-- set the values so that screens can be aware of schedule.
                    drFlexVol.WeeklySnapshots = CShort(arr(0))
                    drFlexVol.NightlySnapshots = CShort(arr(1))
                    ' The characters before the first "@" of the third part are read as the
                    ' hourly count. "6@8,12,16,20" gives 6.
                    Dim atPos As Integer = arr(2).IndexOf("@"c)
                    If atPos < 0 Then atPos = arr(2).Length
                    drFlexVol.HourlySnapshots = CType(arr(2).Substring(0, atPos), Short)
                    Dim hscd As String = arr(2).Remove(0, atPos)
                    ' After the count is dropped, every "@" is removed. "@8,12,16,20"
                    ' becomes "8,12,16,20".
                    drFlexVol.HourlySchedule = hscd.Replace("@", "")


                    Return True


                End If

            Catch ex As Exception
                ' Conversion errors, such as letters in the weekly part, return False, and
                ' ImportFlexVol then logs a warning.
                Return False
            End Try
        End If
    End Function


    ''' <summary>
    ''' Maps the sheet's preset labels to stored preset codes. "Root" makes the volume the root
    ''' volume, while any other preset clears the root flag on the volume and on its aggregate.
    ''' </summary>
    Private Sub SetVolumePreset(ByRef drFlexVol As FilerDataSet.FlexVolRow, ByVal VolumePreset As String)
        Dim bMakingRootVolume As Boolean = False
        Dim drAggr As FilerDataSet.AggregateRow

        ' Matching is exact. An unknown label leaves VolumePreset as it was, but the non-root
        ' reset below still runs.
        Select Case VolumePreset
            Case "NAS"
                'This is a NAS volume
                drFlexVol.VolumePreset = "NAS"
            Case "SAN - Auto Delete"
                drFlexVol.VolumePreset = "SANAutoDelete"
            Case "SAN - AutoGrow and AutoDelete"
                drFlexVol.VolumePreset = "SANAutoBoth"
            Case "SAN - Full Reservations"
                drFlexVol.VolumePreset = "SANFull"
            Case "SnapVault Destination"
                drFlexVol.VolumePreset = "SnapVaultDest"
            Case "Root"
                ' setRootVolume is called only when the volume is not already flagged as root, so
                ' re-importing a root volume does not repeat it.
                If drFlexVol.IsRootVolumeNull OrElse drFlexVol.RootVolume = False Then bMakingRootVolume = True
                drFlexVol.VolumePreset = "root"
                If bMakingRootVolume Then NASAW_Utils.setRootVolume(drFlexVol)
            Case "Manual"
                drFlexVol.VolumePreset = "Manual"
        End Select
        ' Any non-root result also clears RootAggr on the volume's aggregate. The aggregate row is
        ' edited inside its own BeginEdit/EndEdit pair.
        If drFlexVol.VolumePreset <> "root" Then
            drFlexVol.RootVolume = False
            If drFlexVol.AggregateRow.RootAggr Then
                drAggr = drFlexVol.AggregateRow
                drAggr.BeginEdit()
                drAggr.RootAggr = False
                drAggr.EndEdit()
            End If
        End If
    End Sub

End Class
