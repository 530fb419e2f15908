Imports GaldaLor.Synergy.Data
Imports GaldaLor.Synergy.Data.DM

''' <summary>
''' Converts in both directions between FilerDataSet and the portable model. CreatePortableModelNode
''' walks each storage system down to LUNs and RAID-group disks to build a model, and
''' ClonePortableModel walks a model back into FilerDataSet rows. Both use the private helpers below
''' to encode and decode comma-delimited settings, sizes, ports, shelves and stacks. All lookups go
''' through the shared SynergyDataManager instance, and the class keeps no state besides the default
''' version constant, so one instance can be reused for any number of calls.
''' </summary>
Public Class PortableModelUtils

    ''' <summary>
    ''' ClonePortableModel uses this only when a storage system has neither a positive DM_OSId nor
    ''' an ImportedOperatingSystemVersion. The value still goes through the same version checks and
    ''' DM matching as any other version string.
    ''' </summary>
    Private Const DefaultONTAPVersion As String = "7.3.2"

    ''' <summary>
    ''' Builds and returns a new portable model from every storage system in FilerDS, which is only
    ''' read. For each system it first creates shelves and their spare drives, then controllers,
    ''' aggregates, volumes, qtrees and LUNs. Last come RAID groups, which claim matching drives
    ''' from the system's unowned drives and mark them as parity or data. The shelves must come
    ''' first: without them the drive lookup for RAID groups finds nothing and shows its warning.
    ''' </summary>
    Public Function CreatePortableModelNode(ByVal FilerDS As FilerDataSet) As GaldaLor.Synergy.Model.Portability.PortableModel

        Dim pmModel As GaldaLor.Synergy.Model.Portability.PortableModel = GaldaLor.Synergy.Model.Portability.PortableModelFactory.MakePortableModel
        Dim ims As String = String.Empty
        Dim conDM As DM = SynergyDataManager.getInstance.getDM()
        Dim helpDB As DBHelper = New DBHelper(FilerDS)

        ' Storage systems are converted independently. Rows of one system never refer to rows of
        ' another, so the order of FilerDS.StorageSystem only decides the order of rows in the
        ' model.
        For Each drStorageSystem As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem
            Dim drPMStorageSystem As GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow = pmModel.StorageSystem.NewStorageSystemRow
            Dim plf As PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(drStorageSystem.Model)
            ' When no DM release matches, DM_OSId becomes -1 and the raw version string is kept.
            ' ClonePortableModel relies on this: it treats any DM_OSId of zero or less as
            ' unmatched and falls back to ImportedOperatingSystemVersion.
            Dim os As OperatingSystemReleaseRow = SynergyDataManager.getInstance.TryFindTheMostMatchedONTAPVersionInDM(plf, drStorageSystem.ONTAPVersion)
            If os Is Nothing Then
                drPMStorageSystem.DM_OSId = -1
                drPMStorageSystem.ImportedOperatingSystemVersion = drStorageSystem.ONTAPVersion
            Else
                drPMStorageSystem.DM_OSId = os.OSId
                drPMStorageSystem.ImportedOperatingSystemVersion = os.Version
            End If
            drPMStorageSystem.DM_PlatformModelId = plf.PlatformModelId
            drPMStorageSystem.ImportedModel = ims
            pmModel.StorageSystem.AddStorageSystemRow(drPMStorageSystem)
            ' Every disk shelf becomes a portable shelf with one spare drive per disk. This gives
            ' the RAID-group step below drives of this storage system to claim.
            For Each drDiskShelf As FilerDataSet.DiskShelfRow In drStorageSystem.GetDiskShelfRows
                CreatePMShelfDriveRow(drDiskShelf, pmModel, drPMStorageSystem)
            Next
            ' Onboard disks are kept as a count on the storage system rather than as a shelf row.
            ' A positive count is expanded here into an embedded shelf with that many drives; a
            ' null or zero count adds nothing.
            If Not drStorageSystem.IsFAS2000DiskCountNull AndAlso drStorageSystem.FAS2000DiskCount > 0 Then
                CreateEmbeddedPMShelfDriveRow(plf, drStorageSystem, pmModel, drPMStorageSystem)
            End If

            ' Each filer of the storage system becomes one controller. Its hostname becomes the
            ' controller name, and the serial number is copied only when present.
            For Each drFiler As FilerDataSet.FilerRow In drStorageSystem.GetFilerRows

                Dim drPMController As GaldaLor.Synergy.Model.Portability.PortableModel.ControllerRow = pmModel.Controller.NewControllerRow
                drPMController.Name = drFiler.Hostname
                drPMController.StorageSystemId = drPMStorageSystem.StorageSystemId
                If Not drFiler.IsSerialNumberNull Then
                    drPMController.ImportedSerialNumber = drFiler.SerialNumber
                End If
                pmModel.Controller.AddControllerRow(drPMController)
                ' This is assigned once per controller, so the storage system ends up with the
                ' ExistingObject value of the last filer returned by GetFilerRows.
                drPMStorageSystem.IsImported = drFiler.ExistingObject
                For Each drAggregate As FilerDataSet.AggregateRow In drFiler.GetAggregateRows
                    Dim drPMAggregate As GaldaLor.Synergy.Model.Portability.PortableModel.AggregateRow = pmModel.Aggregate.NewAggregateRow
                    drPMAggregate.ControllerId = drPMController.ControllerId
                    drPMAggregate.Name = drAggregate.Name
                    drPMAggregate.SnapReserve = drAggregate.SnapReserve
                    drPMAggregate.IsImported = drAggregate.ExistingObject
                    ' Options and status are flattened into the comma-delimited strings that
                    ' SetAggrCommaDelimitedOptions and SetAggrCommaDelimitedStatus parse back on
                    ' import.
                    drPMAggregate.CommaDelimitedOptions = GetAggrCommaDelimitedOptions(drAggregate)
                    drPMAggregate.CommaDelimitedStatus = GetAggrCommaDelimitedStatus(drAggregate)
                    ' AggrType 1 maps to "32-bit", and every other value maps to "64-bit". The
                    ' import side maps "32-bit" back to 1 and anything else to 2.
                    drPMAggregate.AggregateType = IIf(drAggregate.AggrType = SDS_Globals.AggregateType.Aggr32Bit, "32-bit", "64-bit")
                    pmModel.Aggregate.AddAggregateRow(drPMAggregate)
                    ' Each volume is tied to both the controller and the aggregate just created,
                    ' and its settings are flattened into the same four comma-delimited strings
                    ' the import side reads.
                    For Each drVolume As FilerDataSet.FlexVolRow In drAggregate.GetFlexVolRows
                        Dim drPMVolume As GaldaLor.Synergy.Model.Portability.PortableModel.VolumeRow = pmModel.Volume.NewVolumeRow
                        drPMVolume.ControllerId = drPMController.ControllerId
                        drPMVolume.AggregateId = drPMAggregate.AggregateId
                        drPMVolume.Name = drVolume.Name
                        drPMVolume.SecurityStyle = drVolume.SecurityStyle
                        drPMVolume.SnapReserve_Pct = drVolume.SnapReserve

                        'set volume container size
                        drPMVolume.ProvisionedSize_Bytes = GetSizeInMB(drVolume.Size, drVolume.Unit)

                        drPMVolume.CommaDelimitedOptions = GetVolCommaDelimitedOptions(drVolume)
                        drPMVolume.CommaDelimitedStatus = GetVolCommaDelimitedStatus(drVolume)
                        drPMVolume.CommaDelimitedSnapshotAutoDeleteSettings = GetVolCommaDelimitedSnapshotAutoDeleteSettings(drVolume)
                        drPMVolume.CommaDelimitedVolAutoSizeSettings = GetVolCommaDelimitedVolAutoSizeSettings(drVolume)
                        pmModel.Volume.AddVolumeRow(drPMVolume)

                        'put LUN under volume
                        For Each drLUN As FilerDataSet.LUNRow In drVolume.GetLUNRows
                            ' LUNs that belong to a qtree are skipped here. The qtree loop below
                            ' writes them with both VolumeId and QtreeId, so no LUN is written
                            ' twice.
                            If drLUN.IsexpQTreeNull Then
                                Dim drPMLUN As GaldaLor.Synergy.Model.Portability.PortableModel.LunRow = pmModel.Lun.NewLunRow
                                drPMLUN.VolumeId = drPMVolume.VolumeId
                                drPMLUN.FullPath = drLUN.expFullPath
                                drPMLUN.SpaceReservationIsEnabled = drLUN.Reserved

                                'set lun container size
                                drPMLUN.Size_Bytes = GetSizeInMB(drLUN.Size, drLUN.Unit)

                                pmModel.Lun.AddLunRow(drPMLUN)
                            End If
                        Next

                        'put Qtree under volume
                        For Each drQtree As FilerDataSet.QtreeRow In drVolume.GetQtreeRows
                            ' Qtrees keep only their name and security style. Their LUNs follow
                            ' immediately so each one can carry the QtreeId of the row just added.
                            Dim drPMQtree As GaldaLor.Synergy.Model.Portability.PortableModel.QtreeRow = pmModel.Qtree.NewQtreeRow
                            drPMQtree.VolumeId = drPMVolume.VolumeId
                            drPMQtree.Name = drQtree.Name
                            drPMQtree.SecurityStyle = drQtree.SecurityStyle
                            pmModel.Qtree.AddQtreeRow(drPMQtree)
                            For Each drLUN As FilerDataSet.LUNRow In drQtree.GetLUNRows
                                Dim drPMLUN As GaldaLor.Synergy.Model.Portability.PortableModel.LunRow = pmModel.Lun.NewLunRow
                                drPMLUN.QtreeId = drPMQtree.QtreeId
                                drPMLUN.VolumeId = drPMVolume.VolumeId
                                drPMLUN.FullPath = drLUN.expFullPath
                                drPMLUN.SpaceReservationIsEnabled = drLUN.Reserved

                                'set lun container size
                                drPMLUN.Size_Bytes = GetSizeInMB(drLUN.Size, drLUN.Unit)

                                pmModel.Lun.AddLunRow(drPMLUN)
                            Next
                        Next
                    Next
                    ' i numbers this aggregate's RAID groups from 0 in the order GetRaidGroupRows
                    ' returns them. tot is the number of parity disks per disk-size row: 2 for
                    ' "RAID-DP", 1 for "RAID4", and 0 for any other spelling, which makes every
                    ' disk a data disk.
                    Dim i As Integer = 0
                    Dim tot As Integer = 0
                    If drAggregate.RAIDType = "RAID-DP" Then
                        tot = 2
                    ElseIf drAggregate.RAIDType = "RAID4" Then
                        tot = 1
                    End If
                    ' Each FilerDataSet RAID group becomes a portable RAID group. Its disks are
                    ' not created here; existing spare drives from the shelves are reassigned to
                    ' it.
                    For Each drRaidGroup As FilerDataSet.RaidGroupRow In drAggregate.GetRaidGroupRows
                        Dim drPMRaidGroup As GaldaLor.Synergy.Model.Portability.PortableModel.RaidGroupRow = pmModel.RaidGroup.NewRaidGroupRow
                        drPMRaidGroup.AggregateId = drPMAggregate.AggregateId
                        drPMRaidGroup.RaidGroupNumber = i
                        pmModel.RaidGroup.AddRaidGroupRow(drPMRaidGroup)

                        For Each drRaidGroupDisks As FilerDataSet.RaidGroupDisksRow In drRaidGroup.GetRaidGroupDisksRows
                            ' A RaidGroupDisks row whose size WAFL classifies as "LUN" ends the
                            ' scan of this RAID group. Any later size rows in the same group get
                            ' no drives.
                            If WAFL.GetDiskType(drRaidGroupDisks.DiskSize) = "LUN" Then
                                Exit For
                            Else
                                ' iDiskCount restarts at 1 for each disk-size row, so parity is
                                ' handed out per row. A RAID-DP group with one row of 16 disks
                                ' yields 2 parity and 14 data drives. The same group split into
                                ' two size rows gets 2 parity drives in each row.
                                For iDiskCount As Integer = 1 To drRaidGroupDisks.Disks
                                    Try
                                        ' Takes the first unowned drive whose DM drive model name
                                        ' equals the row's DiskSize. When none matches, First
                                        ' throws and the catch shows a message for that disk and
                                        ' carries on. A shortfall of several disks therefore shows
                                        ' the message several times.
                                        Dim drPMDiskDrive As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow = (From dr As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow In drPMStorageSystem.UnOwnedDiskDrives Where dr.DriveModel.SDS_DriveName = drRaidGroupDisks.DiskSize).First
                                        drPMDiskDrive.Role = IIf(iDiskCount <= tot, "parity", "data")
                                        drPMDiskDrive.RaidGroupId = drPMRaidGroup.RaidGroupId
                                        ' Both the id columns and the parent-row properties are
                                        ' set, so the drive is linked to its controller and RAID
                                        ' group through the model's relations as well as by id.
                                        drPMDiskDrive.OwningControllerId = drPMController.ControllerId
                                        drPMDiskDrive.ControllerRow = drPMController
                                        drPMDiskDrive.RaidGroupRow = drPMRaidGroup
                                    Catch ex As Exception
                                        MsgBox("No enough drives are assigned to RaidGroups. Fix errors in the project before you save, otherwise, the number of drive in " & drAggregate.expController & ":" & drAggregate.Name & " may be less when this project is opened in other plugins.")
                                    End Try

                                Next
                            End If

                        Next
                        ' The RAID group number advances only after all of a group's disks are
                        ' handled, so numbering stays 0, 1, 2… within each aggregate.
                        i = i + 1
                    Next
                Next
            Next
        Next
        Return pmModel
    End Function


    ''' <summary>
    ''' Emits only the non-null settings, each as key=value followed by a comma, so the result is
    ''' either empty or ends with a comma. An aggregate with RGSize 16 and RAIDType "RAID-DP", and
    ''' the other two null, gives "raidsize=16,raidtype=RAID-DP,".
    ''' </summary>
    Private Function GetAggrCommaDelimitedOptions(ByVal drAggregate As FilerDataSet.AggregateRow) As String
        'raidsize=8,raidtype=raid_dp,syncmirrored=on,snaplock=notdefined,
        Dim result As String = ""
        If Not drAggregate.IsRGSizeNull Then
            result &= "raidsize=" & drAggregate.RGSize & ","
        End If
        If Not drAggregate.IsRAIDTypeNull Then
            result &= "raidtype=" & drAggregate.RAIDType & ","
        End If
        If Not drAggregate.IsSyncMirroredNull Then
            result &= "syncmirrored=" & drAggregate.SyncMirrored & ","
        End If
        If Not drAggregate.IsSnapLockNull Then
            result &= "snaplock=" & drAggregate.SnapLock & ","
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes the raw RAIDType followed by a comma, then appends "aggr" for a root aggregate,
    ''' giving for example "RAID-DP,aggr". On import only the presence of the "aggr" key is checked,
    ''' to set RootAggr.
    ''' </summary>
    Private Function GetAggrCommaDelimitedStatus(ByVal drAggregate As FilerDataSet.AggregateRow) As String
        'aggr,raid_dp,mirrored,inconsistent,normal
        Dim result As String = ""
        result &= drAggregate.RAIDType & ","
        If drAggregate.RootAggr Then
            result &= "aggr"
        End If
        Return result
    End Function

    ''' <summary>
    ''' no_atime_update is always written, and a null value counts as off. The other five flags are
    ''' written in a fixed order with "on" or "off" taken from their Boolean columns.
    ''' </summary>
    Private Function GetVolCommaDelimitedOptions(ByVal drFlexVol As FilerDataSet.FlexVolRow) As String
        Dim result As String = ""

        result &= "no_atime_update="
        If Not drFlexVol.IsNoATimeUpdateNull AndAlso drFlexVol.NoATimeUpdate = True Then
            result &= "on,"
        Else
            result &= "off,"
        End If

        result &= "nosnap="
        If Not drFlexVol.IsNoSnapNull Then
            If drFlexVol.NoSnap Then
                result &= "on,"
            Else
                result &= "off,"
            End If
        End If

        result &= "nosnapdir="
        If Not drFlexVol.IsNoSnapDirNull Then
            If drFlexVol.NoSnapDir Then
                result &= "on,"
            Else
                result &= "off,"
            End If
        End If

        result &= "create_ucode="
        If Not drFlexVol.IsCreateUcodeNull Then
            If drFlexVol.CreateUcode Then
                result &= "on,"
            Else
                result &= "off,"
            End If
        End If

        result &= "convert_ucode="
        If Not drFlexVol.IsConvertUcodeNull Then
            If drFlexVol.ConvertUcode Then
                result &= "on,"
            Else
                result &= "off,"
            End If
        End If

        result &= "nvFail="
        If Not drFlexVol.IsNVFailNull Then
            If drFlexVol.NVFail Then
                result &= "on,"
            Else
                result &= "off,"
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes the keys SetVolCommaDelimitedStatus reads back: securitystyle, autosize, sis and
    ''' sis_schedule. Each is written only when its column is not null and is followed by a comma.
    ''' </summary>
    Private Function GetVolCommaDelimitedStatus(ByVal drFlexVol As FilerDataSet.FlexVolRow) As String
        Dim result As String = ""
        If Not drFlexVol.IsSecurityStyleNull Then
            result &= "securitystyle=" & drFlexVol.SecurityStyle & ","
        End If
        If Not drFlexVol.IsAutoSizeNull Then
            result &= "autosize=" & drFlexVol.AutoSize & ","
        End If
        If Not drFlexVol.IsSISNull Then
            result &= "sis=" & drFlexVol.SIS & ","
        End If
        If Not drFlexVol.IsSIS_ScheduleNull Then
            result &= "sis_schedule=" & drFlexVol.SIS_Schedule & ","
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes commitment, trigger and deleteorder, each only when its column is not null. These
    ''' keys match the ones SetVolCommaDelimitedSnapshotAutoDeleteSettings looks for.
    ''' </summary>
    Private Function GetVolCommaDelimitedSnapshotAutoDeleteSettings(ByVal drFlexVol As FilerDataSet.FlexVolRow) As String
        Dim result As String = ""
        If Not drFlexVol.IsCommitmentNull Then
            result &= "commitment=" & drFlexVol.Commitment & ","
        End If
        If Not drFlexVol.IsTriggerNull Then
            result &= "trigger=" & drFlexVol.Trigger & ","
        End If
        If Not drFlexVol.IsDeleteOrderNull Then
            result &= "deleteorder=" & drFlexVol.DeleteOrder & ","
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes the autogrow maximum and increment with their units, each only when not null, as
    ''' comma-terminated key=value pairs.
    ''' </summary>
    Private Function GetVolCommaDelimitedVolAutoSizeSettings(ByVal drFlexVol As FilerDataSet.FlexVolRow) As String
        Dim result As String = ""
        If Not drFlexVol.IsVolumeAutoGrowMaxNull Then
            result &= "volumeautogrowmax=" & drFlexVol.VolumeAutoGrowMax & ","
        End If

        If Not drFlexVol.IsVolumeAutoGrowMaxUnitNull Then
            result &= "volumeautogrowmaxunit =" & drFlexVol.VolumeAutoGrowMaxUnit & ","
        End If

        If Not drFlexVol.IsVolumeAutoGrowIncrementNull Then
            result &= "volumeautogrowincrement=" & drFlexVol.VolumeAutoGrowIncrement & ","
        End If
        If Not drFlexVol.IsVolumeAutoGrowIncrementUnitNull Then
            result &= "volumeautogrowincrementunit=" & drFlexVol.VolumeAutoGrowIncrementUnit & ","
        End If
        Return result
    End Function

    Private Function GetSizeInMB(ByVal Size As Long, ByVal Unit As String) As Long
        Return CLng(WAFL.ConvertSize(Size, Unit, "MB"))
    End Function
    ''' <summary>
    ''' Fill filerDS with the information of MyPortfolio.Model.PortableModel pmSource
    ''' </summary>
    ''' <param name="pmSource">source MyPortfolio.Model.PortableModel for importing</param>
    ''' <param name="filerds">dataset CalreRix.FilerDataSet that is populated</param>
    ''' <returns></returns>
    ''' <remarks>Used in importing ASUP xml files</remarks>
    Public Function ClonePortableModel(ByVal pmSource As GaldaLor.Synergy.Model.Portability.PortableModel, ByRef filerds As FilerDataSet, Optional ByVal isImportedFromASUP As Boolean = False) As Boolean

        If pmSource IsNot Nothing Then

            Dim pcicardcfg As SDS_Globals.PCICardCfg
            Dim storagesystemID As Integer = 1
            Dim transactions As String = ""
            Dim PortType As String
            Dim controllerindex As Integer = 0
            Dim model As String
            Dim ControllerPortIndex As Integer = 1
            Dim helper As DBHelper = New DBHelper(filerds)

            For Each pmStorageSystem As GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow In pmSource.StorageSystem
                Dim onTAPVersion As String
                Dim drFoundONTAP As DM.OperatingSystemReleaseRow
                ' This is reset for every storage system, so the first controller of each system
                ' becomes its primary filer.
                controllerindex = 0
                ' Despite their names, clusterName and PartnerID hold the ImportedSystemID of the
                ' second and the first controller respectively. Both are later used as keys into
                ' each shelf's ImportedChannel dictionary to find the port each controller uses
                ' for that shelf.
                Dim clusterName As String = ""
                Dim PartnerID As String = ""

                ' A storage system without controllers ends the whole import with False. Systems
                ' after it are not imported.
                If pmStorageSystem.GetControllerRows.Length = 0 Then
                    Return False
                End If
                ' The optional argument is overwritten for every storage system, so each system's
                ' own IsImported flag decides whether its filers, aggregates, volumes, qtrees,
                ' LUNs, RAID groups and iGroups are marked as existing.
                If pmStorageSystem.IsImported Then
                    isImportedFromASUP = True
                Else
                    isImportedFromASUP = False
                End If
                Dim platformModelRow As DM.PlatformModelRow = Nothing
                ' The model name comes from the linked DM platform model when there is one.
                ' Otherwise ImportedModel is resolved through ASPEN_Util, passing whether there is
                ' more than one controller and the I/O expansion flag. With neither, importing
                ' stops.
                If pmStorageSystem.PlatformModel IsNot Nothing Then
                    platformModelRow = pmStorageSystem.PlatformModel
                    model = platformModelRow.Name
                ElseIf Not pmStorageSystem.IsImportedModelNull() Then
                    platformModelRow = ASPEN_Util.GetDMPlatformRowFromSDSModelName(pmStorageSystem.ImportedModel, IIf(pmStorageSystem.GetControllerRows.Length > 1, True, False), pmStorageSystem.HasIOExpansionModule)
                    If platformModelRow IsNot Nothing Then
                        model = platformModelRow.Name
                    End If
                Else
                    AbortImporting("Filer model name")
                    Return False
                End If

                ' The version is resolved in this order: the DM release for a positive DM_OSId,
                ' then ImportedOperatingSystemVersion, then DefaultONTAPVersion. The export side
                ' writes -1 for unmatched versions, which falls through to the imported string, as
                ' does an unset ID (the ASUP parser sets none).
                If Not pmStorageSystem.IsDM_OSIdNull AndAlso pmStorageSystem.DM_OSId > 0 Then
                    onTAPVersion = SynergyDataManager.getInstance.getDM().BoundPlatformOS.Select("OSID = " & pmStorageSystem.DM_OSId)(0).Item("Version").ToString
                ElseIf Not pmStorageSystem.IsImportedOperatingSystemVersionNull Then
                    onTAPVersion = pmStorageSystem.ImportedOperatingSystemVersion
                Else
                    onTAPVersion = DefaultONTAPVersion
                End If

                ' Versions beginning with "10." are refused before the minimum-version check runs.
                If onTAPVersion.StartsWith("10.") Then
                    MsgBox("Systems can not be imported. SDS does not support GX systems at this time!", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Importing Aborted")
                    Return False
                End If

                If Not ASPEN_Util.isValidONTAPVersion(onTAPVersion, "7.0", True) Then
                    MsgBox("Systems can not be imported. SDS only support ONTAP 7.0 and later versions at this time. System is too old to be supported in SDS!", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Importing Aborted")
                    Return False
                End If

                ' Once the checks pass, the version is replaced by the closest DM release for this
                ' model when one is found, so filer rows store a version the DM knows. With no
                ' match, the checked string is kept as it is.
                drFoundONTAP = SynergyDataManager.getInstance.TryFindTheMostMatchedONTAPVersionInDM(model, onTAPVersion)
                If Not drFoundONTAP Is Nothing Then
                    onTAPVersion = drFoundONTAP.Version
                End If

                Dim drStorageSystem As FilerDataSet.StorageSystemRow = filerds.StorageSystem.NewStorageSystemRow

                drStorageSystem.ClusterName = ""
                drStorageSystem.ONTAPVersion = onTAPVersion
                drStorageSystem.Model = model

                ' Only the else branch acts: a model unknown to getGaldaLorPlatform aborts the
                ' import. Shelf placement below depends on this, because it reads RackUnits from
                ' the same platform lookup without checking it.
                If Not SynergyDataManager.getInstance.getGaldaLorPlatform(drStorageSystem.Model) Is Nothing Then

                Else
                    MsgBox("System can not be imported since Storage Design Studio does not support " & model & " at this time!", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Importing Aborted")
                    Return False
                End If

                ''''' Add single system here '''''
                If pmStorageSystem.GetControllerRows.Length > 1 Then
                    drStorageSystem.Clustered = True
                Else
                    drStorageSystem.Clustered = False
                End If

                Dim shelvID As Integer
                Dim shelves As GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow()

                '''''''''Finally add two (maybe one) controllers to filer table''''''''''
                For Each drController As GaldaLor.Synergy.Model.Portability.PortableModel.ControllerRow In pmStorageSystem.GetControllerRows
                    Dim drFiler As FilerDataSet.FilerRow = filerds.Filer.NewFilerRow
                    Dim drDiskdrives As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow()

                    ' ClusterID is read before the storage system row is added to its table, which
                    ' happens only for the first controller below. The value must therefore
                    ' already be set when NewStorageSystemRow creates the row.
                    drFiler.ClusterID = drStorageSystem.ClusterID
                    ' A controller without a name gets "filer_" plus three characters of a new
                    ' GUID's text starting at index 1, for example "filer_3f2".
                    If drController.Name Is Nothing Or drController.Name = "" Then
                        drFiler.Hostname = "filer_" & System.Guid.NewGuid.ToString.Substring(1, 3)
                    ElseIf Not helper.GetFilerRowbyHostname(drController.Name) Is Nothing Then
                        MsgBox("A same controller name already exists in project. Importing stopped!", MsgBoxStyle.OkOnly, "Controller Name Exists")
                        Exit Function
                    Else
                        drFiler.Hostname = drController.Name
                    End If
                    drFiler.Model = drStorageSystem.Model
                    drFiler.ONTAPVersion = drStorageSystem.ONTAPVersion

                    If Not drController.IsImportedSerialNumberNull() Then
                        drFiler.SerialNumber = drController.ImportedSerialNumber

                    End If
                    ' Only the True case is written. Otherwise ExistingObject keeps whatever
                    ' default the new row has.
                    If isImportedFromASUP Then
                        drFiler.ExistingObject = True
                    End If

                    ' New filers go into cabinet slot 18. AutoAssignShelveLocation later reads
                    ' this slot and cabinet to keep shelves from overlapping the controllers.
                    drFiler.CabinetSlot = 18
                    drFiler.Clustered = drStorageSystem.Clustered
                    drFiler.SoftwareDiskOwnership = False

                    ' Adding information from Portable Model
                    If controllerindex = 0 Then
                        drFiler.Cabinet = 1
                        drStorageSystem.ClusterName = drFiler.Hostname
                        ' FilerID is read before AddFilerRow, so it has to be available as soon as
                        ' NewFilerRow creates the row.
                        drStorageSystem.PrimaryFilerID = drFiler.FilerID
                        drStorageSystem.PartnerFilerID = -1
                        filerds.StorageSystem.AddStorageSystemRow(drStorageSystem)
                        If Not drController.IsImportedSystemIDNull() Then
                            PartnerID = drController.ImportedSystemID
                        End If
                    Else
                        drFiler.Cabinet = 2
                        drStorageSystem.BeginEdit()
                        drStorageSystem.ClusterName = drStorageSystem.ClusterName & "/" & drFiler.Hostname
                        drStorageSystem.PartnerFilerID = drFiler.FilerID
                        drStorageSystem.EndEdit()
                        If Not drController.IsImportedSystemIDNull() Then
                            clusterName = drController.ImportedSystemID
                        End If
                    End If
                    drFiler.StorageSystemRow = drStorageSystem

                    'add filers synchronously
                    filerds.Filer.AddFilerRow(drFiler)

                    ''''''''''''''''''''''''''''''''''''''

                    ''''''''''' Setup fields for Filer''''''''''''''''''''''''''''''
                    '' Set up other information for filer
                    'Default IPSpace, adding FilerPort, NetworkInterface and vfiler0 for filer
                    helper.MakeDefaultIPSpace(drFiler)
                    ' Ports must exist before cards, stacks and LUN mappings refer to them. The
                    ' default IP space is created first because makeEthernetPort and
                    ' SetPCICardInfo read its ID for every interface they add.
                    makeEthernetPort(filerds, drFiler)
                    makeFCPort(filerds, drFiler, drController)
                    helper.MakeVfiler0(drFiler)
                    ' Commits the cluster name and partner edits made on the storage system row so
                    ' far.
                    filerds.StorageSystem.AcceptChanges()
                    '''''''''''''''''''''

                    ''''''''''''''''' DiskDrives '''''''''''''''''''''''''''''''''''
                    ''''' Set up filer disk alocations and add LUN to VSeries
                    drDiskdrives = drController.GetDiskDriveRows()
                    ' Each drive with a supported disk type adds one to this filer's
                    ' DiskAllocation row for that type. A drive of any other type whose
                    ' ImportedVendor is set and differs from the compared vendor registers a
                    ' VSeriesLUN row for its size instead. All other drives are ignored.
                    For Each drDiskdrive In drController.GetDiskDriveRows()
                        Dim DiskType = getDiskModelName(drDiskdrive)
                        If isValidSDSDiskType(DiskType) Then
                            Dim alocateRow As FilerDataSet.DiskAllocationRow
                            alocateRow = helper.AddDiskAllocationRow(DiskType, drFiler.FilerID)
                            alocateRow.DisksAssigned += 1
                        ElseIf Not drDiskdrive.IsImportedVendorNull AndAlso drDiskdrive.ImportedVendor <> "GaldaLor" Then 'Syncronize with PM.VolumeRow.HostVendor

                            Dim vDisk_VolId As String
                            Dim VSeriesLUNCapacity_MB As Long
                            Dim VSeriesLUNType As String
                            Dim VSeriesLUNVendor As String

                            ' The right-sized capacity in KiB is divided by 1024 to get MiB and
                            ' rounded, passed through WAFL.getVSeriesLUNSizeMB, then divided by
                            ' 1024 again and rounded to whole GiB for the name. If that size came
                            ' to 512000 MB for vendor "VENDORX", the name would be
                            ' "VENDORX_500GiB_Block".
                            VSeriesLUNVendor = drDiskdrive.ImportedVendor
                            VSeriesLUNCapacity_MB = Convert.ToInt64(drDiskdrive.ImportedRightSizedCapacity_KiB / 1024)
                            VSeriesLUNType = "Block"
                            Dim sizeInMB As Long = WAFL.getVSeriesLUNSizeMB(VSeriesLUNCapacity_MB, VSeriesLUNType)
                            Dim VSeriesLUNCapacity_GB As Long = sizeInMB / 1024
                            vDisk_VolId = VSeriesLUNVendor & "_" & VSeriesLUNCapacity_GB & "GiB_" & VSeriesLUNType

                            ' Only one VSeriesLUN row per name is kept, so many same-sized drives
                            ' from one vendor share a single row.
                            If filerds.VSeriesLUN.Select("VSeriesLUNName='" & vDisk_VolId &
                                                      "'").Length <= 0 Then
                                filerds.VSeriesLUN.AddVSeriesLUNRow(vDisk_VolId, VSeriesLUNVendor,
                                                                    sizeInMB, VSeriesLUNType,
                                                                    VSeriesLUNCapacity_MB)
                            End If
                        End If

                    Next

                    '''''' Setting up filer options ''''''
                    If Not drController.IsCommaDelimitedOptionsNull Then
                        SaveControllerOptions(drFiler.FilerID, filerds, drController.CommaDelimitedOptions)
                    End If
                    ''''''Setting up filer License ''''''
                    If Not drController.IsCommaDelimitedLicensesNull Then
                        SaveControllerLicenses(drFiler.FilerID, filerds, drController.CommaDelimitedLicenses)
                    End If

                    ''''''Setting up PCI cards ''''''
                    For Each dr As GaldaLor.Synergy.Model.Portability.PortableModel.CardRow In drController.GetCardRows()
                        ' Cards are applied after the onboard ports exist. A card port with the
                        ' same filer, name and slot as an existing port updates that port instead
                        ' of adding a new one.
                        SetPCICardInfo(dr, filerds, drFiler)
                    Next

                    ''''''Create iGroups in Portable Model into the filer ''''''
                    For Each iGroup In drController.GetIGroupRows()

                        ' iGroups whose names start with "viaRPC." are not imported. LUN mappings
                        ' are created only for iGroups found in filerds, so mappings to these
                        ' groups are dropped as well.
                        If Not iGroup.Name.StartsWith("viaRPC.") Then

                            Dim drIgroup As FilerDataSet.iGroupRow

                            drIgroup = filerds.iGroup.NewiGroupRow
                            drIgroup.FilerID = drFiler.FilerID
                            drIgroup.Name = iGroup.Name
                            drIgroup.OSType = iGroup.OSType
                            drIgroup.Type = iGroup.Protocol 'For Example, FC, ISCSI
                            ' Only the protocol string "iSCSI" is lowered to "iscsi". Other
                            ' protocol strings are kept as they are.
                            If drIgroup.Type = "iSCSI" Then
                                drIgroup.Type = "iscsi"
                            End If
                            If isImportedFromASUP Then
                                drIgroup.Existing = True
                            End If
                            filerds.iGroup.AddiGroupRow(drIgroup)
                        End If
                    Next

                    'Create Aggregates in Portable Model into the filer 
                    For Each drPMAggregate In drController.GetAggregateRows()

                        Dim drAggregate As FilerDataSet.AggregateRow

                        Dim piRGLayout As String = String.Empty
                        Dim numRGs As Integer = 0

                        drAggregate = filerds.Aggregate.NewAggregateRow
                        drAggregate.FilerID = drFiler.FilerID
                        ' A null aggregate name stops the whole import with False. Everything
                        ' added for earlier aggregates, controllers and systems stays in filerds.
                        If drPMAggregate.IsNameNull() Then
                            AbortImporting("Aggregate name")
                            Return False
                        End If
                        drAggregate.Name = drPMAggregate.Name

                        ' The options string is parsed before the status string, so a "mirrored"
                        ' status can still turn SyncMirrored on after the options set it off.
                        If Not drPMAggregate.IsCommaDelimitedOptionsNull Then
                            SetAggrCommaDelimitedOptions(drAggregate, drPMAggregate.CommaDelimitedOptions)
                        End If
                        If Not drPMAggregate.IsCommaDelimitedStatusNull Then
                            SetAggrCommaDelimitedStatus(drAggregate, drPMAggregate.CommaDelimitedStatus)
                        End If
                        ' The raid type read from the options is normalised here, for example
                        ' "raid_dp" becomes "RAID-DP" and "raid4" becomes "RAID4", which matches
                        ' the spellings the export uses to choose parity counts.
                        If Not drAggregate.IsRAIDTypeNull Then
                            drAggregate.RAIDType = convertRaidType(drAggregate.RAIDType)
                        End If
                        If Not drPMAggregate.IsSnapReserveNull Then
                            drAggregate.SnapReserve = drPMAggregate.SnapReserve
                        End If
                        If isImportedFromASUP Then
                            drAggregate.ExistingObject = True
                        End If
                        drAggregate.AggrType = IIf(drPMAggregate.AggregateType = "32-bit", 1, 2)
                        filerds.Aggregate.AddAggregateRow(drAggregate)

                        ' Create Volumes and LUNs
                        For Each drPMVolume As GaldaLor.Synergy.Model.Portability.PortableModel.VolumeRow In drPMAggregate.GetVolumeRows()

                            Dim drFlexVol As FilerDataSet.FlexVolRow

                            drFlexVol = filerds.FlexVol.NewFlexVolRow
                            ' Every imported volume is placed in the filer's vfiler0, which
                            ' MakeVfiler0 created above. AutoSize starts False and can be switched
                            ' on only by the status string.
                            drFlexVol.AggregateID = drAggregate.AggregateID
                            drFlexVol.FilerID = drAggregate.FilerID
                            drFlexVol.AutoSize = False
                            drFlexVol.vFilerID = helper.GetVfiler0ID(drAggregate.FilerID)
                            ' An empty volume name stops the import with False.
                            If (drPMVolume.Name = "") Then
                                AbortImporting("Volume name")
                                Return False
                            End If
                            drFlexVol.Name = drPMVolume.Name
                            If Not drPMVolume.IsSecurityStyleNull Then
                                drFlexVol.SecurityStyle = drPMVolume.SecurityStyle
                            End If
                            If Not drPMVolume.IsSnapReserve_PctNull Then
                                ' SnapReserve_Pct holds a whole percentage and the FlexVol stores
                                ' a fraction: 20 becomes 0.2.
                                drFlexVol.SnapReserve = CInt(drPMVolume.SnapReserve_Pct) / 100
                            End If
                            ' 5) Add Volume(s) in Portable Model into filer 
                            drFlexVol.Size = Nothing
                            ' getContainerSize picks the largest unit that keeps the value above
                            ' 1024 and writes size and unit back through the ByRef arguments.
                            If Not drPMVolume.IsProvisionedSize_BytesNull Then
                                getContainerSize(drPMVolume.ProvisionedSize_Bytes, drFlexVol.Size, drFlexVol.Unit)
                            End If
                            ' A volume with no provisioned size, or a size of -1, that also has no
                            ' snap reserve, or a reserve of -1, is treated as offline. It gets a
                            ' 0.2 reserve, unit "MB" and "_OFFLINE" appended to its name, so
                            ' "vol1" becomes "vol1_OFFLINE". Its Size stays 0.
                            If drPMVolume.IsProvisionedSize_BytesNull OrElse drPMVolume.ProvisionedSize_Bytes = -1 Then
                                If drPMVolume.IsSnapReserve_PctNull OrElse drPMVolume.SnapReserve_Pct = -1 Then
                                    drFlexVol.SnapReserve = 0.2
                                    drFlexVol.Unit = "MB"
                                    drFlexVol.Name = drFlexVol.Name & "_OFFLINE"
                                End If
                            End If
                            ' A schedule such as "0 2 6@8,12,16,20" sets the weekly, nightly and
                            ' hourly counts and the hourly times; see SetSnapSched.
                            If Not drPMVolume.IsSnapSchedNull Then
                                SetSnapSched(drFlexVol, drPMVolume.SnapSched)
                            End If
                            If Not drPMVolume.IsCommaDelimitedOptionsNull Then
                                SetVolCommaDelimitedOptions(drFlexVol, drPMVolume.CommaDelimitedOptions)
                            End If
                            If Not drPMVolume.IsCommaDelimitedStatusNull Then
                                SetVolCommaDelimitedStatus(drFlexVol, drPMVolume.CommaDelimitedStatus)
                            End If

                            If Not drPMVolume.IsCommaDelimitedSnapshotAutoDeleteSettingsNull Then
                                SetVolCommaDelimitedSnapshotAutoDeleteSettings(drFlexVol, drPMVolume.CommaDelimitedSnapshotAutoDeleteSettings)
                            End If
                            If Not drPMVolume.IsCommaDelimitedVolAutoSizeSettingsNull Then
                                SetVolCommaDelimitedVolAutoSizeSettings(drFlexVol, drPMVolume.CommaDelimitedVolAutoSizeSettings)
                            End If

                            If isImportedFromASUP Then
                                drFlexVol.ExistingObject = True
                            End If
                            ' The volume row is added before its qtrees and LUNs so they can take
                            ' its FlexVolID and FilerID.
                            filerds.FlexVol.AddFlexVolRow(drFlexVol)

                            ' 5.a Create Qtree belong to Volume in Portable Model into filer


                            For Each drPMQtree As GaldaLor.Synergy.Model.Portability.PortableModel.QtreeRow In drPMVolume.GetQtreeRows()

                                Dim drQtree As FilerDataSet.QtreeRow
                                drQtree = filerds.Qtree.NewQtreeRow
                                ' Qtrees take FilerID and VolumeID from the volume just added. A
                                ' null qtree name stops the import with False.
                                drQtree.FilerID = drFlexVol.FilerID
                                drQtree.VolumeID = drFlexVol.FlexVolID
                                If drPMQtree.IsNameNull Then
                                    AbortImporting("Qtree name")
                                    Return False
                                End If
                                drQtree.Name = drPMQtree.Name

                                If Not drPMQtree.IsSecurityStyleNull Then
                                    drQtree.SecurityStyle = drPMQtree.SecurityStyle
                                End If
                                If isImportedFromASUP Then
                                    drQtree.ExistingObject = True
                                End If
                                filerds.Qtree.AddQtreeRow(drQtree)

                                ' 5.b Create LUNs belong to Qtree in Portable Model into filer
                                For Each drPMLun As GaldaLor.Synergy.Model.Portability.PortableModel.LunRow In drPMQtree.GetLunRows

                                    Dim drLun As FilerDataSet.LUNRow
                                    drLun = filerds.LUN.NewLUNRow
                                    drLun.FilerID = drFlexVol.FilerID
                                    drLun.VolumeID = drFlexVol.FlexVolID
                                    drLun.QtreeID = drQtree.QtreeID
                                    ' The LUN keeps only the last path element of a /vol/ path as
                                    ' its name, and its PresetValue is fixed to "iGroup".
                                    drLun.Name = convertLUNName(drPMLun.FullPath)
                                    drLun.PresetValue = "iGroup"
                                    If Not drPMLun.IsMultiProtocolTypeNull Then
                                        drLun.Type = drPMLun.MultiProtocolType ' vDisk type is has same value as lun
                                    End If
                                    If Not drPMLun.IsSpaceReservationIsEnabledNull Then
                                        drLun.Reserved = drPMLun.SpaceReservationIsEnabled
                                    End If
                                    If Not drPMLun.IsSize_BytesNull Then
                                        getContainerSize(drPMLun.Size_Bytes, drLun.Size, drLun.Unit)
                                    End If
                                    If isImportedFromASUP Then
                                        drLun.ExistingObject = True
                                    End If
                                    ' The LUN is added first and then edited between BeginEdit and
                                    ' EndEdit while its mappings are attached. AcceptChanges
                                    ' afterwards leaves the row in the unchanged state.
                                    filerds.LUN.AddLUNRow(drLun)

                                    drLun.BeginEdit()

                                    ' For each mapping, the iGroup is looked up by this filer and
                                    ' name. When it exists, an IGroupMappedLUN row is added and
                                    ' the LUN's iGroupID and MappedTo are set. With several
                                    ' mappings, each gets its own IGroupMappedLUN row, while the
                                    ' LUN row keeps the last one.
                                    For Each drPMLunMapping As GaldaLor.Synergy.Model.Portability.PortableModel.LunMappingRow In drPMLun.GetLunMappingRows
                                        Dim igroupName As String = drPMLunMapping.IGroupRow.Name
                                        If filerds.iGroup.Select("FilerId = " & drFiler.FilerID & " And Name = '" & igroupName & "'").Length > 0 Then
                                            Dim drIgroupMappedLun As FilerDataSet.IGroupMappedLUNRow
                                            drIgroupMappedLun = filerds.IGroupMappedLUN.NewIGroupMappedLUNRow()
                                            drIgroupMappedLun.LUNID = drLun.LUNID
                                            drIgroupMappedLun.iGroupID = filerds.iGroup.Select("FilerId = " & drFiler.FilerID & " And Name = '" & igroupName & "'")(0)("iGroupId")
                                            drIgroupMappedLun.MappedTo = igroupName
                                            filerds.IGroupMappedLUN.AddIGroupMappedLUNRow(drIgroupMappedLun)
                                            drLun.iGroupID = drIgroupMappedLun.iGroupID
                                            drLun.MappedTo = igroupName
                                        End If
                                    Next

                                    drLun.EndEdit()
                                    drLun.AcceptChanges()
                                    ControllerPortIndex += 1
                                Next

                            Next

                            ' create luns which are not  created in the for each loop.
                            Dim volumeLunCount As Object = drPMVolume.GetLunRows().Length

                            For Each drPMLun As GaldaLor.Synergy.Model.Portability.PortableModel.LunRow In drPMVolume.GetLunRows()

                                ' LUNs that belong to a qtree were already created in the qtree
                                ' loop above. Only LUNs directly under the volume are created
                                ' here.
                                If Not drPMLun.QtreeRow Is Nothing Then
                                    Continue For
                                End If

                                Dim drLun As FilerDataSet.LUNRow
                                drLun = filerds.LUN.NewLUNRow
                                drLun.FilerID = drFlexVol.FilerID
                                drLun.VolumeID = drFlexVol.FlexVolID
                                drLun.Name = convertLUNName(drPMLun.FullPath)
                                drLun.PresetValue = "iGroup"
                                If Not drPMLun.IsMultiProtocolTypeNull Then
                                    drLun.Type = drPMLun.MultiProtocolType
                                End If
                                If Not drPMLun.IsSpaceReservationIsEnabledNull Then
                                    drLun.Reserved = drPMLun.SpaceReservationIsEnabled
                                End If
                                If Not drPMLun.IsSize_BytesNull Then
                                    getContainerSize(drPMLun.Size_Bytes, drLun.Size, drLun.Unit)
                                End If
                                If isImportedFromASUP Then
                                    drLun.ExistingObject = True
                                End If
                                filerds.LUN.AddLUNRow(drLun)

                                drLun.BeginEdit()

                                For Each drPMLunMapping As GaldaLor.Synergy.Model.Portability.PortableModel.LunMappingRow In drPMLun.GetLunMappingRows
                                    Dim igroupName As String = drPMLunMapping.IGroupRow.Name

                                    If filerds.iGroup.Select("FilerId = " & drFiler.FilerID & " And Name = '" & igroupName & "'").Length > 0 Then
                                        Dim drIgroupMappedLun As FilerDataSet.IGroupMappedLUNRow
                                        drIgroupMappedLun = filerds.IGroupMappedLUN.NewIGroupMappedLUNRow()
                                        drIgroupMappedLun.LUNID = drLun.LUNID
                                        drIgroupMappedLun.iGroupID = filerds.iGroup.Select("FilerId = " & drFiler.FilerID & " And Name = '" & igroupName & "'")(0)("iGroupId")
                                        drIgroupMappedLun.MappedTo = igroupName
                                        filerds.IGroupMappedLUN.AddIGroupMappedLUNRow(drIgroupMappedLun)
                                        drLun.iGroupID = drIgroupMappedLun.iGroupID
                                        drLun.MappedTo = igroupName
                                    End If
                                Next

                                drLun.EndEdit()
                                drLun.AcceptChanges()
                                ControllerPortIndex += 1

                            Next
                        Next

                        ' RAID group numbers are tracked per aggregate. When two portable RAID
                        ' groups share a number, only the first is imported and the disks of the
                        ' second are ignored.
                        Dim objRaidGroupNumber As New Collections.ArrayList
                        For Each drPMRaidGroup As GaldaLor.Synergy.Model.Portability.PortableModel.RaidGroupRow In drPMAggregate.GetRaidGroupRows()
                            If objRaidGroupNumber.Contains(drPMRaidGroup.RaidGroupNumber) Then
                                Continue For
                            End If
                            objRaidGroupNumber.Add(drPMRaidGroup.RaidGroupNumber)


                            Dim drRaidGroup As FilerDataSet.RaidGroupRow
                            drRaidGroup = filerds.RaidGroup.NewRaidGroupRow
                            drRaidGroup.AggregateID = drAggregate.AggregateID

                            If isImportedFromASUP Then
                                drRaidGroup.ExistingObject = True
                            End If
                            ' RGSize is the number of drives in the portable group, including
                            ' drives skipped below for having no type or an unhandled vendor.
                            drRaidGroup.RGSize = drPMRaidGroup.GetDiskDriveRows().Length
                            filerds.RaidGroup.AddRaidGroupRow(drRaidGroup)

                            For Each drPMDiskDriveRow As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow In drPMRaidGroup.GetDiskDriveRows()
                                Dim disktype As String

                                ' Drives for which no model name can be derived are left out of
                                ' the disk counts.
                                disktype = getDiskModelName(drPMDiskDriveRow)
                                If disktype.Length = 0 Then
                                    Continue For
                                End If

                                Dim vDisk_VolId As String

                                ' A drive that is not a supported type is skipped when its vendor
                                ' is null or equals the compared vendor. Otherwise it is named
                                ' with the same vendor_sizeGiB_Block scheme as the VSeriesLUN rows
                                ' above, but no VSeriesLUN row is added here.
                                If Not isValidSDSDiskType(disktype) Then
                                    If drPMDiskDriveRow.IsImportedVendorNull OrElse drPMDiskDriveRow.ImportedVendor = "GaldaLor" Then
                                        Continue For
                                    End If

                                    Dim VSeriesLUNVendor As String
                                    Dim VSeriesLUNCapacity_GB As Long
                                    Dim VSeriesLUNCapacity_MB As Long
                                    Dim VSeriesLUNType As String
                                    Dim sizeInMB As Long

                                    VSeriesLUNVendor = drPMDiskDriveRow.ImportedVendor
                                    VSeriesLUNCapacity_MB =
                                        Convert.ToInt64(drPMDiskDriveRow.ImportedRightSizedCapacity_KiB / 1024)
                                    VSeriesLUNType = "Block"

                                    sizeInMB = WAFL.getVSeriesLUNSizeMB(VSeriesLUNCapacity_MB, VSeriesLUNType)
                                    VSeriesLUNCapacity_GB = sizeInMB / 1024

                                    vDisk_VolId = VSeriesLUNVendor & "_" & VSeriesLUNCapacity_GB & "GiB_" & VSeriesLUNType

                                Else
                                    vDisk_VolId = disktype
                                End If

                                ' piRGLayout holds the type of the first disk seen in any RAID
                                ' group of this aggregate. Any later disk whose type differs,
                                ' ignoring case, switches AdvRGLayout on. Once on, it is never
                                ' switched off for the aggregate.
                                If Not drAggregate.AdvRGLayout Then
                                    If piRGLayout.Length > 0 Then
                                        If piRGLayout.ToUpper <> vDisk_VolId.ToUpper Then drAggregate.AdvRGLayout = True
                                    End If
                                End If

                                Dim dra As FilerDataSet.RaidGroupDisksRow
                                Dim dr1 As FilerDataSet.RaidGroupDisksRow
                                ' Disks are grouped per RAID group and disk type. When exactly one
                                ' matching row exists, its count goes up by one; otherwise a new
                                ' row with a count of 1 is added.
                                Dim foundrow() As FilerDataSet.RaidGroupDisksRow = filerds.RaidGroupDisks.Select(
                                    "RAIDGroupID=" & drRaidGroup.RAIDGroupID & " and disksize='" & vDisk_VolId & "'")

                                If foundrow.Length = 1 Then
                                    For Each dra In foundrow
                                        dra.Disks += 1
                                    Next
                                Else

                                    dr1 = filerds.RaidGroupDisks.NewRaidGroupDisksRow
                                    dr1.RAIDGroupID = drRaidGroup.RAIDGroupID

                                    dr1.Disks = 1
                                    dr1.DiskSize = vDisk_VolId
                                    filerds.RaidGroupDisks.AddRaidGroupDisksRow(dr1)
                                End If
                                ' numRGs counts disks across all RAID groups of the aggregate, not
                                ' groups. The first disk's type is remembered for the layout check
                                ' above.
                                numRGs += 1
                                If numRGs = 1 Then piRGLayout = vDisk_VolId
                            Next
                        Next

                        ' An aggregate with mixed disk types keeps its DiskType and Disks unset. A
                        ' uniform aggregate with 14 disks gets that type and 14, or 28 when
                        ' SyncMirrored is set.
                        If drAggregate.AdvRGLayout Then Continue For
                        drAggregate.DiskType = piRGLayout
                        If drAggregate.SyncMirrored Then
                            drAggregate.Disks = numRGs * 2
                        Else
                            drAggregate.Disks = numRGs
                        End If
                    Next

                    controllerindex = controllerindex + 1
                Next


                ' For one storage system: shelves_temp holds the channel port values that already
                ' have a stack, stackIDList holds "port=stackid" strings for them, and htStackRows
                ' caches stacks created from portable-model stack rows.
                Dim shelves_temp As New Collections.ArrayList

                Dim stackIDList As New Collections.ArrayList
                Dim htStackRows As New Collections.Hashtable
                For Each shelf As GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow In pmStorageSystem.GetShelfRows

                    Dim DiskType As String = String.Empty
                    Dim shelfnumber As Integer = 1

                    ' Shelves without drives are skipped, so empty shelves in the model are not
                    ' imported.
                    If shelf.GetDiskDriveRows.Length = 0 Then
                        Continue For
                    End If

                    ' The first drive decides the disk type, and the shelf number fallback, for
                    ' the whole shelf.
                    Dim shelfDiskDrive As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow = shelf.GetDiskDriveRows()(0)

                    DiskType = getDiskModelName(shelfDiskDrive)

                    ' A shelf whose first drive is not a supported type is skipped with a message,
                    ' so its drives add no shelf, stack or embedded count.
                    If Not isValidSDSDiskType(DiskType) Then
                        MsgBox(DiskType & " is not supported in Storage Design Studio. Shelf is skipped")
                        Continue For
                    End If

                    'SLOT
                    Dim slot As String = shelfDiskDrive.ShelfBay
                    ' The shelf number defaults to 1, is replaced by the first drive's
                    ' ImportedShelfNumber when present, and then by the shelf's own Number when
                    ' that is positive.
                    If Not shelf.GetDiskDriveRows()(0).IsImportedShelfNumberNull() Then
                        shelfnumber = shelf.GetDiskDriveRows()(0).ImportedShelfNumber
                    End If
                    If shelf.Number > 0 Then
                        shelfnumber = shelf.Number
                    End If

                    If DiskType.Length = 0 Then
                        Continue For
                    End If
                    ''''''Setting up shelves ''''''
                    Dim comstr As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(shelf.ImportedChannel)

                    ' A shelf counts as embedded when its IsEmbedded flag is set, when its model
                    ' identifier is one of the two onboard identifiers, or when its channel string
                    ' has "EMBEDDED" set to "true" in any case.
                    Dim isEmbeddedShelf As Boolean = shelf.IsEmbedded
                    If Not shelf.IsImportedModelIdentifierNull AndAlso (shelf.ImportedModelIdentifier = "DS20-ESAS" Or shelf.ImportedModelIdentifier = "DS12-ESAS") Then
                        isEmbeddedShelf = True
                    End If

                    If comstr.ContainsKey("EMBEDDED") AndAlso comstr("EMBEDDED").ToLower = "true" Then
                        isEmbeddedShelf = True
                    End If
                    If isEmbeddedShelf Then

                        ' An embedded shelf is not imported as a shelf row. Its disk type and
                        ' drive count go onto the storage system instead, and with several
                        ' embedded shelves the last one processed wins.
                        drStorageSystem.BeginEdit()
                        drStorageSystem.FAS2000OnboardDiskType = DiskType
                        drStorageSystem.FAS2000DiskCount = shelf.GetDiskDriveRows().Length
                        drStorageSystem.EndEdit()
                    Else
                        Dim drShelf As FilerDataSet.DiskShelfRow = filerds.DiskShelf.NewDiskShelfRow
                        drShelf.DiskType = DiskType
                        drShelf.ShelfModel = shelf.ShelfModel.ShelfName
                        ' The generic shelf model name is refined by disk type: a type containing
                        ' "SAS" gives the SAS variant, "SSD" the SSD variant, and anything else
                        ' the SATA variant.
                        If drShelf.ShelfModel = "DS4243" Then
                            If drShelf.DiskType.Contains("SAS") Then
                                drShelf.ShelfModel = "DS4243 SAS"
                            ElseIf drShelf.DiskType.Contains("SSD") Then
                                drShelf.ShelfModel = "DS4243 SSD"
                            Else
                                drShelf.ShelfModel = "DS4243 SATA"
                            End If
                        End If
                        Dim plf As String = ""
                        ' The module type and stack type follow from the model name. The order of
                        ' the tests matters: the SATA variant also contains "AT", so it has to
                        ' match the first test before the "AT" test is reached.
                        If drShelf.ShelfModel.Contains("DS4243") Then
                            drShelf.ShelfModuleType = "IOM3"
                            plf = "DS4243"
                        ElseIf drShelf.ShelfModel.Contains("FC") Then
                            drShelf.ShelfModuleType = "ESH4"
                            plf = "DS14 FC"
                        ElseIf drShelf.ShelfModel.Contains("AT") Then
                            drShelf.ShelfModuleType = "AT-FCX"
                            plf = "DS14 ATA"
                        ElseIf drShelf.ShelfModel.Contains("DiskShelf14-HA") Then
                            drShelf.ShelfModuleType = "ESH4"
                            plf = "DS14 FC"
                        ElseIf drShelf.ShelfModel.Contains("DS2246") Then
                            drShelf.ShelfModuleType = "IOM6"
                            plf = "DS2246"
                        End If

                        ' Shelves start in cabinet 1, slot 0, with no stack (-1). The stack and
                        ' the final placement are filled in below.
                        drShelf.ClusterID = drStorageSystem.ClusterID
                        drShelf.CabinetSlot = 0
                        drShelf.Cabinet = 1
                        drShelf.Disks = shelf.GetDiskDriveRows.Length
                        drShelf.StackID = -1

                        If shelfnumber >= 0 Then
                            drShelf.ShelfID = shelfnumber
                        End If
                        Dim stackid As Long = -1

                        ' The channel dictionary maps controller system IDs to port names. The
                        ' first shelf seen on a given port of the primary controller creates a
                        ' ShelfStack row and records "port=stackid". Later shelves on the same
                        ' port reuse that stack.
                        If comstr.ContainsKey(PartnerID) AndAlso comstr(PartnerID) <> Nothing Then

                            If Not shelves_temp.Contains(comstr(PartnerID)) Then
                                Dim StackRow As FilerDataSet.ShelfStackRow
                                StackRow = filerds.ShelfStack.NewShelfStackRow
                                StackRow.ClusterID = drStorageSystem.ClusterID
                                StackRow.StackNumber = helper.getNextStackNumberInCluster(drStorageSystem.ClusterID)
                                StackRow.LocationAB = "A"
                                StackRow.StackType = plf
                                StackRow.existing = True
                                ' StackID is read before the row is added, so it must already be
                                ' set when NewShelfStackRow creates the row.
                                stackid = StackRow.StackID
                                stackIDList.Add(comstr(PartnerID) + "=" + stackid.ToString)
                                shelves_temp.Add(comstr(PartnerID))

                                filerds.ShelfStack.AddShelfStackRow(StackRow)
                            Else
                                ' The Contains test only narrows the entries. Parsing the entry as
                                ' a dictionary and checking the key then requires an exact port
                                ' match: "0a=3" yields stack 3 for port "0a".
                                For Each stackItem As String In stackIDList
                                    If stackItem.Contains(comstr(PartnerID)) Then
                                        ' get the AB loop
                                        Dim cdd As GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary
                                        cdd = New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(stackItem)

                                        If cdd.ContainsKey(comstr(PartnerID)) AndAlso cdd(comstr(PartnerID)) <> Nothing Then

                                            stackid = cdd(comstr(PartnerID))
                                        End If
                                    End If
                                Next
                            End If

                        End If
                        drShelf.StackID = stackid
                        ' Without channel data, a shelf linked to a portable-model stack gets one
                        ' ShelfStack per distinct stack row, so shelves of the same stack share
                        ' it.
                        If comstr.Count = 0 AndAlso shelf.StackRow IsNot Nothing Then
                            drShelf.StackID = SaveStackInfoFromPortableModel(drStorageSystem, plf, htStackRows, shelf.StackRow, filerds, helper)
                        End If

                        ' With channel data, the stack is cabled to the primary controller's port
                        ' and, when the other controller's system ID is also present, to that
                        ' controller's port. Shelves are marked existing only in this branch.
                        If comstr.ContainsKey(PartnerID) Then
                            Dim drStack As FilerDataSet.ShelfStackRow = filerds.ShelfStack.FindByStackID(stackid)
                            Dim loop1 As String = comstr(PartnerID)
                            Dim loop2 As String = ""
                            If comstr.ContainsKey(clusterName) Then
                                loop2 = comstr(clusterName)
                            End If
                            MapStackWithPort(drStack, loop1, loop2, drStorageSystem.PrimaryFilerID, drStorageSystem.PartnerFilerID, filerds)
                            If isImportedFromASUP Then
                                drShelf.Existing = True
                            End If

                        End If
                        ' Placement runs before the shelf is added, so the new shelf is not among
                        ' the shelves it compares against.
                        AutoAssignShelveLocation(drShelf, drStorageSystem, filerds)

                        filerds.DiskShelf.AddDiskShelfRow(drShelf)
                    End If
                Next

                ' Disk allocations are recalculated once all shelves of the system are in place,
                ' for the primary filer and, when clustered, for the partner.
                helper.UpdateDiskAllocations(drStorageSystem.PrimaryFilerID)
                If drStorageSystem.Clustered Then
                    helper.UpdateDiskAllocations(drStorageSystem.PartnerFilerID)
                End If
                storagesystemID += 1
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Creates at most one ShelfStack per portable-model stack row, caching the new StackID in
    ''' htStackIds under that row. Repeated calls for shelves of the same stack return the cached
    ''' ID, so they share one stack with the next free stack number and location "A".
    ''' </summary>
    Private Function SaveStackInfoFromPortableModel(ByVal drStorageSystem As FilerDataSet.StorageSystemRow, ByVal StackType As String, ByRef htStackIds As Collections.Hashtable, ByVal PMStackRow As GaldaLor.Synergy.Model.Portability.PortableModel.StackRow, ByVal filerds As FilerDataSet, ByVal helper As DBHelper) As Integer
        If Not htStackIds.ContainsKey(PMStackRow) Then
            Dim newStackRow As FilerDataSet.ShelfStackRow = filerds.ShelfStack.NewShelfStackRow
            newStackRow.ClusterID = drStorageSystem.ClusterID
            newStackRow.StackNumber = helper.getNextStackNumberInCluster(drStorageSystem.ClusterID)
            newStackRow.LocationAB = "A"
            newStackRow.StackType = StackType
            newStackRow.existing = True
            htStackIds.Add(PMStackRow, newStackRow.StackID)
            filerds.ShelfStack.AddShelfStackRow(newStackRow)
            Return newStackRow.StackID
        Else
            Return htStackIds(PMStackRow)
        End If

    End Function
    ''' <summary>
    ''' Reverses GetAggrCommaDelimitedOptions. raidsize is converted with CInt, syncmirrored is True
    ''' only for exactly "on", and raidtype is stored raw for convertRaidType to normalise later.
    ''' Keys without a value leave the row unchanged.
    ''' </summary>
    Private Sub SetAggrCommaDelimitedOptions(ByRef drAggregate As FilerDataSet.AggregateRow, ByVal aggrCommaDelimitedOptions As String)
        'raidsize=8,raidtype=raid_dp,syncmirrored=on,snaplock=notdefined,
        Dim cdo As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(aggrCommaDelimitedOptions)

        If cdo.ContainsKey("raidsize") AndAlso cdo.Item("raidsize") <> Nothing Then
            drAggregate.RGSize = CInt(cdo.Item("raidsize").ToString)
        End If
        If cdo.ContainsKey("raidtype") AndAlso cdo.Item("raidtype") <> Nothing Then
            drAggregate.RAIDType = cdo.Item("raidtype").ToString
        End If

        If cdo.ContainsKey("syncmirrored") AndAlso cdo.Item("syncmirrored") <> Nothing Then
            If cdo.Item("syncmirrored").ToString = "on" Then
                drAggregate.SyncMirrored = True
            Else
                drAggregate.SyncMirrored = False
            End If
        End If
        If cdo.ContainsKey("snaplock") AndAlso cdo.Item("snaplock") <> Nothing Then
            drAggregate.SnapLock = cdo.Item("snaplock").ToString
        End If
    End Sub

    ''' <summary>
    ''' Only the presence of the "aggr" and "mirrored" keys matters. They can only switch RootAggr
    ''' and SyncMirrored on, never off.
    ''' </summary>
    Private Sub SetAggrCommaDelimitedStatus(ByRef drAggregate As FilerDataSet.AggregateRow, ByVal aggrCommaDelimitedStatus As String)
        'aggr,raid_dp,mirrored,inconsistent,normal
        Dim css As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(aggrCommaDelimitedStatus)
        If css.ContainsKey("aggr") Then
            drAggregate.RootAggr = True
        End If
        If css.ContainsKey("mirrored") Then
            drAggregate.SyncMirrored = True
        End If
    End Sub

    ''' <summary>
    ''' Each on/off key sets its Boolean only when present with a value: exactly "on" gives True,
    ''' and anything else gives False. guarantee keeps "volume" and maps every other value to
    ''' "none". A non-empty try_first also switches VolumeAutoGrow on. fractional_reserve is parsed
    ''' with CDbl.
    ''' </summary>
    Private Sub SetVolCommaDelimitedOptions(ByRef drVolume As FilerDataSet.FlexVolRow, ByVal volCommaDelimitedOptions As String)
        'no_atime_update=on,nosnap=off,nosnapdir=off,minra=off,no_atime_update=off,raidtype=raid_dp,create_ucode=on,convert_ucode=on,maxdirsize=30720
        Dim codo As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(volCommaDelimitedOptions)

        If codo.ContainsKey("nosnap") AndAlso codo.Item("nosnap") <> Nothing Then
            If codo.Item("nosnap").ToString = "on" Then
                drVolume.NoSnap = True
            Else
                drVolume.NoSnap = False
            End If
        End If

        If codo.ContainsKey("no_atime_update") AndAlso codo.Item("no_atime_update") <> Nothing Then
            If codo.Item("no_atime_update").ToString = "on" Then
                drVolume.NoATimeUpdate = True
            Else
                drVolume.NoATimeUpdate = False
            End If
        End If

        If codo.ContainsKey("nosnapdir") AndAlso codo.Item("nosnapdir") <> Nothing Then
            If codo.Item("nosnapdir").ToString = "on" Then
                drVolume.NoSnapDir = True
            Else
                drVolume.NoSnapDir = False
            End If
        End If
        If codo.ContainsKey("create_ucode") AndAlso codo.Item("create_ucode") <> Nothing Then
            If codo.Item("create_ucode").ToString = "on" Then
                drVolume.CreateUcode = True
            Else
                drVolume.CreateUcode = False
            End If
        End If
        If codo.ContainsKey("convert_ucode") AndAlso codo.Item("convert_ucode") <> Nothing Then
            If codo.Item("convert_ucode").ToString = "on" Then
                drVolume.ConvertUcode = True
            Else
                drVolume.ConvertUcode = False
            End If
        End If
        If codo.ContainsKey("nvfail") AndAlso codo.Item("nvfail") <> Nothing Then
            If codo.Item("nvfail").ToString = "on" Then
                drVolume.NVFail = True
            Else
                drVolume.NVFail = False
            End If
        End If
        If codo.ContainsKey("guarantee") AndAlso codo.Item("guarantee") <> Nothing Then
            If codo.Item("guarantee").ToString = "volume" Then
                drVolume.Guarantee = "volume"
            Else
                drVolume.Guarantee = "none"
            End If
        End If
        If codo.ContainsKey("try_first") AndAlso codo.Item("try_first") <> Nothing Then
            drVolume.TryFirst = codo.Item("try_first").ToString
            If drVolume.TryFirst <> "" Then drVolume.VolumeAutoGrow = True
        End If
        If codo.ContainsKey("fractional_reserve") AndAlso codo.Item("fractional_reserve") <> Nothing Then
            drVolume.FractionalReserve = CDbl(codo.Item("fractional_reserve").ToString)
        End If
    End Sub

    ''' <summary>
    ''' autosize and sis are converted with CBool, so their values must be text CBool accepts, such
    ''' as "True" or "False". securitystyle and sis_schedule are copied as they are.
    ''' </summary>
    Private Sub SetVolCommaDelimitedStatus(ByRef drVolume As FilerDataSet.FlexVolRow, ByVal volCommaDelimitedStatus As String)
        Dim css As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(volCommaDelimitedStatus)

        '['securitystyle=ntfs, 'autosize=True, 'sis=Disabled, 'sis_schedule= - ]
        If css.ContainsKey("securitystyle") AndAlso css.Item("securitystyle") <> Nothing Then
            drVolume.SecurityStyle = css.Item("securitystyle").ToString
        End If
        If css.ContainsKey("autosize") AndAlso css.Item("autosize") <> Nothing Then
            drVolume.AutoSize = CBool(css.Item("autosize").ToString)
        End If
        If css.ContainsKey("sis") AndAlso css.Item("sis") <> Nothing Then
            drVolume.SIS = CBool(css.Item("sis").ToString)
        End If
        If css.ContainsKey("sis_schedule") AndAlso css.Item("sis_schedule") <> Nothing Then
            drVolume.SIS_Schedule = css.Item("sis_schedule").ToString
        End If

    End Sub

    ''' <summary>
    ''' Copies the auto-delete settings that are present. target_free_space loses its percent sign,
    ''' so "20%" becomes "20". SnapshotAutoDelete is switched on when any of the settings is
    ''' non-empty or the free space is positive; it is never switched off here.
    ''' </summary>
    Private Sub SetVolCommaDelimitedSnapshotAutoDeleteSettings(ByRef drVolume As FilerDataSet.FlexVolRow, ByVal volCommaDelimitedSnapshotAutoDeleteSettings As String)

        Dim cdsads As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(volCommaDelimitedSnapshotAutoDeleteSettings)

        If cdsads.ContainsKey("commitment") AndAlso cdsads.Item("commitment") <> Nothing Then
            drVolume.Commitment = cdsads.Item("commitment").ToString
        End If
        If cdsads.ContainsKey("trigger") AndAlso cdsads.Item("trigger") <> Nothing Then
            drVolume.Trigger = cdsads.Item("trigger").ToString
        End If
        If cdsads.ContainsKey("deleteorder") AndAlso cdsads.Item("deleteorder") <> Nothing Then
            drVolume.DeleteOrder = cdsads.Item("deleteorder").ToString
        End If
        If cdsads.ContainsKey("defer_delete") AndAlso cdsads.Item("defer_delete") <> Nothing Then
            drVolume.DeferDelete = cdsads.Item("defer_delete").ToString
        End If
        If cdsads.ContainsKey("prefix") AndAlso cdsads.Item("prefix") <> Nothing Then
            drVolume.Prefix = cdsads.Item("prefix").ToString
        End If
        If cdsads.ContainsKey("target_free_space") AndAlso cdsads.Item("target_free_space") <> Nothing Then
            drVolume.TargetFreeSpace = cdsads.Item("target_free_space").Replace("%", "")
        End If
        If drVolume.Commitment <> "" Or
            drVolume.Trigger <> "" Or
            drVolume.DeleteOrder <> "" Or
            drVolume.DeferDelete <> "" Or
            drVolume.Prefix <> "" Or
            drVolume.TargetFreeSpace > 0 Then
            drVolume.SnapshotAutoDelete = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the autogrow maximum, increment and their units as strings, each only when its key
    ''' has a value.
    ''' </summary>
    Private Sub SetVolCommaDelimitedVolAutoSizeSettings(ByRef drVolume As FilerDataSet.FlexVolRow, ByVal volCommaDelimitedVolAutoSizeSettings As String)

        Dim cdsads As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(volCommaDelimitedVolAutoSizeSettings)

        If cdsads.ContainsKey("volumeautogrowmax") AndAlso cdsads.Item("volumeautogrowmax") <> Nothing Then
            drVolume.VolumeAutoGrowMax = cdsads.Item("volumeautogrowmax").ToString
        End If
        If cdsads.ContainsKey("volumeautogrowmaxunit") AndAlso cdsads.Item("volumeautogrowmaxunit") <> Nothing Then
            drVolume.VolumeAutoGrowMaxUnit = cdsads.Item("volumeautogrowmaxunit").ToString
        End If
        If cdsads.ContainsKey("volumeautogrowincrement") AndAlso cdsads.Item("volumeautogrowincrement") <> Nothing Then
            drVolume.VolumeAutoGrowIncrement = cdsads.Item("volumeautogrowincrement").ToString
        End If
        If cdsads.ContainsKey("volumeautogrowincrementunit") AndAlso cdsads.Item("volumeautogrowincrementunit") <> Nothing Then
            drVolume.VolumeAutoGrowIncrementUnit = cdsads.Item("volumeautogrowincrementunit").ToString
        End If

    End Sub

    ''' <summary>
    ''' Only shows the message, with the item name as its title. Callers return False themselves to
    ''' stop the import.
    ''' </summary>
    Private Sub AbortImporting(ByVal name As String)
        MsgBox(name & " is missing. SDS can not import the information completely!", MsgBoxStyle.OkOnly, name)
    End Sub

    ''' <summary>
    ''' The drive's name is taken, in order, from the DM drive model's SDS_DriveName, from its part
    ''' number via the lookup table, from its part description, and finally from
    ''' ImportedModelIdentifier when there is no DM drive model. The result is an empty string when
    ''' none of these is available.
    ''' </summary>
    Private Function getDiskModelName(ByVal diskRow As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow)
        Dim diskName As String = String.Empty
        If Not diskRow.DriveModel Is Nothing Then
            If Not diskRow.DriveModel.IsSDS_DriveNameNull() Then
                diskName = diskRow.DriveModel.SDS_DriveName
            Else
                diskName = getDiskTypeFromPartnumber(diskRow.DriveModel.PartNumber)
                If diskName.Length = 0 Then
                    diskName = diskRow.DriveModel.PartDescription
                End If
            End If
        ElseIf Not diskRow.IsImportedModelIdentifierNull Then
            diskName = diskRow.ImportedModelIdentifier
        End If
        Return diskName
    End Function


    ''' <summary>
    ''' A plain case-sensitive substring test: "300SAS15K" passes, any name containing "SATA" passes
    ''' through "ATA", and an empty string fails.
    ''' </summary>
    Private Function isValidSDSDiskType(ByVal disktype As String)
        If disktype.Contains("ATA") Then Return True
        If disktype.Contains("FC") Then Return True
        If disktype.Contains("SAS") Then Return True
        If disktype.Contains("SSD") Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Part numbers not in the table give an empty string, which makes getDiskModelName fall back
    ''' to the part description.
    ''' </summary>
    Private Function getDiskTypeFromPartnumber(ByVal partnumber As String)
        Dim disktype As String = ""
        Select Case partnumber
            Case "X280B" : disktype = "250ATA"
            Case "X282B" : disktype = "500ATA"
            Case "X283B" : disktype = "750ATA"
            Case "X298A" : disktype = "1000ATA"
            Case "X431A" : disktype = "500ATA"
            Case "X432A" : disktype = "750ATA"
            Case "X433A" : disktype = "1000ATA"

            Case "X262A" : disktype = "250ATA"
            Case "X266A" : disktype = "320ATA"
            Case "X272A" : disktype = "72FC10K"
            Case "X273A" : disktype = "72FC15K"
            Case "X274B" : disktype = "144FC10K"
            Case "X278A" : disktype = "144FC15K"

        End Select
        Return disktype
    End Function

    ''' <summary>
    ''' Applies only the first rule that matches: a trailing "HA" is removed, otherwise a trailing
    ''' "C" or "c", otherwise everything from the first hyphen on. "X100HA" becomes "X100", "X100c"
    ''' becomes "X100", and "X100-R" becomes "X100".
    ''' </summary>
    Private Function ConvertToSDSModelName(ByVal PmModelName As String) As String
        Dim endindex As Integer = PmModelName.Length
        If PmModelName.EndsWith("HA") Then
            PmModelName = PmModelName.Remove(endindex - 2, 2)
        ElseIf PmModelName.EndsWith("C") Or PmModelName.EndsWith("c") Then
            PmModelName = PmModelName.Remove(endindex - 1, 1)
        ElseIf PmModelName.Contains("-") Then
            PmModelName = PmModelName.Substring(0, PmModelName.IndexOf("-"))
        End If
        Return PmModelName
    End Function

    ''' <summary>
    ''' Creates onboard Ethernet ports and their physical interfaces for a filer, skipping any that
    ''' already exist, so running it twice adds nothing. Models unknown to the DM get no ports.
    ''' </summary>
    Private Sub makeEthernetPort(ByVal filerDS As FilerDataSet, ByVal fdr As FilerDataSet.FilerRow)
        Dim plf As DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(fdr.Model)
        If plf Is Nothing Then
            Return
        End If

        ' The port count is divided by the platform's calculation factor and rounded by CInt,
        ' which rounds halves to even: 4 ports with a factor of 2 give 2, and 3 ports with a
        ' factor of 2 also give 2.
        Dim h = CInt(plf.EthernetPortCount / SynergyDataManager.getInstance.GetPortCalculationFactor(plf))
        Dim helper As DBHelper = New DBHelper(filerDS)

        For i As Integer = 1 To h
            ' Port names are "e0" followed by the letter NumberTOPortLetter returns for the index.
            ' Each name gets a FilerPort row and a NetworkInterface row in the default IP space,
            ' and each is added only when it is not already there.
            If filerDS.FilerPort.Select("PortName = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                With filerDS.FilerPort
                    .AddFilerPortRow(fdr, "e0" & ASPEN_Util.NumberTOPortLetter(i), "Ethernet", "", "", False, 0, Nothing)
                End With
            End If
            If filerDS.NetworkInterface.Select("Name = 'e0" & ASPEN_Util.NumberTOPortLetter(i) & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                Dim netIf As FilerDataSet.NetworkInterfaceRow
                netIf = filerDS.NetworkInterface.NewNetworkInterfaceRow
                netIf.Name = "e0" & ASPEN_Util.NumberTOPortLetter(i)
                netIf.IPSpaceID = helper.GetDefaultIPSpaceID(fdr.FilerID)
                netIf.InterfaceType = SDS_Globals.NetworkInterfaceTypes.EthernetPhysical
                netIf.VLANTag = -1
                netIf.vifID = -1
                netIf.FilerID = fdr.FilerID
                filerDS.NetworkInterface.AddNetworkInterfaceRow(netIf)
            End If

        Next
        ' Platforms whose name matches the pattern also get an "e0M" interface. No FilerPort row
        ' is created for it.
        If (plf.Name Like "FAS31*") Then
            If filerDS.NetworkInterface.Select("Name = 'e0M' AND FilerID = " & fdr.FilerID).Length = 0 Then
                Dim netIf As FilerDataSet.NetworkInterfaceRow
                netIf = filerDS.NetworkInterface.NewNetworkInterfaceRow
                netIf.Name = "e0M"
                netIf.IPSpaceID = helper.GetDefaultIPSpaceID(fdr.FilerID)
                netIf.InterfaceType = SDS_Globals.NetworkInterfaceTypes.EthernetPhysical
                netIf.VLANTag = -1
                netIf.vifID = -1
                netIf.FilerID = fdr.FilerID
                filerDS.NetworkInterface.AddNetworkInterfaceRow(netIf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the type, then turns "RAID_DP" into "RAID-DP" and removes underscores from
    ''' anything else: "raid_dp" gives "RAID-DP" and "raid4" gives "RAID4".
    ''' </summary>
    Private Function convertRaidType(ByVal raidtype As String)
        Dim result As String = raidtype.ToUpper
        If result = "RAID_DP" Then
            result = "RAID-DP"
        Else
            result = result.Replace("_", "")
        End If
        Return result
    End Function

    ''' <summary>
    ''' Only /vol/ paths with three or four segments after the leading slash are shortened to their
    ''' last segment, with braces removed. "/vol/vol1/lun0" and "/vol/vol1/qt1/lun0" both give
    ''' "lun0". Any other path is kept whole.
    ''' </summary>
    Private Function convertLUNName(ByVal lunFullpath As String) As String
        Dim lunName As String = lunFullpath
        If lunFullpath.StartsWith("/vol/") Then
            Dim items As String() = lunFullpath.Split("/"c)
            If items.Length = 4 Or items.Length = 5 Then
                lunName = items(items.Length - 1)
                lunName = lunName.Replace("{", "")
                lunName = lunName.Replace("}", "")
            End If
        End If
        Return lunName

    End Function

    ''' <summary>
    ''' Creates or updates a filer's onboard FC and SAS ports, taking each port's mode from the
    ''' controller's onboard port configuration. The mode defaults to initiator when no
    ''' configuration is given.
    ''' </summary>
    Private Sub makeFCPort(ByVal filerDS As FilerDataSet, ByVal fdr As FilerDataSet.FilerRow, ByVal controllerRow As GaldaLor.Synergy.Model.Portability.PortableModel.ControllerRow)
        Dim plf As DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(fdr.Model)
        Dim OnboardPortsDic As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary
        ''''''''''' Setup FC ports ''''''''''
        If Not controllerRow.IsCommaDelimitedOnboardPortConfigurationNull() Then
            OnboardPortsDic = New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(controllerRow.CommaDelimitedOnboardPortConfiguration)
        End If

        If plf Is Nothing Then
            Return
        End If

        ' The FC port count is divided by the same calculation factor as for Ethernet and rounded
        ' on assignment to Integer.
        Dim h As Integer = plf.FCPortCount / SynergyDataManager.getInstance.GetPortCalculationFactor(plf)
        Dim drPort As FilerDataSet.FilerPortRow()
        Dim helper As DBHelper = New DBHelper(filerDS)
        Dim PortMode As String
        ' Ports are named "0" followed by the letter for the index. A missing port is added as FC,
        ' while an existing port only has its mode refreshed.
        For i As Integer = 1 To h
            Dim PortName As String = "0" & ASPEN_Util.NumberTOPortLetter(i)
            PortMode = GetOnBoardPortMode(OnboardPortsDic, PortName)

            drPort = CType(filerDS.FilerPort.Select("PortName = '" & PortName & "' and FilerID = " & fdr.FilerID), FilerDataSet.FilerPortRow())
            If drPort.Length = 0 Then
                filerDS.FilerPort.AddFilerPortRow(fdr, PortName, "FC", "", PortMode, False, 0, Nothing)
            Else
                drPort(0).PortMode = PortMode
            End If
        Next
        ' A name containing the first model string adds "0d" as a SAS port. A name matching "*32*"
        ' turns "0a" and "0b" into SAS ports, creating them when they do not exist.
        If plf.Name.Contains("FAS2040") Then
            PortMode = GetOnBoardPortMode(OnboardPortsDic, "0d")
            filerDS.FilerPort.AddFilerPortRow(fdr, "0d", "SAS", "", PortMode, False, 0, Nothing)
        ElseIf (plf.Name Like "*32*") Then
            PortMode = GetOnBoardPortMode(OnboardPortsDic, "0a")
            drPort = CType(filerDS.FilerPort.Select("PortName = '0a' AND FilerID = " & fdr.FilerID), FilerDataSet.FilerPortRow())
            If drPort.Length = 0 Then
                filerDS.FilerPort.AddFilerPortRow(fdr, "0a", "SAS", "", PortMode, False, 0, Nothing)
            Else
                drPort(0).PortType = "SAS"
            End If

            PortMode = GetOnBoardPortMode(OnboardPortsDic, "0b")
            drPort = CType(filerDS.FilerPort.Select("PortName = '0b' AND FilerID = " & fdr.FilerID), FilerDataSet.FilerPortRow())
            If drPort.Length = 0 Then
                filerDS.FilerPort.AddFilerPortRow(fdr, "0b", "SAS", "", PortMode, False, 0, Nothing)
            Else
                drPort(0).PortType = "SAS"
            End If
        End If

        'FAS250 - rename port 0a to 0c in FAS250 used to match import format from the ASUP

        If plf.Name = "FAS250" Or plf.Name = "FAS270" Then
            ' For these two platforms the onboard port created as "0a" is renamed "0c" and its
            ' mode is re-read under the new name. AcceptChanges keeps the rename from appearing as
            ' a pending change.
            drPort = CType(filerDS.FilerPort.Select("PortName = '0a' AND FilerID = " & fdr.FilerID), FilerDataSet.FilerPortRow())
            If drPort.Length > 0 Then
                drPort(0).PortName = "0c"
                drPort(0).PortMode = GetOnBoardPortMode(OnboardPortsDic, "0c")
                drPort(0).AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A port whose configuration value is exactly "OUT" becomes "Target". A port that is absent or
    ''' has any other value stays "Initiator".
    ''' </summary>
    Private Function GetOnBoardPortMode(ByVal onboardPorts As GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary, ByVal portName As String) As String
        Dim result As String = "Initiator"
        If onboardPorts.ContainsKey(portName) AndAlso onboardPorts.Item(portName).Equals("OUT") Then
            result = "Target"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Divides bytes by 1024 to get KB, then moves to MB and to GB while the value stays above
    ''' 1024, rounding each step with CLng. For example, 10737418240 bytes gives 10485760 KB, then
    ''' 10240 MB, then 10 GB. Exactly 1024 KB stays as 1024 "KB".
    ''' </summary>
    Private Sub getContainerSize(ByVal provisionedSize_Bytes As Long, ByRef size As Long, ByRef unit As String)
        size = CLng(provisionedSize_Bytes / 1024)   '/1024 to KB

        If size > 1024 Then  'greater than 1024KB, use b MB
            size = CLng(size / 1024)
            If size > 1024 Then 'greater than 1024MB, use GB
                size = CLng(size / 1024)
                unit = "GB"
            Else
                unit = "MB"
            End If
        Else
            unit = "KB"
        End If
    End Sub

    ''' <summary>
    ''' Expects three space-separated parts: weekly, nightly, and an hourly part made of a count
    ''' followed by "@" and the hours. "0 2 6@8,12,16,20" gives 0, 2, 6 and "8,12,16,20". The hourly
    ''' count is read from the first character only. Any other number of parts leaves the volume
    ''' unchanged, and a value that fails to convert shows a message.
    ''' </summary>
    Private Sub SetSnapSched(ByRef drVolume As FilerDataSet.FlexVolRow, ByVal volSnapSched As String)
        If volSnapSched <> "" Then
            Dim items() As String = volSnapSched.Split(" "c)
            Try
                If items.Length = 3 Then
                    drVolume.WeeklySnapshots = CShort(items(0))
                    drVolume.NightlySnapshots = CShort(items(1))
                    drVolume.HourlySnapshots = CShort(items(2).Substring(0, 1))
                    Dim hourlysched As String = items(2).Remove(0, 1)
                    drVolume.HourlySchedule = hourlysched.Replace("@", "")

                End If
            Catch ex As Exception
                MsgBox("System can not retrieve Snap Schedule information for Volume " & drVolume.Name, MsgBoxStyle.OkOnly, "Info")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Places a new shelf after the system's highest existing shelf, moving it down the cabinet
    ''' until it no longer collides with the primary filer or, for separate enclosures, the partner.
    ''' It overflows into the next cabinet past slot 39. The first shelf of a system goes to cabinet
    ''' 1, slot 0.
    ''' </summary>
    Private Sub AutoAssignShelveLocation(ByRef drDiskShelf As FilerDataSet.DiskShelfRow, ByVal srow As FilerDataSet.StorageSystemRow, ByVal FilerDS As FilerDataSet)
        If srow.GetDiskShelfRows.Length = 0 Then
            drDiskShelf.Cabinet = 1
            drDiskShelf.CabinetSlot = 0
            Return
        End If

        ' Picks the shelf in the highest cabinet and, within that cabinet, the highest slot. Slots
        ' are only compared between shelves in the same cabinet.
        Dim lastSlot As FilerDataSet.DiskShelfRow = srow.GetDiskShelfRows()(0)
        For Each drShelf As FilerDataSet.DiskShelfRow In srow.GetDiskShelfRows()
            If drShelf.Cabinet >= lastSlot.Cabinet AndAlso
                (drShelf.Cabinet > lastSlot.Cabinet OrElse drShelf.CabinetSlot > lastSlot.CabinetSlot) Then
                lastSlot = drShelf
            End If
        Next

        Dim height As Integer
        ' The controller's rack height is what collision checks compare against, taken from the
        ' platform of the storage system's model.
        height = SynergyDataManager.getInstance.getGaldaLorPlatform(srow.Model).RackUnits
        ' Begin New Shelf in next Cabinet Slot 
        Dim cabinetNum As Integer = lastSlot.Cabinet
        Dim cabinetsize As Integer = CInt(DiskShelfHelper.GetShelfRU(lastSlot.ShelfModel))
        ' The next free slot starts right after the last shelf: a shelf at slot 6 with a height of
        ' 4 units gives 10.
        Dim nextStart As Integer = lastSlot.CabinetSlot + cabinetsize
        Dim primaryFilerCabinet As Integer = CInt(FilerDS.Filer.FindByFilerID(srow.PrimaryFilerID).Cabinet)
        Dim primaryFilerSlot As Integer = FilerDS.Filer.FindByFilerID(srow.PrimaryFilerID).CabinetSlot
        Dim partnerFilerCab As Integer = -1
        Dim partnerFilerSlot As Integer = -1
        If srow.Clustered = True Then
            partnerFilerCab = CInt(FilerDS.Filer.FindByFilerID(srow.PartnerFilerID).Cabinet)
            partnerFilerSlot = FilerDS.Filer.FindByFilerID(srow.PartnerFilerID).CabinetSlot
        End If

        ' In cabinet 1 the start moves one slot at a time past the primary filer. For clustered
        ' systems that ASPEN_Util.isSingleEnclosure does not treat as one enclosure, it moves past
        ' the partner filer instead when the first test does not apply.
        If cabinetNum = 1 AndAlso ASPEN_Util.CabinetCollision(cabinetNum, nextStart, cabinetsize, primaryFilerCabinet, primaryFilerSlot, height) Then  'single, or primary cabinet
            Do
                nextStart += 1
            Loop While ASPEN_Util.CabinetCollision(cabinetNum, nextStart, cabinetsize, primaryFilerCabinet, primaryFilerSlot, height)
        ElseIf srow.Clustered And Not ASPEN_Util.isSingleEnclosure(srow, "", False) AndAlso ASPEN_Util.CabinetCollision(cabinetNum, nextStart, cabinetsize, partnerFilerCab, partnerFilerSlot, height) Then  ' for cluster systems in different cabinets
            Do
                nextStart += 1
            Loop While ASPEN_Util.CabinetCollision(cabinetNum, nextStart, cabinetsize, partnerFilerCab, partnerFilerSlot, height)
        End If

        ' A start beyond slot 39 moves the shelf to slot 0 of the next cabinet; slot 40 in cabinet
        ' 1 becomes slot 0 in cabinet 2. No collision check is made after this move.
        If nextStart > 39 Then
            cabinetNum += 1
            nextStart = 0
        End If

        drDiskShelf.Cabinet = CShort(cabinetNum)
        drDiskShelf.CabinetSlot = CShort(nextStart)

    End Sub

    ''' <summary>
    ''' Each key of the comma-delimited string becomes one Options row for this filer, holding the
    ''' key's value.
    ''' </summary>
    Private Sub SaveControllerOptions(ByVal FilerId As Integer, ByVal FilerDS As FilerDataSet, ByVal CommaDelimitedOptions As String)
        Dim dr As FilerDataSet.OptionsRow

        FilerDS.Options.Clear()
        If Not String.IsNullOrEmpty(CommaDelimitedOptions) Then
            Dim cdo As New GaldaLor.Synergy.Model.Portability.SerializableDictionary(CommaDelimitedOptions)
            For Each OptionName As String In cdo.Keys
                dr = FilerDS.Options.NewOptionsRow
                dr.FilerID = FilerId
                dr.Name = OptionName
                dr.Value = cdo.Item(OptionName)
                FilerDS.Options.AddOptionsRow(dr)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Cables a stack to filer ports. The primary port becomes input A on the primary filer and the
    ''' partner port becomes input B on the partner filer. Second sub-ports after "|" become output
    ''' B on the primary and output A on the partner. Ports that are not found leave that connection
    ''' unchanged.
    ''' </summary>
    Private Sub MapStackWithPort(ByRef drShelfStack As FilerDataSet.ShelfStackRow, ByVal PrimaryPort As String, ByVal PartnerPort As String, ByVal PrimaryFilerId As Integer, ByVal PartnerFilerId As Integer, ByVal FilerDS As FilerDataSet)
        Dim drFilerPort As FilerDataSet.FilerPortRow()
        Dim helper As DBHelper
        Dim SecondarySubPort1 As String = ""
        Dim SecondarySubPort2 As String = ""

        ' A value such as "0a|0c" is split into the main port "0a" and the second port "0c".
        If PrimaryPort.Contains("|") Then
            SecondarySubPort1 = PrimaryPort.Split("|"c)(1)
            PrimaryPort = PrimaryPort.Split("|"c)(0)
        End If

        If PartnerPort.Contains("|") Then
            SecondarySubPort2 = PartnerPort.Split("|"c)(1)
            PartnerPort = PartnerPort.Split("|"c)(0)
        End If

        helper = New DBHelper(FilerDS)
        drShelfStack.BeginEdit()

        drFilerPort = CType(FilerDS.FilerPort.Select("filerid = " & PrimaryFilerId & " And portname='" & PrimaryPort & "'") _
                    , FilerDataSet.FilerPortRow())
        If drFilerPort.Length > 0 Then
            ' A port already assigned to this connection is released before the new one is marked
            ' used, so reassigning a stack does not leave the old port flagged.
            If drShelfStack.InAFilerPortID > -1 Then
                helper.setFilerPortStatus(drShelfStack.InAFilerPortID, False)
            End If
            drShelfStack.InAFilerID = PrimaryFilerId
            drShelfStack.InAFilerPortID = drFilerPort(0).PortID
            drFilerPort(0).Used = True
            drFilerPort(0).AcceptChanges()
        End If

        drFilerPort = CType(FilerDS.FilerPort.Select("filerid = " & PartnerFilerId & " And portname='" & PartnerPort & "'") _
            , FilerDataSet.FilerPortRow())
        If drFilerPort.Length > 0 Then
            If drShelfStack.InBFilerPortID > -1 Then
                helper.setFilerPortStatus(drShelfStack.InBFilerPortID, False)
            End If
            drShelfStack.InBFilerID = PartnerFilerId
            drShelfStack.InBFilerPortID = drFilerPort(0).PortID
            drFilerPort(0).Used = True
            drFilerPort(0).AcceptChanges()
        End If

        If SecondarySubPort1 <> "" Then
            drFilerPort = CType(FilerDS.FilerPort.Select("filerid = " & PrimaryFilerId & " And portname='" & SecondarySubPort1 & "'") _
            , FilerDataSet.FilerPortRow())
            If drFilerPort.Length > 0 Then
                If drShelfStack.OutBFilerPortID > -1 Then
                    helper.setFilerPortStatus(drShelfStack.OutBFilerPortID, False)
                End If

                drShelfStack.OutBFilerPortID = drFilerPort(0).PortID
                drFilerPort(0).Used = True
                drFilerPort(0).AcceptChanges()
            End If
        End If

        If SecondarySubPort2 <> "" Then
            drFilerPort = CType(FilerDS.FilerPort.Select("filerid = " & PartnerFilerId & " And portname='" & SecondarySubPort2 & "'") _
            , FilerDataSet.FilerPortRow())
            If drFilerPort.Length > 0 Then
                If drShelfStack.OutAFilerPortID > -1 Then
                    helper.setFilerPortStatus(drShelfStack.OutAFilerPortID, False)
                End If
                drShelfStack.OutAFilerPortID = drFilerPort(0).PortID
                drFilerPort(0).Used = True
                drFilerPort(0).AcceptChanges()
            End If
        End If

        drShelfStack.EndEdit()
        drShelfStack.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Reads the port count from the card description's suffix: "(Dual Port)" gives 2, "(Quad
    ''' Port)" gives 4, "(Single Port)" gives 1, and anything else gives 0, in which case the card
    ''' adds no ports.
    ''' </summary>
    Public Function PortCount(ByVal mytext As String) As Long
        If mytext Like "*(Dual Port)" Then
            Return 2
        ElseIf mytext Like "*(Quad Port)" Then
            Return 4
        ElseIf mytext Like "*(Single Port)" Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Adds or updates one PCI card of a filer and its ports. Ethernet ports also get a default
    ''' physical interface. Cards whose part number mask has no DM config row, or no card type, are
    ''' ignored.
    ''' </summary>
    Private Sub SetPCICardInfo(ByVal drPMPCICard As GaldaLor.Synergy.Model.Portability.PortableModel.CardRow, ByRef filerDs As FilerDataSet, ByVal fdr As FilerDataSet.FilerRow)
        Dim cardDescription As String
        Dim i As Integer 'port number

        'SLOT 
        Dim fc As Object = 0
        Dim eth As Object = 0
        Dim sas As Object = 0
        'CARD LOCATION 

        Dim drSysConfigCard As DM.SysConfigCardRow
        If SynergyDataManager.getInstance.getDM().SysConfigCard.Select("PartNumberMask = '" & drPMPCICard.PartNumberMask & "'").Length > 0 Then

            drSysConfigCard = CType(SynergyDataManager.getInstance.getDM().SysConfigCard.Select("PartNumberMask = '" & drPMPCICard.PartNumberMask & "'")(0), DM.SysConfigCardRow)

            If drSysConfigCard IsNot Nothing AndAlso Not drSysConfigCard.IsSDS_CardTypeNull Then
                'SDS_CardType
                cardDescription = drSysConfigCard.SDS_CardType

                Dim numberOfPorts As Integer = PortCount(cardDescription)
                Dim portName As String = ""

                Dim SlotIndex As Integer = drPMPCICard.Slot
                Dim cardType As String
                Dim portMode As String
                ' The card description decides the type. Ethernet cards set the Ethernet port
                ' count, FC cards set the FC count and a port mode from the description, SAS cards
                ' set neither, and any other card keeps its description as its type.
                If ASPEN_Util.CardType(cardDescription) = SDS_Globals.PCICardType.EthernetCard Then
                    cardType = "Ethernet"
                    portMode = ""
                    portName = "e"
                    eth = numberOfPorts
                    fc = 0

                ElseIf ASPEN_Util.CardType(cardDescription) = SDS_Globals.PCICardType.FibreChannelCard Then
                    cardType = "FC"
                    portMode = ASPEN_Util.GetPortMode(cardDescription)
                    eth = 0
                    fc = numberOfPorts

                ElseIf ASPEN_Util.CardType(cardDescription) = SDS_Globals.PCICardType.SASAdapterCard Then
                    cardType = "SAS"
                    portMode = ""
                    eth = 0
                    fc = 0
                    sas = numberOfPorts
                Else
                    cardType = cardDescription
                    portMode = ""
                    eth = 0
                    fc = 0
                End If

                ' A slot with no card row for this filer gets a new row with the computed Ethernet
                ' and FC counts. An existing row for the slot is overwritten in place and
                ' accepted.
                If filerDs.PCICards.Select("FilerID = " & fdr.FilerID & " AND Slot = " & SlotIndex).Length = 0 Then
                    filerDs.PCICards.AddPCICardsRow(fdr, SlotIndex, "", cardDescription, cardType, eth, fc)
                Else
                    Dim cardsRow As FilerDataSet.PCICardsRow = CType(filerDs.PCICards.Select("FilerID = " & fdr.FilerID & " AND Slot = " & SlotIndex)(0), FilerDataSet.PCICardsRow)
                    cardsRow.CardType = cardType
                    cardsRow.CardDescription = cardDescription
                    cardsRow.EthernetPorts = 0
                    cardsRow.FibreChannelPorts = numberOfPorts
                    cardsRow.AcceptChanges()
                End If
                ''''''add ports to FilerPort table and NetworkInterface table
                For i = 1 To numberOfPorts
                    ' Ethernet ports are named "e" plus the slot plus the port letter. Other ports
                    ' are named with the slot and letter only.
                    portName = IIf(cardType = "Ethernet", "e", "") & SlotIndex & ASPEN_Util.NumberTOPortLetter(i)

                    Dim drPort As FilerDataSet.FilerPortRow()
                    drPort = CType(filerDs.FilerPort.Select("FilerID = " & fdr.FilerID & " AND PortName = '" & portName & "' AND Slot = " & SlotIndex), FilerDataSet.FilerPortRow())
                    Dim drnewport As FilerDataSet.FilerPortRow
                    ' An existing port with the same filer, name and slot is edited in place and
                    ' accepted. Otherwise a new row is added, so repeated calls do not duplicate
                    ' ports.
                    If drPort.Length = 0 Then
                        drnewport = filerDs.FilerPort.NewFilerPortRow
                    Else
                        drnewport = drPort(0)
                        drnewport.BeginEdit()
                    End If
                    drnewport.FilerID = fdr.FilerID
                    drnewport.PortName = portName
                    drnewport.PortType = cardType
                    drnewport.PortMode = portMode
                    drnewport.Slot = SlotIndex

                    If drPort.Length = 0 Then
                        filerDs.FilerPort.AddFilerPortRow(drnewport)
                    Else
                        drnewport.EndEdit()
                        drnewport.AcceptChanges()
                    End If

                    ' default network interface for ethernet port
                    If cardType = "Ethernet" Then

                        ' Each Ethernet card port gets a physical interface in the filer's default
                        ' IP space, with no VLAN and no vif. An interface with the same name is
                        ' updated instead of duplicated.
                        Dim drNetIF As FilerDataSet.NetworkInterfaceRow()
                        drNetIF = CType(filerDs.NetworkInterface.Select("FilerID = " & fdr.FilerID & " AND Name = '" & portName & "'"), FilerDataSet.NetworkInterfaceRow())
                        Dim drnewif As FilerDataSet.NetworkInterfaceRow

                        If drNetIF.Length = 0 Then
                            drnewif = filerDs.NetworkInterface.NewNetworkInterfaceRow
                        Else
                            drnewif = drNetIF(0)
                            drnewif.BeginEdit()
                        End If

                        drnewif.FilerID = fdr.FilerID

                        drnewif.Name = portName
                        drnewif.vifID = -1
                        drnewif.VLANTag = -1
                        drnewif.InterfaceType = SDS_Globals.NetworkInterfaceTypes.EthernetPhysical
                        Dim helper As DBHelper = New DBHelper(filerDs)
                        drnewif.IPSpaceID = helper.GetDefaultIPSpaceID(fdr.FilerID)

                        If drNetIF.Length = 0 Then
                            filerDs.NetworkInterface.AddNetworkInterfaceRow(drnewif)
                        Else
                            drnewif.EndEdit()
                            drnewif.AcceptChanges()
                        End If

                    End If

                Next
            End If
        End If
    End Sub

    'sample CommaDelimitedLicense="a-sis,nearstore,nearstore_option,flex_cache,autosupport,syslog_transfer,deswizard,cifs,media_server,multistore,nfs,fcp,ndmp,snaplock"
    Private Sub SaveControllerLicenses(ByVal FilerID As Integer, ByVal filerDS As FilerDataSet, ByVal CommaDelimitedLicense As String)
        filerDS.License.Clear()
        ' Only the twelve licence names tested below are stored, each only when its key holds a
        ' value. Any other key in the string is ignored.
        If Not String.IsNullOrEmpty(CommaDelimitedLicense) Then
            Dim cdl As New GaldaLor.Synergy.Model.Portability.CommaDelimitedDictionary(CommaDelimitedLicense)
            If cdl.ContainsKey("cifs") AndAlso cdl.Item("cifs") <> Nothing Then
                AddLicenseRow(FilerID, "cifs", filerDS)
            End If
            If cdl.ContainsKey("nfs") AndAlso cdl.Item("nfs") <> Nothing Then
                AddLicenseRow(FilerID, "nfs", filerDS)
            End If
            If cdl.ContainsKey("fcp") AndAlso cdl.Item("fcp") <> Nothing Then
                AddLicenseRow(FilerID, "fcp", filerDS)
            End If
            If cdl.ContainsKey("iscsi") AndAlso cdl.Item("iscsi") <> Nothing Then
                AddLicenseRow(FilerID, "iscsi", filerDS)
            End If
            If cdl.ContainsKey("snapmirror") AndAlso cdl.Item("snapmirror") <> Nothing Then
                AddLicenseRow(FilerID, "snapmirror", filerDS)
            End If
            If cdl.ContainsKey("sv_ontap_pri") AndAlso cdl.Item("sv_ontap_pri") <> Nothing Then
                AddLicenseRow(FilerID, "sv_ontap_pri", filerDS)
            End If
            If cdl.ContainsKey("sv_ontap_sec") AndAlso cdl.Item("sv_ontap_sec") <> Nothing Then
                AddLicenseRow(FilerID, "sv_ontap_sec", filerDS)
            End If
            If cdl.ContainsKey("snaplock") AndAlso cdl.Item("snaplock") <> Nothing Then
                AddLicenseRow(FilerID, "snaplock", filerDS)
            End If
            If cdl.ContainsKey("snaplock_enterprise") AndAlso cdl.Item("snaplock_enterprise") <> Nothing Then
                AddLicenseRow(FilerID, "snaplock_enterprise", filerDS)
            End If
            If cdl.ContainsKey("snaprestore") AndAlso cdl.Item("snaprestore") <> Nothing Then
                AddLicenseRow(FilerID, "snaprestore", filerDS)
            End If
            If cdl.ContainsKey("syncmirror_local") AndAlso cdl.Item("syncmirror_local") <> Nothing Then
                AddLicenseRow(FilerID, "syncmirror_local", filerDS)
            End If
            If cdl.ContainsKey("multistore") AndAlso cdl.Item("multistore") <> Nothing Then
                AddLicenseRow(FilerID, "multistore", filerDS)
            End If

        End If
        ' Accepting the changes leaves the new licence rows in the unchanged state.
        filerDS.License.AcceptChanges()
    End Sub

#Region "SnapShot Options"

    ''' <summary>
    ''' Adds a licence row for the filer only when one with the same name is not already there, so
    ''' repeated names in the input produce one row.
    ''' </summary>
    Private Sub AddLicenseRow(ByVal FilerID As Long, ByVal LicenseName As String, ByVal FilerDS As FilerDataSet)
        Dim foundrow() As FilerDataSet.LicenseRow
        Dim dr As FilerDataSet.LicenseRow
        foundrow = CType(FilerDS.License.Select("FilerID = " & FilerID & " AND LicenseName='" & LicenseName & "'"), FilerDataSet.LicenseRow())
        If foundrow.Length = 0 Then
            ''''''''''' Setup Add - Blank record licenses"
            dr = FilerDS.License.NewLicenseRow
            dr.FilerID = FilerID
            dr.LicenseName = LicenseName
            FilerDS.License.AddLicenseRow(dr)
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Names starting with either of the two base shelf model names are cut down to that base. This
    ''' lets the SAS, SSD and SATA variants set on import resolve to one DM shelf; other names pass
    ''' through unchanged.
    ''' </summary>
    Private Function ConvertShelfModelName(ByVal shelfName As String) As String
        ' tolerance typo errors in pm model to sds

        If shelfName.StartsWith("DS4243") Then
            Return "DS4243"
        ElseIf shelfName.StartsWith("DS2246") Then
            Return "DS2246"
        End If
        Return shelfName
    End Function

#Region "Shelf and Drive Creation"

    ''' <summary>
    ''' Convert From Portable Model DiskShelfRow to PortableModel Shelf and DiskDrive Rows for report
    ''' </summary>
    ''' <param name="platformModelRow"></param>
    ''' <param name="drStorageSystem"></param>
    ''' <param name="model"></param>
    ''' <param name="drPMStorageSystem"></param>
    ''' <remarks></remarks>
    Private Sub CreateEmbeddedPMShelfDriveRow(ByVal platformModelRow As DM.PlatformModelRow, ByVal drStorageSystem As FilerDataSet.StorageSystemRow,
                                              ByRef model As GaldaLor.Synergy.Model.Portability.PortableModel, ByVal drPMStorageSystem As GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow)
        Dim shelfRow As DM.ShelfRow
        ' The DM shelf comes from the platform's embedded shelf ID. Its location is written as
        ' "0:0", since embedded shelves have no cabinet slot of their own.
        shelfRow = SynergyDataManager.getInstance.getDM.Shelf.FindByShelfId(platformModelRow.EmbeddedShelfId)
        Dim drPMDiskShelf As GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow
        Dim driverow As DM.DriveRow
        drPMDiskShelf = model.Shelf.NewShelfRow
        drPMDiskShelf.StorageSystemId = drPMStorageSystem.StorageSystemId
        drPMDiskShelf.StorageSystemRow = drPMStorageSystem
        drPMDiskShelf.DM_ShelfId = shelfRow.ShelfId
        drPMDiskShelf.ImportedModelIdentifier = shelfRow.ShelfName
        drPMDiskShelf.IsEmbedded = True
        drPMDiskShelf.ImportedLocation = 0 & ":" & 0
        drPMDiskShelf.DriveSlotCount = shelfRow.DriveSlotCount

        driverow = SynergyDataManager.getInstance.getDiskDrive(drStorageSystem.FAS2000OnboardDiskType, shelfRow)
        ' When the onboard disk type has no matching DM drive, a message is shown and the method
        ' returns before the shelf is added, so the model gets neither the embedded shelf nor its
        ' drives.
        If driverow Is Nothing Then
            MsgBox("Unable to create internal shelf")
            Return

        End If
        model.Shelf.AddShelfRow(drPMDiskShelf)
        ' One spare drive is created per onboard disk, with no shelf number because no
        ' FilerDataSet shelf row exists for embedded disks.
        For i As Integer = 1 To drStorageSystem.FAS2000DiskCount
            CreatePMDriveRow(Nothing, model, drPMDiskShelf, driverow)
        Next

    End Sub


    ''' <summary>
    ''' Convert From Portable Model DiskShelfRow to PortableModel Shelf and DiskDrive Rows for report
    ''' </summary>
    ''' <param name="drDiskShelf"></param>
    ''' <param name="model"></param>
    ''' <param name="drPMStorageSystem"></param>
    ''' <remarks></remarks>
    Private Sub CreatePMShelfDriveRow(ByVal drDiskShelf As FilerDataSet.DiskShelfRow, ByRef model As GaldaLor.Synergy.Model.Portability.PortableModel, ByVal drPMStorageSystem As GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow)
        If Not drDiskShelf.IsShelfModelNull Then
            Dim drPMDiskShelf As GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow
            drPMDiskShelf = model.Shelf.NewShelfRow
            drPMDiskShelf.StorageSystemId = drPMStorageSystem.StorageSystemId
            drPMDiskShelf.StorageSystemRow = drPMStorageSystem

            Dim numberOfEntries As Integer = -1
            ' Shelves whose model has no DM shelf are not exported at all, and neither are their
            ' drives.
            Dim ShelfRow As DM.ShelfRow = SynergyDataManager.getInstance.getDMShelf(ConvertShelfModelName(drDiskShelf.ShelfModel))
            If ShelfRow IsNot Nothing Then
                drPMDiskShelf.DM_ShelfId = ShelfRow.ShelfId
                ' The location is stored as "cabinet:slot", for example "1:6". DriveSlotCount is
                ' set to the shelf's disk count, not to the DM shelf's slot count.
                drPMDiskShelf.ImportedLocation = drDiskShelf.Cabinet & ":" & drDiskShelf.CabinetSlot
                drPMDiskShelf.DriveSlotCount = drDiskShelf.Disks
                drPMDiskShelf.ImportedModelIdentifier = drDiskShelf.ShelfModel
                Dim driverow As DM.DriveRow
                driverow = SynergyDataManager.getInstance.getDiskDrive(drDiskShelf.DiskType, ShelfRow)
                model.Shelf.AddShelfRow(drPMDiskShelf)
                ' One drive per disk is created, all of the DM drive type found for the shelf's
                ' disk type.
                For i1 As Integer = 1 To drDiskShelf.Disks
                    'Create a DiskDrive for each slot of DM.DiskShelfRow
                    CreatePMDriveRow(drDiskShelf, model, drPMDiskShelf, driverow)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every drive starts with the role "spare". CreatePortableModelNode later finds spare drives
    ''' among the unowned ones by DM drive name and gives them the role "parity" or "data".
    ''' </summary>
    Private Sub CreatePMDriveRow(ByVal drDiskShelf As FilerDataSet.DiskShelfRow, ByRef model As GaldaLor.Synergy.Model.Portability.PortableModel, ByVal drPMDiskShelf As GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow, ByVal dmDriveRow As DM.DriveRow)
        Dim drDiskDrive As GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow
        drDiskDrive = model.DiskDrive.NewDiskDriveRow
        drDiskDrive.DM_DriveId = dmDriveRow.DriveId
        drDiskDrive.ShelfId = drPMDiskShelf.ShelfId
        drDiskDrive.ShelfRow = drPMDiskShelf
        drDiskDrive.StorageSystemId = drPMDiskShelf.StorageSystemId
        drDiskDrive.StorageSystemRow = drPMDiskShelf.StorageSystemRow
        ' Only drives from a real disk shelf carry its shelf number. Embedded drives are created
        ' with drDiskShelf set to Nothing.
        If drDiskShelf IsNot Nothing Then
            drDiskDrive.ImportedShelfNumber = drDiskShelf.ShelfID
        End If

        drDiskDrive.ImportedModelIdentifier = dmDriveRow.SDS_DriveName

        drDiskDrive.ImportedDriveSpeed = dmDriveRow.DriveSpeed
        drDiskDrive.ImportedPhysicalCapacity_KiB = dmDriveRow.HighPhysCapacity_KiB
        drDiskDrive.ImportedRightSizedCapacity_KiB = dmDriveRow.RightSizedCapacity_KiB
        drDiskDrive.Role = "spare"
        model.DiskDrive.AddDiskDriveRow(drDiskDrive)

    End Sub

#End Region 'Shelf and Drive Creation

End Class
