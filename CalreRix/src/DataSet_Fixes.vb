Imports GaldaLor.Synergy.Data.DM

''' <summary>
''' Upgrades a FilerDataSet loaded from an older project file in place, through a fixed sequence of
''' steps run by DoDataSetFixes. Most steps call AcceptChanges on the rows they touch, so the
''' upgrade does not show up as pending edits. Several steps read the project's SDSVersionNumber to
''' decide whether they apply, and updateProjectSDSVersionNumber overwrites it near the end, so
''' those checks must run before it. Shelf stacks are built before port usage is checked, because
''' the port check queries ShelfStack rows.
''' </summary>
Public Module DataSet_Fixes
    ''' <summary>
    ''' Only the first Project row is used. With no Project row, prow stays Nothing:
    ''' checkFilerPortUsage and the version stamp then do nothing, while fixVFilerIDInFlexvol still
    ''' runs.
    ''' </summary>
    Public Sub DoDataSetFixes(filerDS As FilerDataSet, plugin As GaldaLor.Synergy.Plugin.Interfaces.IPlugin)
        Dim prow As FilerDataSet.ProjectRow = Nothing
        If filerDS.Project.Rows.Count > 0 Then
            prow = filerDS.Project.Rows(0)
        End If

        LUNTable_iGroupID_MappedTo(filerDS)

        ''This must be called before checkFilerPortUsage()
        UpdateShelfInfoFromOldProject(filerDS)
        ' Stacks created by UpdateShelfInfoFromOldProject count here when deciding whether a port
        ' is used.
        checkFilerPortUsage(filerDS, prow)

        UpdateRaidGroupsFromOldProject(filerDS)

        fixVFilerIDInFlexvol(filerDS, prow)

        fixStorageSystemOntapVersion(filerDS)

        ' A plugin at version 4.7.x stamps "4.7", so on the next load fixVFilerIDInFlexvol skips
        ' this project.
        updateProjectSDSVersionNumber(filerDS, prow, plugin)

        SetAggregateType(filerDS)

        SetModel(filerDS)

    End Sub


    ''' <summary>
    ''' Fills a missing iGroupID on iGroup-preset LUNs by matching MappedTo against iGroup names on
    ''' the same filer, and takes the match only when exactly one exists. It then makes sure each
    ''' such LUN has at least one IGroupMappedLUN row.
    ''' </summary>
    Private Sub LUNTable_iGroupID_MappedTo(filerDS As FilerDataSet)
        '--if we're dealing with a project that was built using the IGroup Parameter
        '--Id we find empty Igroup IDs in the LUN table
        '--fix them to actually populate with the current iGroup setup...

        For Each lun As FilerDataSet.LUNRow In filerDS.LUN
            If lun.PresetValue = "iGroup" And lun.IsiGroupIDNull Then
                ' Single quotes in the name are doubled so the Select filter keeps it as one
                ' literal.
                Dim igroups() As FilerDataSet.iGroupRow = filerDS.iGroup.Select("FilerID = " & lun.FilerID & " AND Name = '" & lun.MappedTo.Replace("'", "''") & "'")
                If igroups.Length = 1 Then
                    Dim igroup As FilerDataSet.iGroupRow
                    igroup = CType(igroups(0), FilerDataSet.iGroupRow)
                    lun.iGroupID = igroup.iGroupID
                End If
            End If

            ' Also covers LUNs whose ID was filled just above; a negative iGroupID gets no
            ' mapping.
            If lun.PresetValue = "iGroup" AndAlso Not lun.IsiGroupIDNull AndAlso lun.iGroupID > -1 Then
                If lun.GetiGroupMappedLUNRows.Length = 0 Then
                    Dim newMapping As FilerDataSet.IGroupMappedLUNRow
                    newMapping = filerDS.IGroupMappedLUN.NewIGroupMappedLUNRow
                    newMapping.LUNID = lun.LUNID
                    newMapping.iGroupID = lun.iGroupID
                    ' RefID takes the LUN's ID, or 0 when ID is null.
                    If lun.IsIDNull Then
                        newMapping.RefID = 0
                    Else
                        newMapping.RefID = lun.ID
                    End If
                    newMapping.MappedTo = lun.MappedTo
                    filerDS.IGroupMappedLUN.AddIGroupMappedLUNRow(newMapping)
                    filerDS.IGroupMappedLUN.AcceptChanges()
                End If
            End If
        Next
        ' Accepts the iGroupID edits made in the loop.
        filerDS.LUN.AcceptChanges()
    End Sub

    ''' <summary>
    ''' DS2246 stacks are left alone. FC and ATA are kept, DS14 FC and DS14 ATA are written back
    ''' unchanged and accepted, and any other type becomes DS4243 (a stack typed SAS ends up
    ''' DS4243). Shelves in every non-DS2246 stack then go through UpdateShelfModel.
    ''' </summary>
    Private Sub UpdateShelfStack(filerds As FilerDataSet)

        For Each stack As FilerDataSet.ShelfStackRow In filerds.ShelfStack
            If stack.StackType = "DS2246" Then

            Else
                Select Case stack.StackType
                    Case "FC"
                        'do no change
                    Case "DS14 FC"
                        stack.StackType = "DS14 FC"
                        stack.AcceptChanges()

                    Case "ATA"
                        'do no change
                    Case "DS14 ATA"
                        stack.StackType = "DS14 ATA"
                        stack.AcceptChanges()

                    Case Else
                        stack.StackType = "DS4243"
                        stack.AcceptChanges()
                End Select

                For Each shelf As FilerDataSet.DiskShelfRow In stack.GetDiskShelfRows
                    UpdateShelfModel(shelf)
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks a path from the first DiskShelf row only. A null ClusterID marks the old layout: if
    ''' that shelf's ShelfID is above 0, stacks are rebuilt from port connections; otherwise each
    ''' shelf takes the cluster of the filer that owns its first module, and StackID -1. A shelf
    ''' that has a ClusterID, a model with no hyphen and a model other than DS4243 sends the project
    ''' through UpdateShelfStack.
    ''' </summary>
    Private Sub UpdateShelfInfoFromOldProject(ByVal filerDS As FilerDataSet)
        Dim DiskShelfAssigned As Boolean = False
        Dim SkipTheRest As Boolean = False
        If filerDS.DiskShelf.Rows.Count > 0 Then
            Dim dshelf As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.Rows(0)
            If dshelf.IsClusterIDNull Then
                DiskShelfAssigned = True
                If dshelf.ShelfID > 0 Then
                    SkipTheRest = True
                End If
            Else
                If Not dshelf.ShelfModel.Contains("-") AndAlso dshelf.ShelfModel <> "DS4243" Then
                    UpdateShelfStack(filerDS)
                End If
            End If
        End If

        If DiskShelfAssigned Then
            If SkipTheRest Then
                ' Scans the ports of each storage system's primary filer. The slot-A modules on
                ' one port form one new stack, cabled in on side A from that port, and the port is
                ' marked Used.
                For Each stor As FilerDataSet.StorageSystemRow In filerDS.StorageSystem.Rows
                    Dim filerPorts() As DataRow
                    filerPorts = filerDS.FilerPort.Select("filerid = " & stor.PrimaryFilerID)
                    For z As Integer = 0 To filerPorts.Length - 1
                        Dim rePortoPort As FilerDataSet.FilerPortRow = filerPorts(z)
                        Dim ModulesConnected() As FilerDataSet.ShelfModuleRow
                        ModulesConnected = filerDS.ShelfModule.Select("Portid=" & rePortoPort.PortID & " AND ModuleSlot = 'A'")
                        If ModulesConnected.Length > 0 Then
                            'Create a New ShelfStack
                            Dim ShelfStack As FilerDataSet.ShelfStackRow
                            ShelfStack = filerDS.ShelfStack.NewShelfStackRow
                            Dim db As New DBHelper(filerDS)
                            ShelfStack.StackNumber = db.getNextStackNumberInCluster(stor.ClusterID)

                            Dim dshelf As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.FindByDiskShelfID(ModulesConnected(0).DiskShelfID)
                            ' The stack type follows the disk type of the first connected shelf; a
                            ' disk type with neither FC nor ATA leaves StackType unset.
                            If dshelf.DiskType.Contains("FC") Then
                                ShelfStack.StackType = "DS14 FC"
                            ElseIf dshelf.DiskType.Contains("ATA") Then
                                ShelfStack.StackType = "DS14 ATA"
                            End If

                            ShelfStack.InAFilerID = stor.PrimaryFilerID
                            ShelfStack.InAFilerPortID = rePortoPort.PortID
                            ShelfStack.ClusterID = stor.ClusterID
                            rePortoPort.Used = True
                            ' Side B is filled only when the first shelf's B module sits on the
                            ' partner filer, and that partner port is then marked Used as well.
                            If stor.Clustered Then
                                Dim InBModule() As FilerDataSet.ShelfModuleRow
                                InBModule = filerDS.ShelfModule.Select("diskshelfid=" & ModulesConnected(0).DiskShelfID & " And ModuleSlot='B'")
                                If InBModule.Length > 0 AndAlso InBModule(0).FilerID = stor.PartnerFilerID Then
                                    Dim rePortoPortB As FilerDataSet.FilerPortRow = filerDS.FilerPort.FindByPortID(InBModule(0).PortID)
                                    ShelfStack.InBFilerID = InBModule(0).FilerID
                                    ShelfStack.InBFilerPortID = InBModule(0).PortID
                                    rePortoPortB.Used = True
                                End If
                            End If
                            filerDS.ShelfStack.AddShelfStackRow(ShelfStack)
                            filerDS.FilerPort.AcceptChanges()

                            ' Every shelf on the port is tied to the new stack and to the storage
                            ' system's cluster.
                            For Each module1 As FilerDataSet.ShelfModuleRow In ModulesConnected
                                Dim dshelf1 As FilerDataSet.DiskShelfRow = filerDS.DiskShelf.FindByDiskShelfID(module1.DiskShelfID)
                                dshelf1.ShelfModuleType = module1.ModuleType
                                dshelf1.StackID = ShelfStack.StackID
                                dshelf1.ClusterID = stor.ClusterID
                                dshelf1.ShelfModuleType = module1.ModuleType
                            Next
                        End If
                    Next

                Next

            Else
                For Each dshelf As FilerDataSet.DiskShelfRow In filerDS.DiskShelf.Rows
                    Dim ShelfModules() As FilerDataSet.ShelfModuleRow
                    ShelfModules = filerDS.ShelfModule.Select("DiskShelfID=" & dshelf.DiskShelfID)
                    If ShelfModules.Length > 0 Then
                        Dim ShelfModule As FilerDataSet.ShelfModuleRow
                        ShelfModule = ShelfModules(0)
                        Dim ClusterID As Integer = filerDS.Filer.FindByFilerID(ShelfModule.FilerID).ClusterID
                        dshelf.ClusterID = ClusterID
                        dshelf.ShelfModuleType = ShelfModule.ModuleType
                        dshelf.StackID = -1
                    End If
                Next
            End If

            filerDS.ShelfStack.AcceptChanges()
            filerDS.DiskShelf.AcceptChanges()
        End If

        ' Runs on every path and after UpdateShelfStack, so DS4243 shelves are split by disk type,
        ' including those that UpdateShelfModel set to plain DS4243. A DiskType containing SAS
        ' gives DS4243 SAS; anything else gives DS4243 SATA.
        For Each ds As FilerDataSet.DiskShelfRow In filerDS.DiskShelf
            If ds.ShelfModel = "DS4243" Then
                If ds.DiskType.Contains("SAS") Then
                    ds.ShelfModel = "DS4243 SAS"
                Else
                    ds.ShelfModel = "DS4243 SATA"
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Skipped for projects stamped 4.7 or later. Otherwise every flexvol with no MultiStore row,
    ''' or whose MultiStore row belongs to another filer, gets the vFiler0 ID that DBHelper returns
    ''' for the flexvol's own filer.
    ''' </summary>
    Private Sub fixVFilerIDInFlexvol(filerDS As FilerDataSet, prow As FilerDataSet.ProjectRow)
        If Not prow Is Nothing AndAlso Not prow.IsSDSVersionNumberNull AndAlso validateProjectVersionNumber(prow.SDSVersionNumber, "4.7") Then
            Exit Sub
        End If

        Dim db As New DBHelper(filerDS)
        For Each flexvol As FilerDataSet.FlexVolRow In filerDS.FlexVol
            If flexvol.MultiStoreRow Is Nothing OrElse (flexvol.MultiStoreRow.FilerID <> flexvol.FilerID) Then
                flexvol.BeginEdit()
                flexvol.vFilerID = db.GetVfiler0ID(flexvol.FilerID)
                flexvol.EndEdit()
                flexvol.AcceptChanges()
            End If
        Next
    End Sub
    ''' <summary>
    ''' A storage system's missing ONTAPVersion is copied from its first filer row; systems with no
    ''' filers stay null.
    ''' </summary>
    Private Sub fixStorageSystemOntapVersion(filerDS As FilerDataSet)
        For Each ss As FilerDataSet.StorageSystemRow In filerDS.StorageSystem.Rows
            If ss.IsONTAPVersionNull AndAlso ss.GetFilerRows.Length > 0 Then
                ss.BeginEdit()
                ss.ONTAPVersion = ss.GetFilerRows(0).ONTAPVersion
                ss.EndEdit()
                ss.AcceptChanges()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs only for projects with no version stamp. A port not yet Used becomes Used when any
    ''' shelf stack side references it, or when an FC switch port connects to it as a filer, partner
    ''' or NVRAM port; otherwise it is left as it is.
    ''' </summary>
    Private Sub checkFilerPortUsage(ByVal filerDS As FilerDataSet, ByVal prow As FilerDataSet.ProjectRow)
        Dim x As FilerDataSet.FilerPortRow
        If Not prow Is Nothing AndAlso prow.IsSDSVersionNumberNull Then
            For Each x In filerDS.FilerPort.Rows
                'check for update
                If Not x.Used Then
                    'FilerPort is not used
                    'check existing shelfstacks
                    If filerDS.ShelfStack.Select("InAFilerPortID=" & x.PortID & " Or InBFilerPortID=" & x.PortID & " Or OutAFilerPortID= " & x.PortID & " Or OutBFilerPortID=" & x.PortID).Length > 0 Then
                        x.Used = True
                        x.AcceptChanges()
                    Else
                        'check existing fcswitch usage
                        If filerDS.FCSwitchPort.Select("ConnectedItemID=" & x.PortID & " And (ConnectedItemType=" & enumONTAPConnectedItemType.FilerPort & " or ConnectedItemType=" & enumONTAPConnectedItemType.PartnerPort & " or ConnectedItemType=" & enumONTAPConnectedItemType.NVRAMPort & ")").Length > 0 Then
                            x.Used = True
                            x.AcceptChanges()
                        Else
                            'need to check for prototype controller usage at the moment. 
                            'Otherwise the methods used to check free tray slots will fail.
                            'auto check for ALUA & ALUA as partner in user selected parameters, no need any flag in project level 
                            'this is not a project update
                        End If
                    End If

                End If
            Next
            'only for project version before 2206
            'if sdsversionnumber is null then the project is not build after 2206
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds RAID groups when the project has none, or when the first RaidGroup row has no disk
    ''' rows; only that first row is checked. Each aggregate is then split into groups, each with
    ''' one RaidGroupDisks row, and AdvRGLayout is turned off.
    ''' </summary>
    Private Sub UpdateRaidGroupsFromOldProject(ByVal filerDS As FilerDataSet)
        'Check if RG Exists. 
        Dim AutoCreateRG As Boolean = False
        If filerDS.RaidGroup.Rows.Count = 0 Then
            AutoCreateRG = True
        Else
            Dim rg As FilerDataSet.RaidGroupRow = filerDS.RaidGroup.Rows(0)
            If rg.GetRaidGroupDisksRows.Length = 0 Then
                AutoCreateRG = True
            End If
        End If
        If AutoCreateRG Then
            For Each agg As FilerDataSet.AggregateRow In filerDS.Aggregate.Rows
                ' Integer division rounded up: Disks 30 and RGSize 14 give 30 \ 14 = 2, plus 1 for
                ' the remainder of 2, so 3 groups.
                Dim totalRGNum As Integer = agg.Disks \ agg.RGSize
                If agg.Disks Mod agg.RGSize > 0 Then
                    totalRGNum = totalRGNum + 1
                End If
                Dim ONTAPDiskSizeGB As Long = WAFL.helperGetDiskOntapSize_GB(agg.DiskType, filerDS)
                For RGNum As Integer = 0 To totalRGNum - 1
                    Dim rg As FilerDataSet.RaidGroupRow = filerDS.RaidGroup.NewRaidGroupRow
                    rg.AggregateID = agg.AggregateID
                    rg.ONTAPSizeGB = ONTAPDiskSizeGB
                    rg.RGSize = agg.RGSize
                    filerDS.RaidGroup.AddRaidGroupRow(rg)

                    Dim rgd As FilerDataSet.RaidGroupDisksRow = filerDS.RaidGroupDisks.NewRaidGroupDisksRow
                    rgd.RAIDGroupID = rg.RAIDGroupID
                    rgd.DiskSize = agg.DiskType
                    ' Every group gets RGSize disks except the last, which takes the remainder:
                    ' for 30 and 14, groups 0, 1 and 2 get 14, 14 and 30 - 28 = 2.
                    If agg.Disks - (RGNum * agg.RGSize) > agg.RGSize Then
                        rgd.Disks = agg.RGSize
                    Else
                        rgd.Disks = agg.Disks - (RGNum * agg.RGSize)
                    End If
                    filerDS.RaidGroupDisks.AddRaidGroupDisksRow(rgd)
                    rg.AcceptChanges()
                    rgd.AcceptChanges()
                Next
                agg.BeginEdit()
                agg.AdvRGLayout = False
                agg.EndEdit()
                agg.AcceptChanges()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Compares dotted versions numerically, part by part, and returns True when projectVersion is
    ''' at least requiredVersionNumber. With 4.7 required: 4.10 gives True since 10 &gt; 7, 4.6
    ''' gives False, and 5 gives True on the first part. 4 gives False because the required version
    ''' has more parts, while 4.7.1 gives True once its extra part is reached.
    ''' </summary>
    Private Function validateProjectVersionNumber(projectVersion As String, requiredVersionNumber As String) As Boolean
        Dim existVersionArr As String() = projectVersion.Split(New Char() {"."c})
        Dim LowestRequiredVerionArr As String() = requiredVersionNumber.Split(New Char() {"."c})

        Dim existVersion As Int32
        Dim requiredVersion As Int32
        For i = 0 To existVersionArr.Length - 1
            ' Extra parts beyond the required version count as newer or equal.
            If LowestRequiredVerionArr.Length < i + 1 Then Return True
            existVersion = CInt(existVersionArr(i))
            requiredVersion = CInt(LowestRequiredVerionArr(i))
            If existVersion <> requiredVersion Then
                If existVersion > requiredVersion Then Return True
                Return False
            End If
        Next
        If LowestRequiredVerionArr.Length > existVersionArr.Length Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Writes the running plugin's Major.Minor as the project version when the stamp is missing or
    ''' differs; a project opened without a plug-in (stand-alone) keeps its stamp.
    ''' </summary>
    Private Sub updateProjectSDSVersionNumber(filerDS As FilerDataSet, prow As FilerDataSet.ProjectRow, plugin As GaldaLor.Synergy.Plugin.Interfaces.IPlugin)
        If Not prow Is Nothing AndAlso plugin IsNot Nothing Then
            Dim sdsVersion As Object = getSDSVersion(plugin)
            If prow.IsSDSVersionNumberNull OrElse prow.SDSVersionNumber <> sdsVersion Then
                prow.SDSVersionNumber = sdsVersion
                prow.AcceptChanges()
            End If
        End If
    End Sub
    Private Function getSDSVersion(plugin As GaldaLor.Synergy.Plugin.Interfaces.IPlugin) As String
        If Not plugin.Version Is Nothing Then
            Dim major As Integer = plugin.Version.Major
            Dim minor As Integer = plugin.Version.Minor
            Return major & "." & minor
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Maps older shelf model names to the hyphenated form and folds DS4243 SAS and DS4243 SATA
    ''' into plain DS4243; unlisted names are kept. The row is accepted in every case.
    ''' </summary>
    Private Sub UpdateShelfModel(ByVal shelf As FilerDataSet.DiskShelfRow)
        Select Case shelf.ShelfModel
            Case "MK2"
                shelf.ShelfModel = "DS14-MK2-FC"
            Case "MK4"
                shelf.ShelfModel = "DS14-MK4-FC"
            Case "AT"
                shelf.ShelfModel = "DS14-MK2-AT"
            Case "DS4243 SAS"
                shelf.ShelfModel = "DS4243"
            Case "DS4243 SATA"
                shelf.ShelfModel = "DS4243"
            Case "DS14 mk2 FC"
                shelf.ShelfModel = "DS14-MK2-FC"
            Case "DS14 mk4 FC"
                shelf.ShelfModel = "DS14-MK4-FC"
            Case "DS14 mk2 AT"
                shelf.ShelfModel = "DS14-MK2-AT"
        End Select
        shelf.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Sets AggrType only where it is null: 2 when the owning filer's ONTAP version starts with 8
    ''' (for example 8.1), otherwise 1 (for example 7.3). No AcceptChanges is called here, so these
    ''' edits stay pending in the row state.
    ''' </summary>
    Private Sub SetAggregateType(filerDS As FilerDataSet)
        For Each aggr As FilerDataSet.AggregateRow In filerDS.Aggregate
            If Not aggr.IsAggrTypeNull Then Continue For

            aggr.BeginEdit()

            If aggr.FilerRow.ONTAPVersion.StartsWith("8") Then
                aggr.AggrType = SDS_Globals.AggregateType.Aggr64Bit
            Else
                aggr.AggrType = SDS_Globals.AggregateType.Aggr32Bit
            End If
            aggr.EndEdit()
        Next
    End Sub
    ''' <summary>
    ''' Acts on storage systems flagged Clustered whose platform entry does not report IsClustered
    ''' as yes, in any letter case. It looks up the clustered model matching the current one; if one
    ''' is found, the system and each of its filers take its name, otherwise the model is kept.
    ''' </summary>
    Private Sub SetModel(filerDS As FilerDataSet)
        For Each stor In filerDS.StorageSystem
            ' Because this uses And rather than AndAlso, the platform lookup also runs for systems
            ' that are not clustered.
            If stor.Clustered = True And (SynergyDataManager.getInstance.getGaldaLorPlatform(stor.Model).IsClustered.ToLower() = "yes") = False Then
                Dim correctedModel = SynergyDataManager.getInstance.getDM.PlatformModel.FindModelConsideringWhetherSystemIsClustered(stor.Model, True)
                If Not correctedModel Is Nothing Then
                    stor.Model = correctedModel.Name
                    For Each filer In stor.GetFilerRows
                        filer.Model = stor.Model
                    Next
                End If
            End If
        Next
    End Sub

End Module
