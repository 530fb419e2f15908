#Region "Using directives"
Imports System
Imports CalreRix
Imports CalreRix.FilerDataSet
Imports System.Data.SqlClient

#End Region

#Region "ErrorCheck_Disks"
Module ErrorCheck_Disks

    ''' <summary>
    ''' Walks every DiskAllocation row and can add up to three rows for it, because the tests
    ''' below are separate If blocks rather than an ElseIf chain. The host name for each row
    ''' comes from the row's FilerID through DBHelper, and every row goes in the "Disks" section
    ''' with the disk type as its item.
    ''' </summary>
    Friend Sub Check_Disks(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim db As CalreRix.DBHelper
        db = New CalreRix.DBHelper(FilerDS)
        Dim Hostname, msg As String
        Dim Disk As DiskAllocationRow
        Dim section = "Disks"
        Dim spares As Int64
        For Each Disk In FilerDS.DiskAllocation
            spares = Disk.Spares
            Hostname = db.GetHostnamebyFilerID(Disk.FilerID)

            ' A negative Spares value is the only case reported as an Error. The zero-spares
            ' and policy tests still run on the same row.
            If spares < 0 Then
                msg = "Not enough " & Disk.DiskType & " assigned."
                ErrDS.List.AddListRow(Disk.FilerID, msg, Hostname, section, Disk.DiskType, "Error")
            End If

            ' Zero spares raises nothing when no disks of that type are allocated, so an
            ' unused disk type gets no warning here.
            If spares = 0 AndAlso Disk.DisksAllocated > 0 Then
                msg = "No spares for " & Disk.DiskType
                ErrDS.List.AddListRow(Disk.FilerID, msg, Hostname, section, Disk.DiskType, "Warning")
            End If

            ' The required spare count here comes from getNumberOfSpareDisks for the allocated
            ' count, not from MeetsSpareRatioPolicy below.
            If (Disk.Spares < CalreRix.ASPEN_Util.getNumberOfSpareDisks(Disk.DisksAllocated)) Then
                msg = "Spare Policy for " & Disk.DiskType & " is not met."
                ErrDS.List.AddListRow(Disk.FilerID, msg, Hostname, section, Disk.DiskType, "Warning")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns whether SpareCount reaches one spare per sparesRatio allocated disks, rounded
    ''' up. The ratio comes from an application setting chosen by the disk's connectivity type,
    ''' and it stays 28 for any type that is not SATA, FC or SAS.
    ''' </summary>
    Friend Function MeetsSpareRatioPolicy(ByVal AllocatedCount As Long, ByVal SpareCount As Long, ByVal DiskType As String) As Boolean
        Dim sparesRatio As Long = 28, expectedSpares As Long

        Select Case CalreRix.ASPEN_Util.GetDiskConnectivityType(DiskType)
            Case CalreRix.SDS_Globals.DiskConnectivityType.SATA
                sparesRatio = CLng(CalreRix.ASPEN_Util.getApplicationSetting("SparesRatioSATA"))

            Case CalreRix.SDS_Globals.DiskConnectivityType.FC
                sparesRatio = CLng(CalreRix.ASPEN_Util.getApplicationSetting("SparesRatioFC"))

            Case CalreRix.SDS_Globals.DiskConnectivityType.SAS
                sparesRatio = CLng(CalreRix.ASPEN_Util.getApplicationSetting("SparesRatioSAS"))
        End Select

        If sparesRatio > 0 Then
            ' Division with / is floating point, so Math.Ceiling rounds up: 60 allocated disks
            ' at ratio 28 gives 60/28 = 2.14, so 3 spares are expected and a SpareCount of 2
            ' returns False.
            expectedSpares = Math.Ceiling(AllocatedCount / sparesRatio)
        Else
            ' A zero or negative ratio turns the rule off: nothing is expected, so any
            ' SpareCount of zero or more passes.
            expectedSpares = 0
        End If

        If SpareCount < expectedSpares Then Return False Else Return True

    End Function

    ''' <summary>
    ''' Runs only when the advanced feature is on. Each stack's InA and InB controller IDs use
    ''' -1 for unmapped, and the ElseIf chain makes the cases exclusive, so each stack yields at
    ''' most one row, named after its storage system and stack number.
    ''' </summary>
    Friend Sub Check_ShelfMapping(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)

        If SDS_Globals.Feature_Advanced = False Then Exit Sub
        Dim Stack As ShelfStackRow
        Dim msg, section As String
        Dim SS As CalreRix.FilerDataSet.StorageSystemRow
        For Each Stack In FilerDS.ShelfStack
            SS = FilerDS.StorageSystem.FindByClusterID(Stack.ClusterID)


            ' Both in ports unmapped is an Error whether or not the system is clustered. For a
            ' non-clustered system this is the only mapping row it can get.
            If Stack.InAFilerID = -1 And Stack.InBFilerID = -1 Then
                msg = "Disk Shelves in Stack " & CStr(Stack.StackNumber) & " are not mapped to a controller."
                section = "Disk Shelf"
                ErrDS.List.AddListRow(Stack.StackID, msg, SS.ClusterName, section, "Stack " & CStr(Stack.StackNumber), "Error")
            ElseIf SS.Clustered AndAlso Stack.InAFilerID = -1 Then
                msg = "A module in Stack " & CStr(Stack.StackNumber) & " is not mapped to a controller."
                section = "Disk Shelf"
                ErrDS.List.AddListRow(Stack.StackID, msg, SS.ClusterName, section, "Stack " & CStr(Stack.StackNumber), "Warning")
            ElseIf SS.Clustered AndAlso Stack.InBFilerID = -1 Then
                ' On a fabric MetroCluster an unmapped B module is accepted and the stack is
                ' skipped. A null FabricMetroCluster counts as not fabric.
                If Not SS.IsFabricMetroClusterNull AndAlso SS.FabricMetroCluster Then
                    Continue For
                End If
                msg = "B module in Stack " & CStr(Stack.StackNumber) & " is not mapped to a controller."
                section = "Disk Shelf"
                ErrDS.List.AddListRow(Stack.StackID, msg, SS.ClusterName, section, "Stack " & CStr(Stack.StackNumber), "Warning")
            ElseIf Stack.InAFilerID = Stack.InBFilerID = True AndAlso FilerDS.StorageSystem.FindByClusterID(Stack.ClusterID).Clustered Then
                If Not SS.IsFabricMetroClusterNull AndAlso SS.FabricMetroCluster Then
                    Continue For
                End If
                msg = "Disk Shelves in Stack " & CStr(Stack.StackNumber) & " both In Port are mapped to same controller."
                section = "Disk Shelf"
                ErrDS.List.AddListRow(Stack.StackID, msg, SS.ClusterName, section, "Stack " & CStr(Stack.StackNumber), "Error")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs only when the advanced feature is on. For each FC switch that has rows in
    ''' FMCLusterSwitch, the first such row picks the storage system. That system's ONTAP
    ''' version and the switch's port count set the disk limit through getMaxNumberOfDiskOfFMC,
    ''' and the disks on every shelf stack cabled to the switch are summed against that limit.
    ''' </summary>
    Friend Sub Check_FMCDiskMapping(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)

        If SDS_Globals.Feature_Advanced = False Then Exit Sub
        Dim FCswitch As FCSwitchRow
        Dim msg As String
        Dim section As String
        Dim FCswitchportrow As FCSwitchPortRow
        Dim FCLusterswitchArr As FMCLusterSwitchRow()
        Dim ConnectedItemID As Int64
        Dim TotalDisks As Int64
        Dim MaxNumberOfDisks As Int64
        Dim ontapversion As String
        Dim shelfstack As ShelfStackRow

        For Each FCswitch In FilerDS.FCSwitch
            ' The total is reset for each switch, so the limit applies to each switch on its
            ' own.
            TotalDisks = 0
            FCLusterswitchArr = CType(FilerDS.FMCLusterSwitch.Select("Switchid=" & FCswitch.SwitchID), FilerDataSet.FMCLusterSwitchRow())
            If FCLusterswitchArr.Length > 0 Then
                ontapversion = String.Empty
                ' When the storage system has no ONTAP version of its own, its primary filer's
                ' version is used instead.
                If FCLusterswitchArr(0).StorageSystemRow.IsONTAPVersionNull Then
                    ontapversion = FilerDS.Filer.FindByFilerID(FCLusterswitchArr(0).StorageSystemRow.PrimaryFilerID).ONTAPVersion
                Else
                    ontapversion = FCLusterswitchArr(0).StorageSystemRow.ONTAPVersion
                End If
                MaxNumberOfDisks = CalreRix.ASPEN_Util.getMaxNumberOfDiskOfFMC(FCswitch.GetFCSwitchPortRows().Length, ontapversion)

                For Each FCswitchportrow In FCswitch.GetFCSwitchPortRows()
                    ' Only ports connected to a shelf stack (NodeType.ShelfStack) are counted. Their
                    ' ConnectedItemID is looked up as a StackID, and an ID with no matching
                    ' stack adds nothing.
                    If Not FCswitchportrow.IsConnectedItemTypeNull AndAlso FCswitchportrow.ConnectedItemType = SDS_Globals.NodeType.ShelfStack Then
                        shelfstack = FilerDS.ShelfStack.FindByStackID(FCswitchportrow.ConnectedItemID)
                        If Not shelfstack Is Nothing Then
                            For Each shelf As DiskShelfRow In shelfstack.GetDiskShelfRows()
                                TotalDisks = TotalDisks + shelf.Disks
                            Next
                        End If
                    End If
                    ' Set for every port, so after the loop it holds the last port's
                    ' ConnectedItemID, which becomes the ID of the error row.
                    ConnectedItemID = FCswitchportrow.ConnectedItemID

                Next
                ' A total equal to the limit passes; only going over it is an Error. It is
                ' reported once per switch, with the switch location from LocationAB.
                If TotalDisks > MaxNumberOfDisks Then
                    msg = "Number of disks exceeds the maximum number allowed on switch"
                    section = "Disk Shelf"
                    ErrDS.List.AddListRow(ConnectedItemID, msg, FilerDS.StorageSystem.FindByClusterID(FCLusterswitchArr(0).ClusterID).ClusterName, section, "Switch Location " & FCLusterswitchArr(0).LocationAB, "Error")
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' With the advanced feature on, adds at most one Warning per storage system, with row ID
    ''' -1, when any of its disk shelves has StackID -1. The filter is a DataTable expression
    ''' built from the ClusterID.
    ''' </summary>
    Friend Sub check_UnAssignedDisks(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        If SDS_Globals.Feature_Advanced = True Then
            For Each sys As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem.Rows
                Dim ClusterId = sys.ClusterID()
                Dim diskshelfrow = CType(FilerDS.DiskShelf.Select("clusterID=" & ClusterId & " and StackID=-1"), FilerDataSet.DiskShelfRow())
                If diskshelfrow.Length > 0 Then
                    Dim errmsg As String = "There are DiskShelves not assigned to Shelf Stack"
                    ErrDS.List.AddListRow(-1, errmsg, sys.ClusterName, "Disk Shelf Unassigned", "UnAssigned DiskShelves ", "Warning")
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' With the advanced feature on, warns about DS4243 and DS2246 stacks outside FAS2040
    ''' systems whose two in ports are both mapped (IDs above -1) while neither out port is. A
    ''' stack with only one out port mapped, or with an in port unmapped, raises nothing here.
    ''' </summary>
    Friend Sub Check_SinglePath(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)

        If SDS_Globals.Feature_Advanced = False Then Exit Sub

        Dim stack As ShelfStackRow
        Dim msg, section As String
        Dim SS As CalreRix.FilerDataSet.StorageSystemRow
        For Each stack In FilerDS.ShelfStack
            SS = FilerDS.StorageSystem.FindByClusterID(stack.ClusterID)
            If (stack.StackType = "DS4243" Or stack.StackType = "DS2246") AndAlso stack.StorageSystemRow.Model <> "FAS2040" Then
                If (stack.InAFilerID > -1 And stack.InBFilerID > -1) And (stack.OutAFilerPortID = -1 And stack.OutBFilerPortID = -1) Then
                    msg = "Stack " & CStr(stack.StackNumber) & " has not MPHA configuration."
                    section = "Disk Shelf"
                    ErrDS.List.AddListRow(stack.StackID, msg, SS.ClusterName, section, "Stack " & CStr(stack.StackNumber), "Warning")
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Check DiskShelves ID is unique 
    ''' </summary>
    ''' <param name="FilerDS"></param>
    ''' <param name="myErrDS"></param>
    ''' <remarks></remarks>
    Friend Sub ShelfDuplicateCheck(ByVal FilerDS As CalreRix.FilerDataSet, ByRef myErrDS As CalreRix.ErrorList)
        ' Runs only when the advanced feature is on. Within each storage system, every pair of
        ' shelves in DS4243 or DS2246 stacks is compared, and shelves with no stack row are
        ' skipped. When two different DiskShelfIDs share a ShelfID, the inner shelf gets a
        ' Warning, and SSshelfList records reported DiskShelfIDs so that none is reported
        ' twice.
        If SDS_Globals.Feature_Advanced = False Then Exit Sub

        Dim db As New CalreRix.DBHelper(FilerDS)
        ' Shared across all storage systems for the whole check. Example with shelves A, B and
        ' C all at ShelfID 10: outer A reports B and C, outer B reports A and skips C, and
        ' outer C finds nothing new, so each shelf in the duplicate set gets exactly one
        ' Warning.
        Dim SSshelfList = New ArrayList
        For Each ss As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem.Rows
            For Each ShelfSS As FilerDataSet.DiskShelfRow In ss.GetDiskShelfRows()
                If ShelfSS.ShelfStackRow Is Nothing Then Continue For
                If ShelfSS.ShelfStackRow.StackType = "DS4243" Or ShelfSS.ShelfStackRow.StackType = "DS2246" Then
                    Dim ShelfDiskID As Integer = ShelfSS.ShelfID
                    For Each diskshelf As FilerDataSet.DiskShelfRow In ss.GetDiskShelfRows()
                        If diskshelf.ShelfStackRow Is Nothing Then Continue For
                        If diskshelf.ShelfStackRow.StackType = "DS4243" Or diskshelf.ShelfStackRow.StackType = "DS2246" Then
                            If ShelfSS.DiskShelfID <> diskshelf.DiskShelfID AndAlso ShelfDiskID = diskshelf.ShelfID AndAlso Not SSshelfList.Contains(diskshelf.DiskShelfID) Then
                                Dim errmsg As String
                                errmsg = "Duplicate Shelf Id in " + ss.ClusterName + " Stack " + CStr(diskshelf.ShelfStackRow.StackNumber) + "."
                                myErrDS.List.AddListRow(diskshelf.DiskShelfID, errmsg, ss.ClusterName, "Duplicate Shelf Id", " Stack " + CStr(diskshelf.ShelfStackRow.StackNumber), "Warning")
                                If Not SSshelfList.Contains(diskshelf.DiskShelfID) Then
                                    SSshelfList.Add(diskshelf.DiskShelfID)
                                End If

                            End If
                        End If
                    Next
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Runs without the advanced feature check. For each storage system it matches the model
    ''' and ONTAP version to the closest version known to SynergyDataManager and fetches the
    ''' platform/OS binding row. It then groups the system's disk shelves by DiskType with disk
    ''' counts summed, and checks per-type limits, the total drive limit, the ONTAP floor for
    ''' 100SSD drives and the SSD-only rule.
    ''' </summary>
    Friend Sub CheckMaxDriveLimit(ByVal FilerDS As CalreRix.FilerDataSet, ByRef myErrDS As CalreRix.ErrorList)
        For Each SS As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem.Rows

            ' When the storage system has no ONTAP version of its own, its primary filer's
            ' version is used instead.
            Dim SSONTAPVersion As String = If(SS.IsONTAPVersionNull, FilerDS.Filer.FindByFilerID(SS.PrimaryFilerID).ONTAPVersion, SS.ONTAPVersion)
            Dim ONTAPVersion As String = SynergyDataManager.getInstance.TryFindTheMostMatchedONTAPVersionInDM(SS.Model, SSONTAPVersion).Version
            Dim BoundPlatformOSRow As GaldaLor.Synergy.Data.DM.BoundPlatformOSRow = SynergyDataManager.getInstance.getPlatformOSBindingRow(SS.Model, ONTAPVersion)

            ' The query is deferred, so it is evaluated again by the loop below and by Count()
            ' later. Example: shelves of 24 and 12 disks of one type and 24 of another give
            ' two groups, 36 and 24.
            Dim diskTypeGroup = From Ds In SS.GetDiskShelfRows()
                                Group By Ds.DiskType Into numOfDisks = Sum(Ds.Disks)
                                Select DiskType, numOfDisks
            Dim lastDiskType As String = String.Empty
            Dim totaldrives As Integer = 0
            For Each dt In diskTypeGroup
                Dim driverow As GaldaLor.Synergy.Data.DM.DriveRow = SynergyDataManager.getInstance.getDiskDrive(dt.DiskType)
                lastDiskType = dt.DiskType
                ' Without a binding row no drive limit is checked, but the running total and
                ' the SSD rules below still run.
                If BoundPlatformOSRow IsNot Nothing Then
                    If dt.numOfDisks > SynergyDataManager.getInstance.getMaxDriveCountForDriveModel(BoundPlatformOSRow, driverow) Then
                        Dim msg As String = dt.DiskType + " exceed max such drive limit in " + SS.ClusterName
                        myErrDS.List.AddListRow(SS.ClusterID, msg, SS.ClusterName, "Exceed Max drive limit", dt.DiskType, "Error")
                    End If
                End If


                ' Continuing the example, totaldrives ends at 60, which is compared with
                ' MaxDriveCount after the loop.
                totaldrives += dt.numOfDisks
                ' lastDiskType equals the current group's type here. The 8.0.1 test uses the
                ' system's own (or primary filer's) ONTAPVersion, not the matched version above.
                If lastDiskType.Contains("100SSD") Then
                    If ASPEN_Util.isValidONTAPVersion(SSONTAPVersion, "8.0.1", True) = False Then
                        Dim msg As String = dt.DiskType + " require mimimul ONTAP version 8.0.1 " + SS.ClusterName
                        myErrDS.List.AddListRow(SS.ClusterID, msg, SS.ClusterName, "Drive", dt.DiskType, "Error")
                    End If
                End If

            Next
            If BoundPlatformOSRow IsNot Nothing AndAlso totaldrives > BoundPlatformOSRow.MaxDriveCount Then
                Dim msg As String = "Exceed max such drive limit in " & SS.ClusterName & ", " & SS.Model & " + " & SSONTAPVersion & " supports " & BoundPlatformOSRow.MaxDriveCount & " Drives"
                myErrDS.List.AddListRow(SS.ClusterID, msg, SS.ClusterName, "Exceed Max drive limit", SS.ClusterName, "Error")
            End If


            ' With a single group, lastDiskType is that group's type. The SSD-only Error
            ' applies when FAS2000DiskCount is null or zero, and any type name containing SSD
            ' counts.
            If diskTypeGroup.Count() = 1 Then 'Only one disk type
                If SS.IsFAS2000DiskCountNull OrElse CType(SS.FAS2000DiskCount, Double) = 0 Then  ' This is a usable Disk Shelf
                    If lastDiskType.Contains("SSD") Then ' SSD Checks
                        'This sounds like a new rule that non-SSD Stack should be attached
                        Dim msg As String = "A System with SSD drives must have another NON-SSD Stack attached "
                        myErrDS.List.AddListRow(SS.ClusterID, msg, SS.ClusterName, "SSD drives", SS.ClusterName, "Error")
                    End If
                End If
            End If


        Next
    End Sub


End Module

#End Region
