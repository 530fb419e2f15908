Imports CalreRix
'2005-02-17

''' <summary>
''' Checks every aggregate in the data set and appends its errors and warnings to the shared list.
''' The checks cover the minimum disk count for sync-mirrored RAID types, the maximum size for the
''' controller's ONTAP version, model and aggregate type, how full the aggregate is compared with
''' 100% and a configured warning level, aggregates with no disks, and RAID group disk types that
''' are not allocated or not defined. Imported aggregates are normally reported as warnings and new
''' ones as errors. An imported aggregate that is over 100% full is raised to an error when
''' IsUpdateAfterImport finds a flexvol, qtree or LUN under it that was added after import.
''' </summary>
Friend Module ErrorCheck_Aggregates

  Friend Sub Check_Aggrs(ByVal FilerDS As FilerDataSet, ByRef ErrDS As ErrorList)
    Dim assoc_flexvols_size As Double
    Dim ASPenErrWarn As SDS_Globals.ASPEN_ErrWarn = Nothing
    Dim Cluster_name As String
    Dim dr_fv As FilerDataSet.FlexVolRow
    Dim dr_lun As FilerDataSet.LUNRow
    Dim dr_lun_group As FilerDataSet.LUNGroupRow
    Dim dr_qtree As FilerDataSet.QtreeRow
    Dim flexvols_size As Double
    Dim free_space As Double
    Dim function_type As String
    Dim inuse_space As Double
    Dim ExistingObjectMSG As String
    Dim max_aggregate_size As Long
    Dim node_name As String
    Dim node_type As String
    Dim object_name As String
    Dim percent_full As Decimal
    Dim some_filer_version_of_ONTAP As String
    Dim rawAggregatesize As Long
    Dim SDS_helper As New DBHelper(FilerDS)
    Dim aggr_size As Double

    ASPenErrWarn = New SDS_Globals.ASPEN_ErrWarn
    ASPenErrWarn.ObjectType = SDS_Globals.NodeType.Aggregate

    For Each drAggr As FilerDataSet.AggregateRow In FilerDS.Aggregate
      ExistingObjectMSG = IIf((drAggr.ExistingObject), "(ASUP Imported)", "")
      Dim errWarningType As String
      ' This severity applies to most rows for this aggregate. It can be raised to Error below,
      ' and the change then also holds for the rows that follow it.
      If (drAggr.ExistingObject = True) Then
        errWarningType = "Warning"
      Else
        errWarningType = "Error"
      End If
      node_name = drAggr.FilerRow.Hostname
      object_name = drAggr.Name
      node_type = "Aggregate"
      Dim aggrId As Long
      aggrId = drAggr.AggregateID


      If drAggr.HasErrors Then
        ASPenErrWarn.Description = "Generic Row Error"
      End If

      ' Only sync-mirrored aggregates are checked here: RAID4 needs at least 4 disks and RAID-DP
      ' at least 6. For example, RAID-DP with 5 disks gives a row; other RAID types get no row.
      If drAggr.SyncMirrored Then
        If drAggr.RAIDType = "RAID4" And drAggr.Disks < 4 Then
          ExistingObjectMSG = "Aggregate " & drAggr.Name & " does not have a enough disk type defined."
          ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, errWarningType)
        ElseIf drAggr.RAIDType = "RAID-DP" And drAggr.Disks < 6 Then
          ExistingObjectMSG = "Aggregate " & drAggr.Name & " does not have a enough disk type defined."
          ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, errWarningType)
        End If
      End If

      some_filer_version_of_ONTAP = drAggr.FilerRow.ONTAPVersion
      '========== Check AggrSize 
      Dim SpaceCalculator As New SpaceCalculator(FilerDS)
      ' The limit is in MB so that it can be compared directly with the aggregate's capacity in
      ' MB.
      max_aggregate_size = WAFL.getMaxAggrMBSize(some_filer_version_of_ONTAP, drAggr.FilerRow.Model, CType(drAggr.AggrType, SDS_Globals.AggregateType))

      If ((SpaceCalculator.getAggrCapacityMBSize(drAggr.AggregateID)) > max_aggregate_size) Then
        ' The value is converted to TB only for the message, after the MB comparison has been
        ' made.
        max_aggregate_size = WAFL.ConvertSize(max_aggregate_size, "MB", "TB")
        ExistingObjectMSG = "Aggregate " & drAggr.Name & " exceeds maxinum aggregate size allowed. " & "The maxinum aggregate size is " & max_aggregate_size & "TB"
        ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, errWarningType)
      End If

      '========== Check Free Aggregate Space
      SpaceCalculator.GetFlexvolSpaceByAggr(aggrId, aggr_size, assoc_flexvols_size, free_space, "MB")

      ' Usable size is truncated to whole MB and used as the divisor for the fill fraction.
      Dim aggr_usable_size As Long = CType(SpaceCalculator.AggrUsableSize(drAggr, "MB"), Long)

      ' With no flexvol space the fraction is set to 0 without dividing. With positive flexvol
      ' space and a usable size of 0, Double division gives infinity, which is reported as 100+%
      ' full.
      If (assoc_flexvols_size > 0) Then
        ' When the version check against 7.3 passes, flexvol space is raised by 0.5%. For example,
        ' 1,000,000 MB on 1,000,000 usable MB gives 1.005, which is over 100%; without the factor
        ' it gives exactly 1.0, which only reaches the warning branch.
        If (ASPEN_Util.isValidONTAPVersion(some_filer_version_of_ONTAP, "7.3", True)) Then
          ' ==== aggr flexvols size + guarantees + snapshots space ===== /
          inuse_space = (assoc_flexvols_size * 1.005) / aggr_usable_size
        Else
          ' ============ aggr flexvols size + guarantees space =========== /
          inuse_space = (assoc_flexvols_size / aggr_usable_size)
        End If
      Else
        inuse_space = 0
      End If

      ' The setting is a percentage, so 80 becomes 0.8; a fill of 0.85 then adds an "80+% full"
      ' row, always as a Warning.
      Dim WarningAggregateCapacity As Double = CType(ASPEN_Util.getApplicationSetting("WarningAggregateCapacity"), Double) / 100

      If (inuse_space > 1.0) Then
        ExistingObjectMSG = "Aggregate " & drAggr.Name & " 100+% full."
        ' The escalated severity stays in errWarningType, so the no-disk row below is also an
        ' Error for this aggregate.
        If ((drAggr.ExistingObject) AndAlso IsUpdateAfterImport(drAggr)) Then
          errWarningType = "Error"
        End If
        ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, errWarningType)
      ElseIf inuse_space > WarningAggregateCapacity Then
        ExistingObjectMSG = "Aggregate " & drAggr.Name & " " & WarningAggregateCapacity * 100 & "+% full."
        ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, "Warning")
      End If

      If (SDS_helper.getNumberOfdisksInAggregate(aggrId, False) = 0) Then
        ExistingObjectMSG = "Aggregate " & drAggr.Name & " does not have a disk defined."
        ErrDS.List.AddListRow(aggrId, ExistingObjectMSG, node_name, node_type, object_name, errWarningType)
      End If

      'Check the disk types used by the RAID groups
      Dim bsNewLunChecked As New ArrayList
      For Each drRaidGroup As FilerDataSet.RaidGroupRow In drAggr.GetRaidGroupRows
        For Each drRGD As FilerDataSet.RaidGroupDisksRow In drRaidGroup.GetRaidGroupDisksRows
          Dim diskDescription As String
          ' DiskSize holds either a disk type or a LUN name; GetDiskType decides which of the two
          ' lookups below applies.
          If (WAFL.GetDiskType(drRGD.DiskSize) <> "LUN") Then
            ' Any allocation row on this controller with a matching disk type is enough to pass.
            If FilerDS.DiskAllocation.Select("filerid=" & drAggr.FilerID & " and diskType='" & drRGD.DiskSize & "'").Length = 0 Then
              diskDescription = "No " & drRGD.DiskSize & " is allocated to the controller"
              ErrDS.List.AddListRow(drAggr.AggregateID, diskDescription, node_name, node_type, drRGD.DiskSize, "Error")
            End If
          Else
            'Disk is a Viper LUN!!
            If FilerDS.VSeriesLUN.Select("VSeriesLunName='" & drRGD.DiskSize & "'").Length = 0 Then
              ' A LUN name already reported for this aggregate skips to the next disk row, so no
              ' duplicate row is added.
              If bsNewLunChecked.Contains(drRGD.DiskSize) Then
                Continue For
              Else
                bsNewLunChecked.Add(drRGD.DiskSize)
                diskDescription = "No " & drRGD.DiskSize & " is defined"
                ErrDS.List.AddListRow(drAggr.AggregateID, diskDescription, node_name, node_type, drRGD.DiskSize, "Error")
              End If
            End If
          End If
        Next
      Next
    Next
  End Sub

  ''' <summary>
  ''' Returns True at the first child found that was not imported: a flexvol, a qtree, a LUN in an
  ''' imported qtree, or a LUN directly under an imported flexvol. If none is found, the function
  ''' reaches its end and returns the Boolean default, False.
  ''' </summary>
  Private Function IsUpdateAfterImport(ByVal drAggregate As FilerDataSet.AggregateRow) As Boolean
    Dim dr_fv As FilerDataSet.FlexVolRow
    Dim dr_qtree As FilerDataSet.QtreeRow
    Dim dr_lun As FilerDataSet.LUNRow
    Dim dr_lun_group As FilerDataSet.LUNGroupRow

    For Each dr_fv In drAggregate.GetFlexVolRows
      If Not (dr_fv.ExistingObject) Then
        Return True
      Else
        For Each dr_qtree In dr_fv.GetQtreeRows
          If Not (dr_qtree.ExistingObject) Then
            Return True
          Else
            For Each dr_lun In dr_qtree.GetLUNRows

              If Not (dr_lun.ExistingObject) Then
                Return True
              End If
            Next
          End If
        Next
        ' LUNs attached directly to the flexvol are checked after all its qtrees have passed.
        For Each dr_lun In dr_fv.GetLUNRows

          If Not (dr_lun.ExistingObject) Then
            Return True
          End If
        Next
      End If
    Next
  End Function

End Module
