Imports GaldaLor.ASPEN.CalreRix.FilerDataSet
Imports System.ComponentModel
Imports GaldaLor.ASPEN.CalreRix
Imports MyPortfolio.Model

Partial Public Class UserControl_Flexvols
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    ' Property to reference the LUN table for common functionality
    Dim WithEvents myLUNtable As CalreRix.FilerDataSet.LUNDataTable
    ' Property to reference the Flexvol table for common functionality
    Dim WithEvents myFlexvolTable As CalreRix.FilerDataSet.FlexVolDataTable
    Dim WithEvents myFilerTable As CalreRix.FilerDataSet.FilerDataTable

#Region "User Input Properties "

    <Category("GaldaLor"), _
    Description("Snap Reserve for Flexible Volume.  Return value is between 0 and 1, save value is between 0 and 99")> _
    Public Property SnapReserve As Double
        Get
            ' The getter returns a fraction while the setter takes a percent, so setting 20 reads
            ' back as 0.2; round-tripping the getter's value into the setter would leave the
            ' control at 0.2 percent rather than 20.
            Return NumericUpDown_SnapReserve.Value / 100D
        End Get
        Set(value As Double)
            ' Assigning a value outside the control's Minimum and Maximum raises
            ' ArgumentOutOfRangeException, as with any NumericUpDown.
            NumericUpDown_SnapReserve.Value = value
        End Set
    End Property

    <Category("GaldaLor"), _
    Description("Name of Flexible Volume")> _
    Public Property VolumeName As String
        Get
            Return Me.TextBox_VolName.Text
        End Get
        Set(value As String)
            Me.TextBox_VolName.Text = value
        End Set
    End Property
    <Category("GaldaLor"), _
    Description("Security Style for Volume")> _
    Public Property SecurityStyle As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_SecurityStyle, "SecurityStyle")
        End Get
        Set(value As String)
            ASPEN_Util.SetComboBoxValue(ComboBox_SecurityStyle, value)
        End Set
    End Property

    <Category("GaldaLor"), _
        Description("Volume Unit ")> _
    Public Property VolumeUnit As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_VolumeUnit, Nothing)
        End Get
        Set(value As String)
            ASPEN_Util.SetComboBoxValue(ComboBox_VolumeUnit, value)
        End Set
    End Property

    <Category("GaldaLor"), _
        Description("Size of Flexible Volume")> _
    Public Property VolumeSize As Long
        Get
            ' The control holds a Decimal, so the value is converted to Long on read; any
            ' fractional part entered in the control is rounded by that conversion.
            Return Me.NumericUpDown_VolumeSize.Value
        End Get
        Set(value As Long)
            Me.NumericUpDown_VolumeSize.Value = value
        End Set
    End Property

    <Category("GaldaLor"), _
    Description("Fractional Reserve for Volume")> _
    Public Property FractionalReserve As Long
        Get
            Return Me.NumericUpDown_FractionalReserve.Value
        End Get
        Set(value As Long)
            Me.NumericUpDown_FractionalReserve.Value = value
        End Set
    End Property

    <Category("GaldaLor"), _
    Description("Aggregate container the flexvol will reside in")> _
    Public Property Aggregate As String
        Get
            ' The selected aggregate is read through its "Name" column, so the combo box is
            ' expected to be bound to rows that carry that column.
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_Aggregate, "Name")
        End Get
        Set(value As String)
            ASPEN_Util.SetComboBoxValue(ComboBox_Aggregate, value)
        End Set
    End Property
    <Category("GaldaLor"), _
   Description("Advanced Single Instance Storage Option")> _
    Public Property SIS As Boolean
        Get
            Return CheckBox_SIS.Checked
        End Get
        Set(value As Boolean)
            CheckBox_SIS.Checked = value
        End Set
    End Property

    <Category("GaldaLor"), _
     Description("Advanced Single Instance Storage Option")> _
    Public Property SIS_Schedule As String
        Get
            Return Me.TextBox_SIS_Schedule.Text
        End Get
        Set(value As String)
            TextBox_SIS_Schedule.Text = value
        End Set
    End Property

    <Category("GaldaLor"), _
     Description("Controller the flexvol is assigned to")> _
    Public Property Controller As String
        Get
            ' With no filer selected the getter returns Nothing instead of looking up a hostname.
            If Me.ComboBox_Filer.SelectedItem IsNot Nothing Then
                Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_Filer, "Hostname")
            End If
            Return Nothing

        End Get
        Set(value As String)
            ' Clearing the selection first drops the earlier filer before the new hostname is
            ' applied.
            ComboBox_Filer.SelectedIndex = -1
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_Filer, value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Applies preset sizing for the chosen volume type. It first resets autogrow, autodelete, the
    ''' hourly schedule text and the snapshots-to-keep control, then sets reserves and snapshot
    ''' counts per radio button. Finally it zeroes the snapshot schedule for vault destinations and
    ''' the three SAN presets.
    ''' </summary>
    Public Sub UpdateSizingOptions()
        ' The default snap reserve is 20 percent unless the DefaultSnapReserveVolume setting is
        ' above zero; for example, a setting of 10 gives x = 10, while 0 keeps 20.
        Dim x As Integer = 20
        CheckBox_AutoGrow.Checked = False
        CheckBox_AutoDelete.Checked = False
        ' Only the NAS and root branches put a real hour list back, so every other preset leaves
        ' the hourly schedule at "0".
        TextBox_SnapshotHourlySchedule.Text = "0"
        ' Default Snap-Reserve for volume
        ' Enable or Disable the numeric control depending of the value
        NumericUpDown_SnapshotsToKeep.Enabled = False
        If SDS_Globals.ASPEN_Settings("DefaultSnapReserveVolume") > 0 Then
            x = SDS_Globals.ASPEN_Settings("DefaultSnapReserveVolume")
        End If


        If Me.RadioButton_NAS.Checked Then
            ' NAS volumes keep a snap reserve and a daily snapshot schedule, and are never
            ' autosized.
            Me.NumericUpDown_SnapReserve.Value = x
            Me.NumericUpDown_SnapshotHourly.Value = 6
            Me.NumericUpDown_SnapshotNightly.Value = 2
            Me.NumericUpDown_SnapshotWeekly.Value = 0
            Me.TextBox_SnapshotHourlySchedule.Text = "8,12,16,20"
            Me.CheckBox_AutoSize.Checked = False
        ElseIf Me.RadioButton_SANAutoBoth.Checked Then
            Me.NumericUpDown_SnapReserve.Value = 0
            ' SAN presets hold no snap reserve, so the LUN space is not reduced by snapshot space.
            Me.NumericUpDown_FractionalReserve.Value = 0
            Me.CheckBox_AutoDelete.Checked = True
            Me.CheckBox_AutoGrow.Checked = True
            ' FindString returns -1 when no item starts with the text, which leaves the try-first
            ' combo box with no selection.
            Me.ComboBox_TryFirst.SelectedIndex = ComboBox_TryFirst.FindString("volume_grow")
            ' The container is autosized only when the OptionAutoSizeVolumeContainer setting is
            ' true; otherwise the autosize box keeps its current state.
            If CBool(SDS_Globals.ASPEN_Settings("OptionAutoSizeVolumeContainer")) Then
                Me.CheckBox_AutoSize.Checked = True
            End If
            Me.NumericUpDown_SnapshotsToKeep.Enabled = True
        ElseIf Me.RadioButton_SANAutoDelete.Checked Then
            Me.NumericUpDown_SnapReserve.Value = 0
            Me.NumericUpDown_FractionalReserve.Value = 0
            Me.CheckBox_AutoDelete.Checked = True
            If CBool(SDS_Globals.ASPEN_Settings("OptionAutoSizeVolumeContainer")) Then
                Me.CheckBox_AutoSize.Checked = True
            End If
            Me.ComboBox_TryFirst.SelectedIndex = ComboBox_TryFirst.FindString("snap_delete")
            Me.NumericUpDown_SnapshotsToKeep.Enabled = True
        ElseIf Me.RadioButton_SANFull.Checked Then
            Me.NumericUpDown_SnapReserve.Value = 0
            ' The full-reserve SAN preset keeps 100 percent fractional reserve and turns off both
            ' automatic space options.
            Me.NumericUpDown_FractionalReserve.Value = 100
            Me.CheckBox_AutoDelete.Checked = False
            Me.CheckBox_AutoGrow.Checked = False
            Me.ComboBox_TryFirst.SelectedIndex = -1
            If CBool(SDS_Globals.ASPEN_Settings("OptionAutoSizeVolumeContainer")) Then
                Me.CheckBox_AutoSize.Checked = True
            End If
            Me.NumericUpDown_SnapshotsToKeep.Enabled = True
        ElseIf Me.RadioButton_SnapVaultDest.Checked Then
            ' A vault destination changes only the snap reserve here; its schedule is cleared by
            ' the check at the end.
            Me.NumericUpDown_SnapReserve.Value = 0
        ElseIf Me.RadioButton_root.Checked Then
            Me.NumericUpDown_SnapReserve.Value = x
            Me.NumericUpDown_SnapshotHourly.Value = 6
            Me.NumericUpDown_SnapshotNightly.Value = 2
            Me.NumericUpDown_SnapshotWeekly.Value = 0
            Me.TextBox_SnapshotHourlySchedule.Text = "8,12,16,20"

            ' This later assignment is the one that stands, so a root volume ends with a snap
            ' reserve of 20 whatever x is.
            Me.NumericUpDown_SnapReserve.Value = 20
            Me.CheckBox_AutoSize.Checked = False
            ' The filer's model and ONTAP version pick the platform binding row that supplies the
            ' minimum root volume size, so that size is applied only when a filer is selected.
            Dim filerRow As FilerDataSet.FilerRow = FilerDS.Filer.FindByFilerID(Me.ComboBox_Filer.SelectedValue)
            If filerRow IsNot Nothing Then
                Dim model As String = filerRow.Model
                Dim ontver As String = filerRow.ONTAPVersion
                ' The unit is set to GiB before the size so that MinRootVolume_GiB is read in the unit
                ' it is given in.
                Me.VolumeUnit = "GiB"
                Me.VolumeSize = SynergyDataManager.getInstance.getPlatformOSBindingRow(model, ontver).MinRootVolume_GiB
            End If

        Else
            Me.NumericUpDown_SnapReserve.Value = x
        End If


        ' Returns early unless the vault destination or one of the SAN presets is checked, so the
        ' NAS, root and default cases keep the schedules set above.
        If Not Me.RadioButton_SnapVaultDest.Checked Then
            If Not Me.RadioButton_SANFull.Checked Then
                If Not Me.RadioButton_SANAutoBoth.Checked Then
                    If Not Me.RadioButton_SANAutoDelete.Checked Then
                        Return
                    End If
                End If
            End If
        End If
        ' Disable Snapshot Schedule for those whose volumes do not need snapshots.
        Me.NumericUpDown_SnapshotHourly.Value = 0
        Me.NumericUpDown_SnapshotNightly.Value = 0
        Me.NumericUpDown_SnapshotWeekly.Value = 0
    End Sub


    ''' <summary>
    ''' Adjust volume size based on reserves, but not if it's automatically sized
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateVolumeSize()
        '############################
        ''AUTOSIZE
        '############################
        Dim snapReserve, FracReserve As Double

        ' Reserves are stored as percentages in the controls and turned into fractions here; a
        ' value of 20 becomes 0.2.
        snapReserve = NumericUpDown_SnapReserve.Value / 100D
        FracReserve = NumericUpDown_FractionalReserve.Value / 100D
        ' With autosize on, the size shown comes from the stored record and the size and unit
        ' controls are locked, so the user cannot change a size the volume manages itself.
        If CheckBox_AutoSize.Checked Then
            ' CurrentRecordID below zero means no saved volume is loaded, so the size controls are
            ' only locked and no size is loaded.
            If Me.CurrentRecordID >= 0 Then
                Dim myFlex As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(Me.CurrentRecordID)
                ASPEN_Util.SetComboBoxValue(ComboBox_VolumeUnit, "GiB")
                ' The stored size is converted from the row's own unit to "GB" before it is shown.
                VolumeSize = CalreRix.WAFL.ConvertSize(myFlex.Size, myFlex.Unit, "GB")
            End If
            NumericUpDown_VolumeSize.Enabled = False
            ComboBox_VolumeUnit.Enabled = False
        Else
            NumericUpDown_VolumeSize.Enabled = True
            ComboBox_VolumeUnit.Enabled = True
        End If

        Dim UsableSpace As Double
        ' Usable space is the size less the snapshot reserve; for example, 500 with a 20 percent
        ' reserve gives 500 × (1 − 0.2) = 400.
        UsableSpace = CDbl(NumericUpDown_VolumeSize.Value) * (1 - snapReserve)

        ' A unit must be selected, because SelectedItem is read without a check; its base-10 label
        ' is the source unit for converting the usable space to GB.
        UsableSpace = CalreRix.WAFL.ConvertSize(UsableSpace, ASPEN_Util.GetBase10UnitLabel(ComboBox_VolumeUnit.SelectedItem.ToString), "GB")
        ' The usable space is shown in fixed-point format, which uses the current culture's
        ' default number of decimals.
        Label_UsableSpace.Text = String.Format("{0:f}", UsableSpace)
    End Sub

End Class
