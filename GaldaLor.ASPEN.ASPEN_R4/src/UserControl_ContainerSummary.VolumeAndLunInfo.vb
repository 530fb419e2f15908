Imports CalreRix
Imports CalreRix.TranslationUtils

Partial Public Class UserControl_ContainerSummary : Inherits SDSBaseUserControl

#Region " Selection Handlers "
    ''' <summary>
    ''' Fills the volume labels for FlexVol row id; if the row is not found, every label keeps its
    ''' current text.
    ''' </summary>
    Private Sub populateFlexvolInfo(ByVal id As Integer)
        Dim aFlexvolRow As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(id)
        Dim allocatedSize As Double
        Dim spc As CalreRix.SpaceCalculator
        Dim dbhelper As CalreRix.DBHelper
        Dim effectiveSize As Double
        Dim lunsize As Double
        Dim snapsize As Double
        Dim snapshotSize As Double

        If aFlexvolRow IsNot Nothing Then
            ' Shown as controller:/vol/name.
            vol_flexvolName.Text = aFlexvolRow.expController & ":/vol/" & aFlexvolRow.Name
            spc = New CalreRix.SpaceCalculator(FilerDS)
            dbhelper = New CalreRix.DBHelper(FilerDS)

            Dim usableSize As Double
            If aFlexvolRow.AutoSize Then
                ' An autosized volume has no fixed size, so the usable size is derived from the
                ' space its sub-containers need (in MB, given the fractional reserve) and then
                ' converted to the display unit.
                usableSize = dbhelper.GetVolumeSubContainerSize_MB(aFlexvolRow.FlexVolID, aFlexvolRow.FractionalReserve)
                usableSize = ConvertSize(usableSize, "MB", unit)

                ' The gross size adds the snap reserve back on top of the usable size and rounds
                ' up; with usable 85 and SnapReserve 0.15, 85 / 0.85 = 100. The label is written
                ' only when this is below 16000 in the display unit; otherwise it keeps its
                ' previous text.
                If Math.Ceiling(usableSize / (1 - aFlexvolRow.SnapReserve)) < 16000 Then
                    vol_size.Text = Math.Ceiling(usableSize / (1 - aFlexvolRow.SnapReserve))
                End If
            Else
                ' SnapReserve is a fraction here: a 200 GB volume with SnapReserve 0.2 gives a
                ' usable size of 160.
                vol_size.Text = ConvertSize(aFlexvolRow.Size, aFlexvolRow.Unit, unit)
                usableSize = ConvertSize(aFlexvolRow.Size * (1 - aFlexvolRow.SnapReserve), aFlexvolRow.Unit, unit)
            End If
            vol_usableSize.Text = String.Format("{0:f}", usableSize)
            ' Converts the fraction to a percentage, so 0.2 is shown as 20.
            vol_snapReserved.Text = (aFlexvolRow.SnapReserve * 100)

            ' The size variables are filled by this call in the display unit and are written to
            ' the labels below.
            spc.getLUNSpaceByVol(id, aFlexvolRow.FractionalReserve, lunsize, allocatedSize, snapsize, effectiveSize, snapshotSize, unit)
            vol_lunAllocated.Text = allocatedSize
            vol_LunProvisioned.Text = lunsize
            vol_lunReserved.Text = snapsize
            ' Makes the same sub-container size call as the autosize branch, so for an autosized
            ' volume this matches the usable size before it is formatted.
            vol_lunEffSize.Text = String.Format("{0:f}", ConvertSize(dbhelper.GetVolumeSubContainerSize_MB(id, aFlexvolRow.FractionalReserve), "MB", unit))

            vol_lunSnapshots.Text = snapshotSize
            ' Guards the divisions below against a zero usable size. "0%" multiplies by 100 and
            ' rounds, so allocated 40 over usable 160 shows "25%".
            If usableSize > 0 Then
                vol_LunAllocatedPct.Text = String.Format("{0:0%}", allocatedSize / usableSize)
                vol_lunProvisionedPct.Text = String.Format("{0:0%}", lunsize / usableSize)
                vol_LunReservedPct.Text = String.Format("{0:0%}", snapsize / usableSize)
                ' These two ratios convert the label text just written back to numbers, so they
                ' rely on that text staying numeric.
                vol_LunEffeSizePct.Text = String.Format("{0:0%}", vol_lunEffSize.Text / usableSize)
                vol_LunSnapshotPct.Text = String.Format("{0:0%}", vol_lunSnapshots.Text / usableSize)
            Else    ' error condition
                vol_LunAllocatedPct.Text = 0
                vol_lunProvisionedPct.Text = 0
                vol_LunReservedPct.Text = 0
                vol_LunEffeSizePct.Text = 0
                vol_LunSnapshotPct.Text = 0
            End If

            ' Counts the LUN and Qtree rows whose volumeid equals id, using a DataTable.Select
            ' filter such as "volumeid=5".
            vol_luncount.Text = FilerDS.LUN.Select("volumeid=" & id).Length
            vol_QtreeCount.Text = FilerDS.Qtree.Select("volumeid=" & id).Length
        End If
    End Sub

    ''' <summary>
    ''' Percentage labels are reset to 0 instead of blank, matching the error branch of
    ''' populateFlexvolInfo.
    ''' </summary>
    Private Sub ClearFlexvolInfo()
        vol_flexvolName.Text = ""
        vol_size.Text = ""
        vol_snapReserved.Text = ""
        vol_usableSize.Text = ""
        vol_lunAllocated.Text = ""
        vol_LunProvisioned.Text = ""
        vol_lunReserved.Text = ""
        vol_lunEffSize.Text = ""
        vol_lunSnapshots.Text = ""
        vol_LunAllocatedPct.Text = 0
        vol_lunProvisionedPct.Text = 0
        vol_LunReservedPct.Text = 0
        vol_LunEffeSizePct.Text = 0
        vol_LunSnapshotPct.Text = 0
        vol_luncount.Text = ""
        vol_QtreeCount.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the LUN labels for LUN row id; nothing happens if the row is missing.
    ''' </summary>
    Private Sub populateLUNInfo(ByVal id As Integer)
        Dim aLunRow As FilerDataSet.LUNRow = FilerDS.LUN.FindByLUNID(id)
        Dim allocated_pct As Double

        If aLunRow IsNot Nothing Then
            ' The parent volume supplies the hostname, through its filer row, and the fractional
            ' reserve used further down.
            Dim aFlexVolRow As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(aLunRow.VolumeID)

            lun_name.Text = aFlexVolRow.FilerRow.Hostname & ":" & aLunRow.expFullPath
            lun_reserved.Text = aLunRow.Reserved

            Dim mySize As Double
            ' All sizes below are in the display unit, converted from the unit stored on the row.
            mySize = ConvertSize(aLunRow.Size, aLunRow.Unit, unit)

            lun_provisioned.Text = mySize

            ' The Reserved flag is shown as enabled or disabled text.
            If aLunRow.Reserved = False Then
                lun_reserved.Text = "disabled"
            Else
                lun_reserved.Text = "enabled"
            End If

            ' Type may be null; in that case the label keeps whatever it showed before.
            If Not aLunRow.IsTypeNull Then
                Lun_type.Text = aLunRow.Type
            End If

            Lun_mapped.Text = aLunRow.MappedTo


            Dim snapshot_pct As Double
            ' Snapshot space comes from retained backups times change rate when both are present
            ' and non-negative, and otherwise from SnapForChanges.
            If Not aLunRow.IsChangeRatePerBackupNull AndAlso _
               Not aLunRow.IsBackupsToRetainNull AndAlso _
               aLunRow.ChangeRatePerBackup >= 0 AndAlso aLunRow.BackupsToRetain >= 0 Then
                lun_spaceForSnapshots.Text = CInt(aLunRow.BackupsToRetain) & " @ " & CInt(aLunRow.ChangeRatePerBackup) & "%"
                ' With 7 backups at 2%, the product 14 becomes 0.14.
                snapshot_pct = (CShort(aLunRow.BackupsToRetain * aLunRow.ChangeRatePerBackup)) / 100
            Else
                lun_spaceForSnapshots.Text = aLunRow.SnapForChanges & "%"
                snapshot_pct = aLunRow.SnapForChanges / 100
            End If

            ' For example, a 50 GB LUN at 0.14 reserves 7 GB for snapshots.
            lun_snapshots.Text = mySize * snapshot_pct

            ' FractionalReserve is on a 0 to 100 scale here, so 100 on a 50 GB LUN gives 50.
            lun_reservedSize.Text = aFlexVolRow.FractionalReserve * mySize / 100

            ' A null AllocatedPct counts as fully allocated.
            If Not aLunRow.IsAllocatedPctNull() Then
                allocated_pct = aLunRow.AllocatedPct
            Else
                allocated_pct = 100
            End If

            ' 50 GB at 40% allocation shows "20", with no decimals.
            lun_size.Text = String.Format("{0:F0}", (mySize * (allocated_pct / 100)))

            Label_AllocPct.Text = allocated_pct & "%"
            ' The tooltip spells out the calculation, for example "50GB * 40% = 20.0GB", taking
            ' its unit text from the GB radio button.
            ToolTip1.SetToolTip(lun_size, "This is the amount of space calculated to go toward the effective size of the LUN." & vbLf & vbLf _
            & "For a reserved LUN, this is 100% of the provisioned size of the LUN." & vbLf _
            & "For an unreserved LUN, this the allocated % * the provisioned size of the LUN." & vbLf & vbLf _
            & mySize & IIf(RadioButton_UnitGB.Checked, "GB", "TB") & " * " & allocated_pct & "% = " & String.Format("{0:F1}", (mySize * (allocated_pct / 100))) & IIf(RadioButton_UnitGB.Checked, "GB", "TB"))

            ' The allocation percentage applies only to unreserved LUNs, so it is hidden for
            ' reserved ones.
            Label_AllocPct.Visible = Not aLunRow.Reserved
            Label_AllocPctLabel.Visible = Not aLunRow.Reserved

            Dim lun_snap_pct As Integer = 0
            ' Repeats the snapshot test above to get a whole-number percentage for the
            ' effective-size calculation; VB's / operator keeps 14 / 100 as 0.14.
            If Not aLunRow.IsChangeRatePerBackupNull AndAlso _
               Not aLunRow.IsBackupsToRetainNull AndAlso _
               aLunRow.ChangeRatePerBackup >= 0 AndAlso aLunRow.BackupsToRetain >= 0 Then
                lun_snap_pct = CShort(aLunRow.ChangeRatePerBackup * aLunRow.BackupsToRetain)
            Else
                lun_snap_pct = aLunRow.SnapForChanges
            End If

            lun_effectSize.Text = WAFL.CalculateLUNEffectiveSize(aLunRow.Size, aLunRow.Unit, aLunRow.Reserved, aFlexVolRow.FractionalReserve, lun_snap_pct / 100, unit, allocated_pct)
        End If
    End Sub

    ''' <summary>
    ''' Blanks the LUN labels; the allocation percentage label is left as it was.
    ''' </summary>
    Private Sub clearLUNInfo()
        lun_name.Text = ""
        lun_reserved.Text = ""
        lun_provisioned.Text = ""
        lun_reserved.Text = ""
        Lun_type.Text = ""
        Lun_mapped.Text = ""
        lun_spaceForSnapshots.Text = ""
        lun_snapshots.Text = ""
        lun_size.Text = ""
        lun_reservedSize.Text = ""
        lun_effectSize.Text = ""
    End Sub

    ''' <summary>
    ''' A CheckedChanged event is raised on both check and uncheck, so clicking the GB button also
    ''' runs this handler through the TB button losing its check.
    ''' </summary>
    Private Sub RadioButton_UnitTB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_UnitTB.CheckedChanged
        Dim oldUnit = unit
        If RadioButton_UnitTB.Checked Then
            unit = "TB"
        Else
            unit = "GB"
        End If

        ' Redraws only while a panel is selected, that is, while currentPanelid is zero or more.
        If currentPanelid > -1 Then
            UpdateSizeInfo(oldUnit, unit)
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the populate routine for the current panel so every size is recomputed in the new
    ''' unit; the Qtree case redraws nothing.
    ''' </summary>
    Private Sub UpdateSizeInfo(ByVal oldUnit As String, ByVal newUnit As String)
        Select Case currentPanelid
            Case 0 ' Aggregate 
                populateAggrInfo(currentRecordID)
            Case 1 ' Cluster
                populateClusterInfo(currentRecordID)
            Case 2 ' Controller
                populateControllerInfo(currentRecordID)
            Case 3 ' FlexVol
                populateFlexvolInfo(currentRecordID)
            Case 4 ' LUN
                populateLUNInfo(currentRecordID)
            Case 5 ' Qtree
        End Select
    End Sub
