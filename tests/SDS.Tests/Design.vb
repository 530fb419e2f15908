''' <summary>
''' A small design made the way the SDS editors make it: a two-controller FAS3140HA cluster on
''' ONTAP 7.3.1 with a DS4243 stack of 24 450SAS15K disks, an aggregate of 14 of them (RAID-DP,
''' raid group 14, 5% snap reserve), a 500 GB FlexVol with a qtree, a 100 GB LUN in an iGroup.
''' </summary>
Friend Module Design

    ''' <param name="bOldFormat">as a project of an older release saved it: without RAID groups</param>
    Public Function NewProject(Optional ByVal strCustomer As String = "Acme", Optional ByVal strProject As String = "Lab", Optional ByVal bOldFormat As Boolean = False) As SDSProject
        ' Each row is added only after the rows it points to, from the storage system down to the
        ' LUN and its mapping. The check, model and output tests all start from this design, so
        ' changing a figure here changes their expected values.
        Dim proj As New SDSProject()
        Dim ds As FilerDataSet = proj.FilerDS
        ' The customer and project names become the first two folders under the output path, as
        ' the output tests' OutputDir calls show.
        proj.MPProject = New GaldaLor.Synergy.MyPortfolio.Model.Project() With {.CustomerName = strCustomer, .Name = strProject}

        ' The two -1 controller IDs are replaced below, once both controller rows exist and have
        ' their IDs.
        Dim ss As FilerDataSet.StorageSystemRow = ds.StorageSystem.AddStorageSystemRow("cluster1", True, -1, -1, "7.3.1", "FAS3140HA", "", "", "0", True, False, False)
        Dim f1 As FilerDataSet.FilerRow = AddFiler(ds, ss, "filer1", "filer2", 1)
        Dim f2 As FilerDataSet.FilerRow = AddFiler(ds, ss, "filer2", "filer1", 4)
        ss.PrimaryFilerID = f1.FilerID
        ss.PartnerFilerID = f2.FilerID

        ' Multipath HA cabling: each controller's SAS port 0a into the stack and 0b out of it.
        Dim p() As Integer = (From f In {f1, f2} From n In {"0a", "0b"} Select ds.FilerPort.AddFilerPortRow(f, n, "SAS", "", "", True, 0).PortID).ToArray()
        ' The stack takes both 0a ports first, p(0) and p(2), then the 0b ports p(1) and p(3).
        Dim stack As FilerDataSet.ShelfStackRow = ds.ShelfStack.AddShelfStackRow(ss, 1, "DS4243", f1.FilerID, p(0), f2.FilerID, p(2), p(1), p(3), False, "A", "")
        Dim shelf As FilerDataSet.DiskShelfRow = ds.DiskShelf.NewDiskShelfRow()
        shelf.ShelfModel = "DS4243 SAS" : shelf.Cabinet = 1 : shelf.CabinetSlot = 10 : shelf.ShelfID = 10
        shelf.Disks = 24 : shelf.DiskType = "450SAS15K" : shelf.StackID = stack.StackID : shelf.ClusterID = ss.ClusterID
        ds.DiskShelf.AddDiskShelfRow(shelf)
        ' Of the 24 disks, filer1 gets 16 and filer2 gets 8. aggr1 uses 14, leaving filer1 2
        ' spares, which the no-spares check and the allocation test depend on.
        proj.helper.AddDiskAllocationRow("450SAS15K", f1.FilerID).DisksAssigned = 16
        proj.helper.AddDiskAllocationRow("450SAS15K", f2.FilerID).DisksAssigned = 8

        Dim aggr As FilerDataSet.AggregateRow = ds.Aggregate.NewAggregateRow()
        aggr.FilerID = f1.FilerID : aggr.Name = "aggr1" : aggr.Disks = 14 : aggr.DiskType = "450SAS15K"
        aggr.RAIDType = "RAID-DP" : aggr.RGSize = 14 : aggr.SnapReserve = 5
        ds.Aggregate.AddAggregateRow(aggr)
        ' Old-format designs carry no RAID group rows; otherwise one group of 14 disks matching
        ' aggr1 is recorded.
        If Not bOldFormat Then ds.RaidGroupDisks.AddRaidGroupDisksRow(ds.RaidGroup.AddRaidGroupRow(aggr, 14, 418, False), "450SAS15K", 14)
        ' This runs after the aggregate rows are in place, so filer1's allocation counts aggr1's
        ' disks; the model test then reads 14 allocated and 2 spare.
        proj.helper.UpdateDiskAllocations(f1.FilerID)

        Dim vol As FilerDataSet.FlexVolRow = ds.FlexVol.NewFlexVolRow()
        vol.FilerID = f1.FilerID : vol.AggregateID = aggr.AggregateID : vol.Name = "vol1"
        ' The volume's snap reserve is a fraction, 0.2, while the aggregate's is a percent, 5.
        vol.Size = 500 : vol.Unit = "GB" : vol.SnapReserve = 0.2 : vol.AutoSize = False : vol.VolumePreset = "SANFull"
        vol.SecurityStyle = "unix" : vol.vFilerID = proj.helper.GetVfiler0ID(f1.FilerID)
        ds.FlexVol.AddFlexVolRow(vol)
        Dim qtree As FilerDataSet.QtreeRow = ds.Qtree.NewQtreeRow()
        qtree.FilerID = f1.FilerID : qtree.VolumeID = vol.FlexVolID : qtree.Name = "q1" : qtree.SecurityStyle = "unix"
        ds.Qtree.AddQtreeRow(qtree)

        Dim ig As FilerDataSet.iGroupRow = ds.iGroup.NewiGroupRow()
        ig.FilerID = f1.FilerID : ig.Name = "ig_host1" : ig.OSType = "windows" : ig.Type = "FCP"
        ds.iGroup.AddiGroupRow(ig)
        Dim host As FilerDataSet.HostRow = ds.Host.NewHostRow()
        host.Hostname = "host1" : host.OS = "Windows 2008"
        ds.Host.AddHostRow(host)
        Dim hba As FilerDataSet.HBARow = ds.HBA.NewHBARow()
        hba.HostID = host.HostID : hba.HBADescription = "hba0" : hba.Transport = "FCP" : hba.Address = "21:00:00:e0:8b:05:05:04"
        ds.HBA.AddHBARow(hba)
        ds.iGroupMember.AddiGroupMemberRow(ig, hba, False)
        Dim lun As FilerDataSet.LUNRow = ds.LUN.NewLUNRow()
        lun.Name = "lun1" : lun.FilerID = f1.FilerID : lun.VolumeID = vol.FlexVolID : lun.iGroupID = ig.iGroupID
        lun.Size = 100 : lun.Unit = "GB" : lun.Type = "windows" : lun.MappedTo = "ig_host1" : lun.PresetValue = "iGroup" : lun.EffectiveSize = 100
        ds.LUN.AddLUNRow(lun)
        ' Maps the LUN to ig_host1 at 0, which the CLI test expects at the end of its lun map
        ' line.
        ds.IGroupMappedLUN.AddIGroupMappedLUNRow(lun, ig, 0, "ig_host1")
        ds.AcceptChanges()
        Return proj
    End Function

    ''' <summary>
    ''' Copies the model and release from the storage system. Then, through a DBHelper on the same
    ''' data set, it adds the controller's default IP space and vfiler0, which NewProject and the DR
    ''' test read afterwards.
    ''' </summary>
    Private Function AddFiler(ByVal ds As FilerDataSet, ByVal ss As FilerDataSet.StorageSystemRow, ByVal strHost As String, ByVal strPartner As String, ByVal nSlot As UShort) As FilerDataSet.FilerRow
        Dim f As FilerDataSet.FilerRow = ds.Filer.NewFilerRow()
        f.ClusterID = ss.ClusterID : f.Hostname = strHost : f.Model = ss.Model : f.ONTAPVersion = ss.ONTAPVersion
        f.ClusterPartner = strPartner : f.Clustered = True : f.SoftwareDiskOwnership = True
        f.Cabinet = "1" : f.CabinetSlot = nSlot : f.RackUnits = 3
        ds.Filer.AddFilerRow(f)
        Dim helper As New DBHelper(ds)
        helper.MakeDefaultIPSpace(f)
        helper.MakeVfiler0(f)
        Return f
    End Function

End Module
