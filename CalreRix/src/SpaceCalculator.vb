Imports SynergyDatabaseInterface

Public Class SpaceCalculator
#Region "Declarations"
    ''' <summary>
    ''' Dataset that every lookup and Select in this class reads from; all results depend on its
    ''' Aggregate, FlexVol, LUN, RaidGroup and Application tables being filled in.
    ''' </summary>
    Private filerDS As FilerDataSet
    ''' <summary>
    ''' Built on the same dataset in the constructor, so helper lookups such as the volume
    ''' sub-container size see the same rows as the direct table queries here.
    ''' </summary>
    Private helper As DBHelper
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' The helper is created from the given dataset here, so the dataset must be passed before any
    ''' calculation; a Nothing dataset leaves both fields unusable.
    ''' </summary>
    Sub New(ds As FilerDataSet)
        filerDS = ds
        helper = New DBHelper(filerDS)
    End Sub

    ''' <summary>
    ''' Get Aggregate usable space by filer or poolid.
    ''' </summary>
    ''' <param name="filerid">The filer ID.</param>
    ''' <param name="count">Output. The number of aggregates.</param>
    ''' <param name="size">Output. The total size of aggregates.</param>
    Public Sub getAggrSpaceByController(ByVal filerid As Integer, ByRef count As Integer, ByRef size As Double, Optional unit As String = "MB")

        Dim ar As FilerDataSet.AggregateRow
        ' The filter is a DataTable expression built from the integer id, so only aggregates whose
        ' filerid column equals it are returned; count is zero when none match.
        Dim arows() As FilerDataSet.AggregateRow = filerDS.Aggregate.Select("filerid = " & filerid)
        count = arows.Length

        Dim currentSize As Double = 0
        For Each ar In arows

            ' AggrUsableSize returns a whole ULong in MB, so every aggregate is summed in MB and
            ' converted only once at the end.
            currentSize = CDbl(AggrUsableSize(ar, "MB"))
            ' size is added to, not reset, so the caller must pass zero to get this controller's
            ' total alone.
            size = size + currentSize

        Next

        ' With the default unit of MB no conversion happens; any other unit converts the MB total
        ' once, after the loop.
        If unit <> "MB" Then
            size = ConvertSize(size, "MB", unit)
        End If

    End Sub

    ''' <summary>
    ''' Get Aggregate raw space by filer or poolid.
    ''' </summary>
    ''' <param name="filerid">The filer ID.</param>
    ''' <param name="count">Output. The number of aggregates.</param>
    ''' <param name="size">Output. The total size of aggregates.</param>
    Public Sub getAggrRawSpaceByController(ByVal filerid As Integer, ByRef count As Integer, ByRef size As Double, Optional unit As String = "MB")

        Dim ar As FilerDataSet.AggregateRow
        Dim arows() As FilerDataSet.AggregateRow = filerDS.Aggregate.Select("filerid = " & filerid)
        count = arows.Length

        Dim currentSize As Double = 0
        Dim rawSize As Double = 0
        For Each ar In arows

            ' The row overload of getAggrRawGBSize is chosen because ar is an AggregateRow; it
            ' yields whole GB.
            currentSize = CDbl(getAggrRawGBSize(ar))
            rawSize = rawSize + currentSize

        Next

        ' The raw total is in GB, so the default MB unit is converted here: for example, 3 GB
        ' comes back as ConvertSize(3, "GB", "MB").
        If unit <> "GB" Then
            rawSize = ConvertSize(rawSize, "GB", unit)
        End If
        size = size + rawSize

    End Sub

    ''' <summary>
    ''' Get volumes space by filer or poolid.
    ''' </summary>
    ''' <param name="filerid">The filer ID.</param>
    ''' <param name="count">Output. The number of volumes.</param>
    ''' <param name="size">Output. The total size of volumes.</param>
    Public Sub getVolSpaceByController(ByVal filerid As Integer, ByRef count As Integer, ByRef size As Double, Optional unit As String = "MB")

        Dim vr As FilerDataSet.FlexVolRow
        Dim vrows() As FilerDataSet.FlexVolRow = filerDS.FlexVol.Select("filerid = " & filerid)
        count = vrows.Length

        For Each vr In vrows
            ' Each volume row carries its own unit, so every size is converted to the target unit
            ' before adding; size keeps whatever value the caller passed in.
            size = size + ConvertSize(vr.Size, vr.Unit, unit)
        Next

    End Sub


    ''' <summary>
    ''' Get LUNs space by filer or poolid.
    ''' </summary>
    ''' <param name="filerid">The filer ID.</param>
    ''' <param name="count">Output. The number of LUNs.</param>
    ''' <param name="size">Output. The total size of LUNs.</param>
    Public Sub getLUNSpaceByController(ByVal filerid As Integer, ByRef count As Integer, ByRef size As Double, Optional unit As String = "MB")

        Dim lr As FilerDataSet.LUNRow
        Dim lrows() As FilerDataSet.LUNRow = filerDS.LUN.Select("filerid = " & filerid)
        count = lrows.Length

        For Each lr In lrows
            ' As with volumes, each LUN is converted from its own unit and added to the caller's
            ' starting value.
            size = size + ConvertSize(lr.Size, lr.Unit, unit)
        Next

    End Sub

    ''' <summary>
    ''' Get the sum of space used by the given aggregate for volumes.
    ''' </summary>
    ''' <param name="AggrID">The aggregate id.</param>
    ''' <param name="pSize">Output. The storage provisioned(Guarantee = none) to volumes allocated on aggregate.</param>
    ''' <param name="gSize">Output. The storage guaranteed to volumes allocated on aggregate.</param>
    ''' <param name="volCount">Output. Number of volumes on aggregate.</param>
    ''' <param name="unit">Output space unit. default value: MB.</param>
    ''' <remarks></remarks>
    Public Sub GetFlexvolSpaceByAggr(ByVal AggrID As Long, ByRef pSize As Double, ByRef gsize As Double, ByRef volCount As Long, Optional unit As String = "MB")
        Dim vr As FilerDataSet.FlexVolRow
        Dim vrows() As FilerDataSet.FlexVolRow = filerDS.FlexVol.Select("AggregateID = " & AggrID)
        ' Unlike the controller totals, both outputs are reset here, so the caller's values are
        ' overwritten rather than added to.
        pSize = 0
        gsize = 0
        volCount = vrows.Length
        For Each vr In vrows
            ' Provisioned space counts every volume; guaranteed space below counts only those
            ' whose guarantee is unset or "volume".
            pSize = pSize + GetFlexvolProvisionedSpace(vr, unit)
            gsize = gsize + GetFlexvolGuaranteedSpace(vr, unit)
        Next
    End Sub

    ''' <summary>
    ''' Get the guaranteed space of the volume (the provisioned size if Guarantee is provisioned).
    ''' </summary>
    ''' <param name="fr">The input volume row.</param>
    ''' <param name="unit">The input size unit. default value: MB. </param>
    ''' <returns>Volume's guaranteed space in input unit.</returns>
    ''' <remarks>The provisioned space is the size of volume inclusive of snap reserve.</remarks>
    Public Function GetFlexvolGuaranteedSpace(ByVal fr As FilerDataSet.FlexVolRow, Optional unit As String = "MB") As Double
        ' A missing Guarantee value is treated like "volume", so the full provisioned size counts
        ' as guaranteed.
        If fr.IsGuaranteeNull OrElse fr.Guarantee = "volume" Then
            Return GetFlexvolProvisionedSpace(fr, unit)
        Else
            ' Any other guarantee value counts as guaranteeing nothing.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Get the provisioned space of the volume.
    ''' </summary>
    ''' <param name="fr">The input volume row.</param>
    ''' <param name="unit">The input size unit. default value: MB. </param>
    ''' <returns>Volume's provisioned space in desired unit.</returns>
    ''' <remarks>The provisioned space is the size of volume inclusive of snap reserve.</remarks>
    Public Function GetFlexvolProvisionedSpace(ByVal fr As FilerDataSet.FlexVolRow, Optional unit As String = "MB") As Double
        Dim fvsize As Double = 0
        ' A fixed-size volume uses its stored size as given, which already holds the snap reserve.
        If Not fr.AutoSize Then
            fvsize = ConvertSize(fr.Size, fr.Unit, unit)
        Else

            ' For an autosized volume the size comes from the helper in MB, worked out from the
            ' volume's sub-containers and its fractional reserve.
            Dim svsize As Double = helper.GetVolumeSubContainerSize_MB(fr.FlexVolID, fr.FractionalReserve)
            ' SnapReserve is a fraction here, so the snap reserve is added on top: 1000 MB with
            ' SnapReserve 0.2 gives 1200 MB.
            fvsize = svsize * (1 + fr.SnapReserve)
            fvsize = ConvertSize(fvsize, "MB", unit)

        End If
        Return fvsize
    End Function

    ''' <summary>
    ''' Get the provisioned space of the LUN.
    ''' </summary>
    ''' <param name="lr">The input volume row.</param>
    ''' <param name="unit">The input size unit. default value: MB. </param>
    ''' <returns>Volume's provisioned space in desired unit.</returns>
    ''' <remarks>The provisioned size is the size of LUN inclusive of snap reserve.</remarks>
    Function GetLUNProvisionedSpace(ByVal lr As FilerDataSet.LUNRow, Optional unit As String = "MB") As Double
        'lr.Size is inclusive of snap reserve.
        Return ConvertSize(lr.Size, lr.Unit, unit)
    End Function


    ''' <summary>
    ''' Get LUNs space by volume id.
    ''' </summary>
    ''' <param name="volid">The falexvol ID.</param>
    ''' <param name="pSize">Output. The total size of provisioned LUNs.</param>
    ''' <param name="asize">Output. The total size of allocated LUNs.</param>
    ''' <param name="reservedSize">Output. The total size of reserved LUNs.</param>
    ''' <param name="lunCount">Output. The number of LUNs.</param>
    ''' <param name="snapshotSize">Output. The total size of snapshot.</param>
    Public Sub getLUNSpaceByVol(ByVal volid As Integer, ByVal fractionReserve As Double, ByRef pSize As Double, ByRef asize As Double, ByRef reservedSize As Double, ByRef lunCount As Long, ByRef snapshotSize As Long, Optional unit As String = "MB")

        Dim allocatedPCT As Double
        Dim lr As FilerDataSet.LUNRow

        Dim lrows() As FilerDataSet.LUNRow = filerDS.LUN.Select("volumeID = " & volid)
        lunCount = lrows.Length

        For Each lr In lrows
            ' A missing AllocatedPct counts the LUN as fully allocated; otherwise the percent
            ' becomes a fraction, so 40 gives 0.4.
            If lr.IsAllocatedPctNull Then allocatedPCT = 1 Else allocatedPCT = lr.AllocatedPct / 100

            ' Allocated space is the LUN size times that fraction, for example 100 GB at 40
            ' percent adds 40 GB; all outputs are added to the caller's values.
            asize = asize + ConvertSize(lr.Size * allocatedPCT, lr.Unit, unit)
            pSize = pSize + GetLUNProvisionedSpace(lr, unit)

            If lr.SnapForChanges > 0 Then
                ' SnapForChanges is a percent of the LUN size: 100 GB at 20 adds 20 GB;
                ' snapshotSize is a Long, so each sum is rounded to whole units.
                snapshotSize = snapshotSize + ConvertSize(lr.Size * lr.SnapForChanges / 100, lr.Unit, unit)
            End If

            ' Reserve is counted only for LUNs that are reserved and also have snapshot space,
            ' using the volume's fractionReserve passed in as a percent.
            If lr.Reserved And lr.SnapForChanges > 0 Then
                reservedSize = reservedSize + ConvertSize(lr.Size * fractionReserve / 100, lr.Unit, unit)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Get the sum of allocated space of the application's storage containers.
    ''' </summary>
    ''' <param name="arow">ApplicationRow</param>
    ''' <returns>The sum of allocated space</returns>
    ''' <remarks>Function will take into consideration the following rules.
    ''' 1. if the size of flexvol is in 'percent', multiply by fractional reserve to discount it.
    ''' 2. if the size of flexvol is in any other unit, reduce its snap reserve to get usable space.
    ''' 3. LUN sizes are deemed total allocated whether or not they are actually allocated</remarks>
    Function getApplicationAllocatedSpace(ByVal arow As FilerDataSet.ApplicationRow) As Double
        Dim asize As Double
        Dim flexvolUsableSize As Double

        For Each vr As FilerDataSet.ApplicationStorageRow In arow.GetApplicationStorageRows
            ' Each storage row is handled by its container type and converted to the application's
            ' own unit; any other type adds nothing.
            Select Case vr.ContainerType
                Case OntapObjectType.aggregate
                    'loop through RAID groups to compute usable size
                    Dim aggr = filerDS.Aggregate.FindByAggregateID(vr.ContainerID)
                    asize = asize + AggrUsableSize(aggr, arow.Unit)

                Case OntapObjectType.volume
                    Dim fvrow = filerDS.FlexVol.FindByFlexVolID(vr.ContainerID)

                    ' An autosized volume counts its helper-computed sub-container size in MB,
                    ' with no snap reserve added or removed.
                    If fvrow.AutoSize Then
                        flexvolUsableSize = helper.GetVolumeSubContainerSize_MB(fvrow.FlexVolID, fvrow.FractionalReserve)
                        asize = asize + ConvertSize(flexvolUsableSize, "MB", arow.Unit)
                    Else
                        ' A fixed-size volume loses its snap reserve fraction: 500 GB with
                        ' SnapReserve 0.2 counts 400 GB, in the volume's own unit.
                        flexvolUsableSize = fvrow.Size * (1 - fvrow.SnapReserve)
                        asize = asize + ConvertSize(flexvolUsableSize, fvrow.Unit, arow.Unit)
                    End If

                Case OntapObjectType.lun
                    Dim lr = filerDS.LUN.FindByLUNID(vr.ContainerID)
                    ' A LUN counts its full size whether or not it is allocated.
                    asize = asize + ConvertSize(lr.Size, lr.Unit, arow.Unit)

                Case OntapObjectType.qtree
                    ' A qtree counts the sub-container size of the volume that holds it, whatever
                    ' that volume's autosize setting.
                    Dim fvrow = filerDS.Qtree.FindByQtreeID(vr.ContainerID).FlexVolRow
                    flexvolUsableSize = helper.GetVolumeSubContainerSize_MB(fvrow.FlexVolID, fvrow.FractionalReserve)
                    asize = asize + ConvertSize(flexvolUsableSize, "MB", arow.Unit)
            End Select
        Next


        Return asize

    End Function

    ''' <summary>
    ''' Get Aggregate usable space within cells/pod, which takes diskcapacity(RGSize - ParityDisks) and formating overhead into consideration, in MB.
    ''' </summary>
    ''' <param name="aggrid">The Aggregate ID.</param>
    ''' <returns>Total Aggregate usable size (object) </returns>
    Public Function AggrUsableSize(ByVal aggrid As Long, Optional unit As String = "MB") As ULong
        ' An unknown aggregate id gives 0 instead of an error; otherwise the work goes to the row
        ' overload.
        Dim ar As FilerDataSet.AggregateRow = filerDS.Aggregate.FindByAggregateID(aggrid)
        If ar Is Nothing Then Return 0

        Dim Size As ULong = 0
        Size = AggrUsableSize(ar, unit)
        Return Size
    End Function
    ''' <summary>
    ''' Get Aggregate usable space within cells/pod, which takes diskcapacity(RGSize - ParityDisks) and formating overhead into consideration, in MB.
    ''' </summary>
    ''' <param name="ar">The Aggregate row.</param>
    ''' <returns>Total Aggregate usable size (object) </returns>
    Public Function AggrUsableSize(ByVal ar As FilerDataSet.AggregateRow, Optional unit As String = "MB") As ULong
        Dim size As ULong = 0
        ' A Nothing row also gives 0, so both overloads agree on missing aggregates.
        If ar Is Nothing Then Return 0
        ' With the advanced layout each RAID group is sized on its own; otherwise the whole
        ' aggregate is sized as one set of identical disks.
        If ar.AdvRGLayout Then
            Dim mdisktype As String = String.Empty

            ' An advanced-layout aggregate with no RAID groups has no usable space.
            If ar.GetRaidGroupRows.Length = 0 Then Return 0

            For Each vr As FilerDataSet.RaidGroupRow In ar.GetRaidGroupRows()
                Dim mRGSize As Long = 0
                Dim LowdiskSizeGB As Long = 0
                Dim DisksInRG As Integer = 0

                For Each gr As FilerDataSet.RaidGroupDisksRow In vr.GetRaidGroupDisksRows()
                    LowdiskSizeGB = helperGetDiskRAWSize_GB(gr.DiskSize, filerDS)
                    DisksInRG += gr.Disks
                    ' The disk type with the smallest raw size wins and all disks in the group are
                    ' counted at that size: rows of 10 disks at 600 and 4 at 300 give 14 disks of
                    ' the 300 type.
                    If mRGSize = 0 Or mRGSize > LowdiskSizeGB Then
                        mdisktype = gr.DiskSize
                        mRGSize = LowdiskSizeGB
                    End If
                Next
                ' Group sizes are added in the requested unit; snap reserve is passed as a
                ' fraction, so a SnapReserve of 5 becomes 0.05.
                size = size + CalculateDisksUsableSize(mdisktype, DisksInRG, vr.RGSize, ar.RAIDType, ar.SnapReserve / 100, ar.SyncMirrored, filerDS, unit, True)
            Next
        Else
            ' Without the advanced layout the result comes straight from the aggregate's own disk
            ' type, disk count and RAID group size.
            Return CalculateDisksUsableSize(ar.DiskType, ar.Disks, ar.RGSize, ar.RAIDType, ar.SnapReserve / 100, ar.SyncMirrored, filerDS, unit, True)
        End If

        Return size
    End Function


    ''' <summary>
    ''' This function get aggregate CAPACITY storage space in RGSize Total
    ''' </summary>
    ''' <param name="aggrid">aggrid from Aggregate table</param>
    ''' <returns>Total CAPACITY Storage Space in RGSize in MB (object)</returns>
    Public Function getAggrCapacityMBSize(ByVal aggrid As Integer)
        Dim mRGSize As Long = 0
        Dim parityDisks As Integer = 0
        Dim mdisktype As String = String.Empty
        Dim ar As FilerDataSet.AggregateRow = filerDS.Aggregate.FindByAggregateID(aggrid)
        If ar Is Nothing Then Return 0
        Dim vrows() As FilerDataSet.RaidGroupRow
        ' ONTAPVersion is held as Object, so the StartsWith checks below are late-bound on
        ' whatever value the filer row holds.
        Dim ONTAPVersion As Object = ar.FilerRow.ONTAPVersion

        parityDisks = 0
        vrows = ar.GetRaidGroupRows()

        For Each vr As FilerDataSet.RaidGroupRow In vrows
            Dim dRow() As FilerDataSet.RaidGroupDisksRow
            Dim HighdiskSizeGB As Long = 0
            Dim LowdiskSizeGB As Long = 0

            Dim DisksInRG As Integer = 0
            ' The parity count depends only on the aggregate's RAID type, so it is the same for
            ' every group.
            parityDisks = ParityDisksPerRG(ar.RAIDType)

            HighdiskSizeGB = 0
            LowdiskSizeGB = 0

            dRow = vr.GetRaidGroupDisksRows()

            For Each gr As FilerDataSet.RaidGroupDisksRow In dRow
                HighdiskSizeGB = helperGetHighCapacitySize_MB(gr.DiskSize, filerDS)
                DisksInRG += gr.Disks

                ' As in AggrUsableSize, the disk type with the smallest helper size is kept, and
                ' every disk in the group is counted at that size.
                If LowdiskSizeGB = 0 Or LowdiskSizeGB > HighdiskSizeGB Then

                    LowdiskSizeGB = HighdiskSizeGB
                    mdisktype = gr.DiskSize

                End If
            Next

            ' A group with no disk rows leaves mdisktype as it was, so nothing is added only while
            ' no group has set it.
            If mdisktype.Length > 0 Then

                Dim DiskCapacityMB As Long = 0
                Dim LowdiskSizeMB As Long = 0

                DiskCapacityMB = helperGetDiskRAWSize_GB(mdisktype, filerDS)
                LowdiskSizeMB = helperGetDiskRightSize_MB(mdisktype, filerDS)

                ' Versions 7.0 to 7.2 count every disk, parity included, at the smallest size
                ' found in the loop above.
                If ONTAPVersion.StartsWith("7.2") Or ONTAPVersion.StartsWith("7.1") Or ONTAPVersion.StartsWith("7.0") Then
                    mRGSize = mRGSize + (DisksInRG * LowdiskSizeGB)


                ElseIf ONTAPVersion.StartsWith("7.3") Or ONTAPVersion.StartsWith("8.") Then
                    ' Versions 7.3 and 8.x drop the parity disks and use the right-size value: 14
                    ' disks with 2 parity at 100000 MB add 1200000; other versions add nothing.
                    mRGSize = mRGSize + ((DisksInRG - parityDisks) * LowdiskSizeMB)
                End If
            End If
        Next
        ' Returned as Object because the function declares no type; an unknown aggregate returns
        ' the integer 0.
        Return mRGSize
    End Function


    ''' <summary>
    ''' This function get aggregate Raw GB storage space in RGSize Total
    ''' </summary>
    ''' <param name="aggrid">aggrid from Aggregate table</param>
    ''' <returns>Total Raw Storage Space in GB (object)</returns>
    Public Function getAggrRawGBSize(ByVal aggrid As Integer)

        ' A missing aggregate gives Nothing here, which the row overload turns into 0.
        Dim ar As FilerDataSet.AggregateRow = filerDS.Aggregate.FindByAggregateID(aggrid)
        Return getAggrRawGBSize(ar)

    End Function
    ''' <summary>
    ''' This function get aggregate Raw GB storage space in RGSize Total
    ''' </summary>
    ''' <param name="ar">aggr row</param>
    ''' <returns>Total Raw Storage Space in GB (object)</returns>
    Public Function getAggrRawGBSize(ByVal ar As FilerDataSet.AggregateRow) As Long
        Dim size As Long = 0
        If Not ar Is Nothing Then

            ' With the advanced layout raw space is summed per disk row of each RAID group;
            ' otherwise from the aggregate's total disk count and type.
            If ar.AdvRGLayout Then


                'each aggregate half of two is a mirror
                Dim multiplier = 1
                ' A sync-mirrored aggregate counts each disk row twice, once for each copy.
                If ar.SyncMirrored Then
                    multiplier = 2
                End If

                For Each vr As FilerDataSet.RaidGroupRow In ar.GetRaidGroupRows()

                    For Each gr As FilerDataSet.RaidGroupDisksRow In vr.GetRaidGroupDisksRows()
                        ' Raw GB for the row's disk count and size, times 1 or 2: 10 disks giving
                        ' 6000 GB on a mirrored aggregate add 12000.
                        size += CalculateRAWGBSize(gr.Disks, gr.DiskSize, filerDS) * multiplier
                    Next
                Next

            Else
                ' The plain layout uses the aggregate's disk count and type directly, with no
                ' multiplier.
                size = CalculateRAWGBSize(ar.Disks, ar.DiskType, filerDS)
            End If
        End If

        Return size

    End Function
#End Region


End Class
