''' <summary>
''' Volume helpers shared by the editors and the Excel import: making a controller's root volume and
''' creating a FlexVol from plain values.
''' </summary>
Public Module NASAW_Utils

    ''' <summary>
    ''' Makes the volume its controller's only root volume (preset "root") and its aggregate the
    ''' only root aggregate; the controller's other volumes and aggregates lose the flags.
    ''' </summary>
    Public Sub setRootVolume(ByVal vol As FilerDataSet.FlexVolRow)
        For Each other As FilerDataSet.FlexVolRow In vol.FilerRow.GetFlexVolRows()
            If other IsNot vol AndAlso Not other.IsRootVolumeNull AndAlso other.RootVolume Then other.RootVolume = False
        Next
        For Each aggr As FilerDataSet.AggregateRow In vol.FilerRow.GetAggregateRows()
            aggr.RootAggr = (aggr Is vol.AggregateRow)
        Next
        vol.RootVolume = True
        vol.VolumePreset = "root"
    End Sub

    ''' <summary>
    ''' Adds a FlexVol to the named aggregate of the named controller. SnapReserve is a percentage
    ''' and SnapSchedule reads "weekly nightly hourly@hours" ("0 2 6@8,12,16,20"). The "root" preset
    ''' also makes it the root volume. Returns Nothing when the controller or aggregate is unknown.
    ''' </summary>
    Public Function Create_Flexvol(ByVal FilerDS As FilerDataSet, ByVal Hostname As String, ByVal VolumeName As String, ByVal AggregateName As String, _
                                   ByVal Size As Long, ByVal Unit As String, ByVal SnapReserve As Double, ByVal SnapSchedule As String, _
                                   ByVal AutoSize As Boolean, ByVal SIS As Boolean, ByVal FractionalReserve As Double, ByVal SnapshotAutoDelete As Boolean, _
                                   ByVal VolumeAutoGrow As Boolean, ByVal SecurityStyle As String, ByVal ExistingObject As Boolean, ByVal VolumePreset As String) As FilerDataSet.FlexVolRow
        Dim filer As FilerDataSet.FilerRow = New DBHelper(FilerDS).GetFilerRowbyHostname(Hostname)
        If filer Is Nothing Then Return Nothing
        Dim aggr As FilerDataSet.AggregateRow = filer.GetAggregateRows().FirstOrDefault(Function(a) a.Name = AggregateName)
        If aggr Is Nothing Then Return Nothing

        Dim vol As FilerDataSet.FlexVolRow = FilerDS.FlexVol.NewFlexVolRow()
        vol.FilerID = filer.FilerID
        vol.AggregateID = aggr.AggregateID
        vol.Name = VolumeName
        vol.Size = Size
        vol.Unit = Unit
        vol.SnapReserve = SnapReserve / 100
        vol.AutoSize = AutoSize
        vol.SIS = SIS
        vol.FractionalReserve = FractionalReserve
        vol.SnapshotAutoDelete = SnapshotAutoDelete
        vol.VolumeAutoGrow = VolumeAutoGrow
        vol.SecurityStyle = SecurityStyle
        vol.ExistingObject = ExistingObject
        vol.VolumePreset = VolumePreset
        Dim parts() As String = SnapSchedule.Split(" "c)
        If parts.Length = 3 Then
            Dim hourly() As String = parts(2).Split("@"c)
            vol.WeeklySnapshots = CUShort(parts(0))
            vol.NightlySnapshots = CUShort(parts(1))
            vol.HourlySnapshots = CUShort(hourly(0))
            vol.HourlySchedule = If(hourly.Length > 1, hourly(1), "")
        End If
        FilerDS.FlexVol.AddFlexVolRow(vol)
        If VolumePreset = "root" Then setRootVolume(vol)
        Return vol
    End Function

End Module
