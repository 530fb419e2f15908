Imports Xunit

''' <summary>Job 2: the helpers the editors call on a design, and its space figures.</summary>
Public Class ModelTests

    <Fact>
    Public Sub HelperFindsCollisionsAllocatesDisksMirrorsAndClones()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Helper")
                 Dim ds As FilerDataSet = proj.FilerDS, helper As DBHelper = proj.helper
                 Dim vol As FilerDataSet.FlexVolRow = ds.FlexVol(0), lun As FilerDataSet.LUNRow = ds.LUN(0)

                 ' Names: a LUN name is taken in its volume except by the LUN itself; aggregates per controller.
                 Assert.True(helper.CheckForNameCollision(vol.FlexVolID, SDS_Globals.NodeType.FlexVolume, "lun1", SDS_Globals.NodeType.LUN, -1))
                 Assert.False(helper.CheckForNameCollision(vol.FlexVolID, SDS_Globals.NodeType.FlexVolume, "lun1", SDS_Globals.NodeType.LUN, lun.LUNID))
                 Assert.True(helper.CheckForExistingFilerAggrCombo("filer1", "aggr1", -1))
                 Assert.False(helper.CheckForExistingFilerAggrCombo("filer2", "aggr1", -1))

                 ' Cabinet 1: the controllers' 3U enclosure takes slots 1-3; the 4U DS4243 shelf may go to slot 20, not 2, nor past 38.
                 Dim shelfID As Integer = ds.DiskShelf(0).DiskShelfID, clusterID As Integer = ds.StorageSystem(0).ClusterID
                 Assert.True(helper.CheckForCabinetSlotCollisions2(clusterID, "1", 2, shelfID))
                 Assert.False(helper.CheckForCabinetSlotCollisions2(clusterID, "1", 20, shelfID))
                 Assert.True(helper.CheckForCabinetSlotCollisions2(clusterID, "1", 39, shelfID))

                 ' filer1 was assigned 16 disks; its aggregate's RAID group takes 14, two stay spare.
                 Dim alloc As FilerDataSet.DiskAllocationRow = ds.DiskAllocation.Single(Function(d) d.FilerID = vol.FilerID)
                 Assert.Equal(14, alloc.DisksAllocated)
                 Assert.Equal(2, alloc.Spares)

                 ' A volume SnapMirror to a smaller volume grows the destination to the source's size.
                 Dim dest As FilerDataSet.FlexVolRow = NASAW_Utils.Create_Flexvol(ds, "filer1", "vol_dr", "aggr1", 200, "GB", 0, "0 0 0", False, False, 0, False, False, "unix", False, "Manual")
                 Dim sm As FilerDataSet.SnapMirrorRow = helper.CreateVSM(vol, dest)
                 Assert.Equal(vol.FlexVolID, sm.SrcVolumeID)
                 Assert.Equal(dest.FlexVolID, sm.DestVolumeID)
                 Assert.Equal(500L, dest.Size)
                 Assert.Equal("none", dest.Guarantee)

                 ' A volume cloned into its aggregate gets the next name and copies of its qtree and LUN.
                 helper.CloneStorageContainer(vol, 3, vol.AggregateID)
                 Dim copy As FilerDataSet.FlexVolRow = ds.FlexVol.Single(Function(v) v.Name = "vol2")
                 Assert.Equal("q1", copy.GetQtreeRows().Single().Name)
                 Assert.Equal("lun1", copy.GetLUNRows().Single().Name)
             End Sub)
    End Sub

    <Fact>
    Public Sub UsableSpaceMatchesHandWorkedFigures()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Space")
                 Dim ds As FilerDataSet = proj.FilerDS
                 Dim sc As New SpaceCalculator(ds)
                 ' 450SAS15K right-sized: 438304768 KiB = 428032 MB. 14 disks, one RAID-DP group: 12 data disks;
                 ' (428032 * 12 - 12 * 20.5) * 0.9 * (1 - 5% snap reserve) = 4391397.99 MB.
                 Assert.Equal(4391398UL, sc.AggrUsableSize(ds.Aggregate(0), "MB"))
                 Assert.Equal(4288UL, sc.AggrUsableSize(ds.Aggregate(0), "GB"))
                 ' 28 disks in groups of 16: two groups, 24 data disks; mirrored, half of them.
                 Assert.Equal(9245048UI, WAFL.CalculateDisksUsableSize("450SAS15K", 28, 16, "RAID-DP", 0, False, ds, "MB"))
                 Assert.Equal(4622524UI, WAFL.CalculateDisksUsableSize("450SAS15K", 28, 16, "RAID-DP", 0, True, ds, "MB"))
                 Assert.Equal(0UI, WAFL.CalculateDisksUsableSize("NOSUCHDISK", 28, 16, "RAID-DP", 0, False, ds, "MB"))
                 ' In KB the same 28 disks pass 4 TB: 9245048 * 1024 KB.
                 Assert.Equal(9466929152UL, WAFL.CalculateDisksUsableSize("450SAS15K", 28, 16, "RAID-DP", 0, False, ds, "KB"))
                 ' A model missing from the catalogue gets the default 100 TB aggregate limit and no ONTAP releases.
                 Assert.Equal(104857600L, WAFL.getMaxAggrMBSize("8.1", "NOSUCHMODEL", SDS_Globals.AggregateType.Aggr64Bit))
                 Assert.Equal(0, SynergyDataManager.getInstance.getOSbyModel("NOSUCHMODEL").Count)

                 ' The 500 GB fixed-size volume is provisioned and guaranteed in full.
                 Dim pSize, gSize As Double, nVols As Long
                 sc.GetFlexvolSpaceByAggr(ds.Aggregate(0).AggregateID, pSize, gSize, nVols, "GB")
                 Assert.Equal({500.0, 500.0, 1.0}, {pSize, gSize, CDbl(nVols)})

                 ' The 100 GB reserved LUN keeping 20% for changes: 20 GB of snapshots and, at 100%
                 ' fractional reserve, 100 GB reserved.
                 ds.LUN(0).SnapForChanges = 20
                 Dim lunP, lunA, lunR As Double, nLuns, snap As Long
                 sc.getLUNSpaceByVol(ds.FlexVol(0).FlexVolID, 100, lunP, lunA, lunR, nLuns, snap, "GB")
                 Assert.Equal({100.0, 100.0, 100.0, 1.0, 20.0}, {lunP, lunA, lunR, CDbl(nLuns), CDbl(snap)})

                 ' An autosized volume holds the LUN moved into its qtree; once the qtree has a 200 GB
                 ' quota, the quota holds the LUN and the volume holds just the quota.
                 Dim vol As FilerDataSet.FlexVolRow = ds.FlexVol(0)
                 vol.AutoSize = True
                 ds.LUN(0).QtreeID = ds.Qtree(0).QtreeID
                 proj.helper.RecalcVolumeSizes(vol)
                 Assert.True(vol.UsableSpace >= 100)
                 ds.Qtree(0).Quota = 200
                 ds.Qtree(0).QuotaUnit = "GB"
                 proj.helper.RecalcVolumeSizes(vol)
                 Assert.Equal(200UL, vol.UsableSpace)
             End Sub)
    End Sub

End Class