#End Region

#Region " Selected Object Change & Delete Handlers "
    Private Sub myLunTable_LUNRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.LUNRowChangeEvent) Handles myLunTable.LUNRowChanged
        ' A new LUN changes the counts and space of its volume, so an Add refreshes the volume
        ' panel and, through it, the panels above.
        If e.Action = DataRowAction.Change And currentRecordID >= 0 Then
            UpdateLunPanel(e.Row, False)
        ElseIf e.Action = DataRowAction.Add And currentRecordID >= 0 Then
            UpdateVolPanel(e.Row.FlexVolRow, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs before the row is removed, so the row and its parent rows can still be read.
    ''' </summary>
    Private Sub myLunTable_LUNRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.LUNRowChangeEvent) Handles myLunTable.LUNRowDeleting
        If currentRecordID >= 0 Then
            UpdateLunPanel(e.Row, True)
        End If
    End Sub

    ''' <summary>
    ''' Redraws or clears the LUN panel only when it shows this row; otherwise the change is passed
    ''' to the parent volume with isRowDelete False, so ancestors are refreshed and never cleared.
    ''' </summary>
    Private Sub UpdateLunPanel(ByVal row As CalreRix.FilerDataSet.LUNRow, ByVal isRowDelete As Boolean)
        If currentPanelid = 4 And currentRecordID = row.LUNID Then
            If isRowDelete = True Then
                clearLUNInfo()
                ' The -1 marks that no record is shown, so later row events refresh nothing.
                currentRecordID = -1
            Else
                populateLUNInfo(currentRecordID)

            End If
        Else
            UpdateVolPanel(row.FlexVolRow, False)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern one level up: handles the volume panel when it shows this row, otherwise passes
    ''' the change to the parent aggregate.
    ''' </summary>
    Private Sub UpdateVolPanel(ByVal row As CalreRix.FilerDataSet.FlexVolRow, ByVal isRowDelete As Boolean)
        If currentPanelid = 3 And currentRecordID = row.FlexVolID Then
            If isRowDelete = True Then
                ClearFlexvolInfo()
                currentRecordID = -1
            Else
                populateFlexvolInfo(currentRecordID)

            End If
        Else
            UpdateAggrPanel(row.AggregateRow, False)
        End If
    End Sub

    ''' <summary>
    ''' Handles the aggregate panel when it shows this row, otherwise passes the change to the
    ''' owning controller.
    ''' </summary>
    Private Sub UpdateAggrPanel(ByVal row As CalreRix.FilerDataSet.AggregateRow, ByVal isRowDelete As Boolean)
        If currentPanelid = 0 And currentRecordID = row.AggregateID Then
            If isRowDelete = True Then
                clearAggrInfo()
                currentRecordID = -1
            Else
                populateAggrInfo(currentRecordID)

            End If
        Else
            UpdateControllerPanel(row.FilerRow, False)
        End If
    End Sub

    ''' <summary>
    ''' Last step of the chain. It handles the controller panel when it shows this filer and ends
    ''' there when nothing matches.
    ''' </summary>
    Private Sub UpdateControllerPanel(ByVal row As CalreRix.FilerDataSet.FilerRow, ByVal isRowDelete As Boolean)
        If currentPanelid = 2 And currentRecordID = row.FilerID Then
            If isRowDelete = True Then
                clearControllerInfo()
                currentRecordID = -1
            Else
                populateControllerInfo(currentRecordID)

            End If
        ElseIf currentPanelid = 1 And currentRecordID = row.StorageSystemRow.ClusterID Then
            ' A controller change also refreshes the cluster panel when the controller's storage
            ' system belongs to the cluster on show.
            populateClusterInfo(currentRecordID)
        End If
    End Sub

    Private Sub myFilerTable_FilerRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowChanged
        If e.Action = DataRowAction.Change And currentRecordID >= 0 Then
            UpdateControllerPanel(e.Row, False)
        End If
    End Sub

    Private Sub myFilerTable_FilerRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowDeleting
        If currentRecordID >= 0 Then
            UpdateControllerPanel(e.Row, True)
        End If
    End Sub

    Private Sub myAggrTable_AggregateRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.AggregateRowChangeEvent) Handles myAggrTable.AggregateRowChanged
        If e.Action = DataRowAction.Change And currentRecordID >= 0 Then
            UpdateAggrPanel(e.Row, False)
        End If
    End Sub

    Private Sub myAggrTable_AggregateRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.AggregateRowChangeEvent) Handles myAggrTable.AggregateRowDeleting
        If currentRecordID >= 0 Then
            UpdateAggrPanel(e.Row, True)
        End If
    End Sub

    Private Sub myFlexVolTable_FlexVolRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FlexVolRowChangeEvent) Handles myFlexVolTable.FlexVolRowChanged
        If e.Action = DataRowAction.Change And currentRecordID >= 0 Then
            UpdateVolPanel(e.Row, False)
        ElseIf e.Action = DataRowAction.Add And currentRecordID >= 0 Then
            UpdateAggrPanel(e.Row.AggregateRow, False)
        End If
    End Sub

    Private Sub myFlexVolTable_FlexVolRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FlexVolRowChangeEvent) Handles myFlexVolTable.FlexVolRowDeleting
        If currentRecordID >= 0 Then
            UpdateVolPanel(e.Row, True)
        End If
    End Sub
#End Region

#Region " UI Handlers "

    Private Sub aggr_name_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles aggr_name.MouseHover
        ' Shows the label's full text as a tooltip, which helps when a long name does not fit. The
        ' three handlers below do the same for their labels.
        ToolTip1.Show(aggr_name.Text, aggr_name)
    End Sub

    Private Sub cluster_cname_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cluster_cname.MouseHover
        ToolTip1.Show(cluster_cname.Text, cluster_cname)
    End Sub

    Private Sub lun_name_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lun_name.MouseHover
        ToolTip1.Show(lun_name.Text, lun_name)
    End Sub

    Private Sub vol_flexvolName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles vol_flexvolName.MouseHover
        ToolTip1.Show(vol_flexvolName.Text, vol_flexvolName)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Expects this control to sit two levels down inside a Syncfusion SplitContainerAdv, in
        ' its second panel.
        Dim splitContainer As Syncfusion.Windows.Forms.Tools.SplitContainerAdv = Parent.Parent

        If splitContainer IsNot Nothing Then
            ' Collapsing Panel2 gives its space to the other panel before listeners are told the
            ' summary has been hidden.
            splitContainer.Panel2Collapsed = True
            splitContainer.Panel2.Hide()
            RaiseEvent ShowSummaryChannelCheckedChanged(Me)
        End If
    End Sub
#End Region

    Public Delegate Sub ShowControllerEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ShowSummaryChannelCheckedChangedEventHandler(ByVal sender As Object)

End Class
