#Region "Option Statements"
Option Explicit On
#End Region

#Region "Imports Statements"
Imports CalreRix
Imports GaldaLor.Synergy.Data
#End Region

''' <summary>
''' Editor for a project's Fibre Channel switches. Only one of its three group boxes (switch,
''' module, port) is enabled at a time, chosen by which node the embedded tree reports. The current
''' ID fields record which row is being edited, and -1 means a new row or nothing selected.
''' </summary>
Public Class UserControl_FCSwitch
    Inherits SDSBaseUserControl

#Region "Constructors"

    ''' <summary>
    ''' Binds both drop-downs to shared reference data before any project is set. The module list
    ''' goes through a DataView kept in a field, so PopulateAndAddModule can later narrow it with a
    ''' RowFilter without touching the reference table itself.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        DVswitchModules = New System.Data.DataView(SynergyDataManager.getInstance.getDM.SwitchModule)

        ComboBoxAdv_SwitchModel.DataSource = SynergyDataManager.getInstance.getFCSwitchDataView()
        ' The list shows FullModelName, while the SwitchModel property reads the Model column, and
        ' that Model value is what every getFCSwitch lookup in this class receives.
        ComboBoxAdv_SwitchModel.DisplayMember = "FullModelName"
        ComboBoxAdv_SwitchModel.ValueMember = "Model"

        ComboBoxAdv_SwitchModule.DataSource = DVswitchModules
        ComboBoxAdv_SwitchModule.DisplayMember = "SDS_ModelName"

    End Sub

#End Region

#Region "Self-Contained Properties"
    ''' <summary>
    ''' Raised after a switch, module or port row has been written into FilerDS.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised only from MakeDataRows, when an existing switch that already has port rows is given a
    ''' different port count.
    ''' </summary>
    Public Event FMCPortUpdated(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FCSwitchRowChangeEvent)

    ''' <summary>
    ''' Declared WithEvents so the row-deleting handlers at the end of the class receive events. It
    ''' is assigned in SetProject, so nothing arrives before a project is set.
    ''' </summary>
    Private WithEvents fcSwitchTable As FilerDataSet.FCSwitchDataTable

    Private WithEvents fcSwitchModuleTable As FilerDataSet.FCSwitchModuleDataTable

#End Region

#Region "Inherited Properties"
    'SDSBaseUserControl
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        ' The base call must run first because FilerDS is read right after it to hook the two
        ' tables.
        MyBase.SetProject(proj)

        fcSwitchTable = Me.FilerDS.FCSwitch
        fcSwitchModuleTable = Me.FilerDS.FCSwitchModule

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Filtered view over the reference module table. Its RowFilter is replaced by each
    ''' PopulateAndAddModule call and otherwise keeps the last manufacturer chosen.
    ''' </summary>
    Dim DVswitchModules As System.Data.DataView

    ''' <summary>
    ''' With -1, MakeDataRows creates instead of updating. The value is also pasted as a plain
    ''' number into Select filters, where -1 matches no row.
    ''' </summary>
    Private currentSwitchID As Long = -1
    Private currentModuleID As Long = -1
    Private currentPortID As Long = -1
#End Region

    ''' <summary>
    ''' Closing a project resets all three IDs and returns to the switch box, so the next project
    ''' starts in add mode.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(sender As Object, e As EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        currentPortID = -1
        currentModuleID = -1
        currentSwitchID = -1

        Enable_Switch()

    End Sub

#Region "Input Properties"
    Public Property SwitchName() As String
        Get
            Return TextBox_SwitchName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_SwitchName.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the Model column of the selected item. PopulateSwitch sets it to
    ''' Manufacturer and Model joined by a space, and callers pass an empty string to clear the
    ''' selection.
    ''' </summary>
    Public Property SwitchModel() As String
        Get
            Return CStr(ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SwitchModel, "Model"))
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SwitchModel, Value)
        End Set
    End Property

    ''' <summary>
    ''' Reads SDS_ModelName, the same column CreateModulePorts matches when it looks up the module's
    ''' port count.
    ''' </summary>
    Public Property ModuleName() As String
        Get
            Return CStr(ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SwitchModule, "SDS_ModelName"))
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SwitchModule, Value)
        End Set
    End Property

    ''' <summary>
    ''' The row stores the slot as a string, but this property works in Long. The NumericUpDown
    ''' allows 0 to 13, so setting a value outside that range raises ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ModuleSlot() As Long
        Get
            Return CLng(Me.NumericUpDown_ModuleSlot.Value)
        End Get
        Set(ByVal Value As Long)
            Me.NumericUpDown_ModuleSlot.Value = Value
        End Set
    End Property

    Public Property PortName() As String
        Get
            Return TextBox_PortName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_PortName.Text = Value
        End Set
    End Property

    Public Property PortSwitchName() As String
        Get
            Return TextBox_PortSwitchName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_PortSwitchName.Text = Value
        End Set
    End Property

    Public Property PortModuleName() As String
        Get
            Return TextBox_PortModuleName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_PortModuleName.Text = Value
        End Set
    End Property

    Public Property PortConnectedTo() As String
        Get
            Return TextBox_PortConnectedItem.Text
        End Get
        Set(ByVal Value As String)
            TextBox_PortConnectedItem.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The control allows 0 to 1024 and starts at 1. A stored value outside that range makes the
    ''' setter throw, as NumericUpDown.Value does.
    ''' </summary>
    Public Property VSAN() As Long
        Get
            Return CLng(Me.NumericUpDown_VSAN.Value)
        End Get
        Set(ByVal Value As Long)
            Me.NumericUpDown_VSAN.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter tests the buttons in a fixed order and returns on the first checked one. All the
    ''' buttons share GroupBox1, so checking one unchecks the rest.
    ''' </summary>
    Public Property PortType() As SDS_Globals.FCPortType
        Get
            If RadioButton_TypeAuto.Checked = True Then
                Return SDS_Globals.FCPortType.Auto
            End If
            If RadioButton_TypeE.Checked = True Then
                Return SDS_Globals.FCPortType.E_Port
            End If
            If RadioButton_TypeEX.Checked = True Then
                Return SDS_Globals.FCPortType.EX_Port
            End If
            If RadioButton_TypeTE.Checked = True Then
                Return SDS_Globals.FCPortType.TE_Port
            End If
            If RadioButton_TypeF.Checked = True Then
                Return SDS_Globals.FCPortType.F_Port
            End If
            If RadioButton_TypeFL.Checked = True Then
                Return SDS_Globals.FCPortType.FL_Port
            End If
            If RadioButton_TypeG.Checked = True Then
                Return SDS_Globals.FCPortType.G_Port
            End If
            If RadioButton_TypeL.Checked = True Then
                Return SDS_Globals.FCPortType.L_Port
            End If
            If RadioButton_TypeN.Checked = True Then
                Return SDS_Globals.FCPortType.N_Port
            End If
            If RadioButton_TypeNL.Checked = True Then
                Return SDS_Globals.FCPortType.NL_Port
            End If
            If RadioButton_TypeU.Checked = True Then
                Return SDS_Globals.FCPortType.U_Port
            End If
        End Get
        Set(ByVal Value As SDS_Globals.FCPortType)
            ' A value matching no Case leaves whichever button was checked before.
            Select Case Value
                Case SDS_Globals.FCPortType.Auto
                    RadioButton_TypeAuto.Checked = True
                Case SDS_Globals.FCPortType.E_Port
                    RadioButton_TypeE.Checked = True
                Case SDS_Globals.FCPortType.EX_Port
                    RadioButton_TypeEX.Checked = True
                Case SDS_Globals.FCPortType.F_Port
                    RadioButton_TypeF.Checked = True
                Case SDS_Globals.FCPortType.FL_Port
                    RadioButton_TypeFL.Checked = True
                Case SDS_Globals.FCPortType.G_Port
                    RadioButton_TypeG.Checked = True
                Case SDS_Globals.FCPortType.L_Port
                    RadioButton_TypeL.Checked = True
                Case SDS_Globals.FCPortType.N_Port
                    RadioButton_TypeN.Checked = True
                Case SDS_Globals.FCPortType.NL_Port
                    RadioButton_TypeNL.Checked = True
                Case SDS_Globals.FCPortType.TE_Port
                    RadioButton_TypeTE.Checked = True
                Case SDS_Globals.FCPortType.U_Port
                    RadioButton_TypeU.Checked = True
            End Select


        End Set
    End Property

    ''' <summary>
    ''' Works like PortType: the getter returns on the first checked button of GroupBox2, and the
    ''' setter checks one button.
    ''' </summary>
    Public Property PortSpeed() As SDS_Globals.FCPortSpeed
        Get
            If RadioButton_SpeedAuto.Checked = True Then
                Return SDS_Globals.FCPortSpeed.Auto
            End If
            If RadioButton_Speed1G.Checked = True Then
                Return SDS_Globals.FCPortSpeed.s1G
            End If
            If RadioButton_Speed2G.Checked = True Then
                Return SDS_Globals.FCPortSpeed.s2G
            End If
            If RadioButton_Speed4G.Checked = True Then
                Return SDS_Globals.FCPortSpeed.s4G
            End If
            If RadioButton_Speed8G.Checked = True Then
                Return SDS_Globals.FCPortSpeed.s8G
            End If
        End Get
        Set(ByVal Value As SDS_Globals.FCPortSpeed)
            Select Case Value
                Case SDS_Globals.FCPortSpeed.Auto
                    RadioButton_SpeedAuto.Checked = True
                Case SDS_Globals.FCPortSpeed.s1G
                    RadioButton_Speed1G.Checked = True
                Case SDS_Globals.FCPortSpeed.s2G
                    RadioButton_Speed2G.Checked = True
                Case SDS_Globals.FCPortSpeed.s4G
                    RadioButton_Speed4G.Checked = True
                Case SDS_Globals.FCPortSpeed.s8G
                    RadioButton_Speed8G.Checked = True
                Case SDS_Globals.FCPortSpeed.s10G
            End Select
        End Set
    End Property

#End Region

#Region "Utility Methods"

    ''' <summary>
    ''' Writes the switch form into FilerDS. With no current switch it creates one through
    ''' FCSwitchHelper.CreateFCSwitch; otherwise it updates the row. A switch linked to an FMC
    ''' cluster is updated together with every switch of that cluster.
    ''' </summary>
    Public Sub MakeDataRows()
        Dim moduleCount As Integer

        ' An empty box falls back to the model's reference FCPortCount. Non-empty text is expected
        ' to have passed Textbox_numberOfPort_TextChanged, since CInt throws on text that is not a
        ' number.
        If Not Textbox_numberOfPort.Text.Length = 0 Then
            moduleCount = CInt(Textbox_numberOfPort.Text)
        Else
            moduleCount = CalreRix.SynergyDataManager.getInstance.getFCSwitch(SwitchModel()).FCPortCount
        End If

        If currentSwitchID >= 0 Then

            Dim oldswitch As FilerDataSet.FCSwitchRow
            Dim updateFMC As Boolean

            oldswitch = Me.FilerDS.FCSwitch.FindBySwitchID(CInt(currentSwitchID))
            ' True when the count differs from the stored expPortCount: 16 stored and 24 entered
            ' gives True, while 24 and 24 gives False.
            updateFMC = IIf(moduleCount = oldswitch.expPortCount, False, True)

            If oldswitch.GetFMCLusterSwitchRows.Length > 0 Then
                Dim fmcSwitchRow As FilerDataSet.FMCLusterSwitchRow

                ' The first cluster link's StorageSystemRow lists every switch of that cluster.
                ' Each one keeps its own Name but takes the form's model and port count.
                For Each fmcSwitchRow In oldswitch.GetFMCLusterSwitchRows()(0).StorageSystemRow.GetFMCLusterSwitchRows
                    ' oldswitch is reassigned on each pass, so after the loop the port check below
                    ' looks at the last cluster switch visited.
                    oldswitch = fmcSwitchRow.FCSwitchRow
                    CalreRix.FCSwitchHelper.updateFCSwitch(oldswitch, oldswitch.Name, SwitchModel, moduleCount)
                Next
            Else
                ' Outside a cluster, the name typed in the form is applied as well.
                CalreRix.FCSwitchHelper.updateFCSwitch(oldswitch, SwitchName(), SwitchModel(), moduleCount)
            End If 'fmc cluster check

            ' The event carries a Change action and fires only when the switch already has port
            ' rows and the count actually changed.
            If oldswitch.GetFCSwitchPortRows().Length > 0 And updateFMC = True Then
                RaiseEvent FMCPortUpdated(Me, New FilerDataSet.FCSwitchRowChangeEvent(oldswitch, DataRowAction.Change))
            End If
        Else

            CalreRix.FCSwitchHelper.CreateFCSwitch(FilerDS, SwitchName(), SwitchModel(), moduleCount)
        End If
    End Sub

    ''' <summary>
    ''' Saves the module form as a new row when currentModuleID is below zero, or else edits that
    ''' row. It then rebuilds the module's ports and disables the module box again.
    ''' </summary>
    Public Sub MakeDataRows_Module()
        Dim fcSwitchModuleRow As FilerDataSet.FCSwitchModuleRow

        If currentModuleID < 0 Then
            ' A new row is filled in before AddFCSwitchModuleRow, so it enters the table with its
            ' name, slot and switch already set.
            fcSwitchModuleRow = Me.FilerDS.FCSwitchModule.NewFCSwitchModuleRow
        Else
            fcSwitchModuleRow = Me.FilerDS.FCSwitchModule.FindByModuleID(CInt(currentModuleID))
            fcSwitchModuleRow.BeginEdit()
        End If

        fcSwitchModuleRow.Name = ModuleName()
        fcSwitchModuleRow.Slot = CStr(ModuleSlot())
        ' currentSwitchID must already be set by PopulateAndAddModule or PopulateModule, because
        ' the module is attached to whatever switch that field holds.
        fcSwitchModuleRow.SwitchID = CInt(currentSwitchID)

        If currentModuleID < 0 Then
            Me.FilerDS.FCSwitchModule.AddFCSwitchModuleRow(fcSwitchModuleRow)
        Else
            fcSwitchModuleRow.EndEdit()
            ' AcceptChanges commits the edit at once, so the row ends up Unchanged rather than
            ' Modified.
            fcSwitchModuleRow.AcceptChanges()
        End If

        ' Ports are rebuilt on every save, for new and edited modules alike, so changing an
        ' existing module's model also replaces its ports.
        CreateModulePorts(fcSwitchModuleRow)

        ' Resetting currentModuleID makes the next save from the module box an add.
        ClearModule()
    End Sub

    Public Sub ClearModule()
        currentModuleID = -1
        GroupBox_Module.Enabled = False
    End Sub

    ''' <summary>
    ''' Replaces all port rows of one module. It looks up the module's FCPortCount in the reference
    ''' SwitchModule table by SDS_ModelName, deletes the module's current ports, and creates ports
    ''' named by number with Auto speed and type.
    ''' </summary>
    Public Sub CreateModulePorts(mrow As FilerDataSet.FCSwitchModuleRow)
        Dim switchModuleRow As DM.SwitchModuleRow
        Dim portCount As Long
        Dim currentPort As Long

        Dim aswitch As FilerDataSet.FCSwitchRow
        aswitch = Me.FilerDS.FCSwitch.FindBySwitchID(mrow.SwitchID)

        ' The starting number depends only on the switch's Manufacturer string, compared with
        ' ordinary case-sensitive string equality.
        If aswitch.Manufacturer = "Cisco" Then
            currentPort = 1     'cisco starts port count from 1 for every module
        Else
            currentPort = 0     'brocade starts port count from 0 for every module
        End If


        ' Takes the first reference row whose SDS_ModelName equals the module name. If no row
        ' matches, the (0) index throws IndexOutOfRangeException.
        switchModuleRow = CType(SynergyDataManager.getInstance.getDM.SwitchModule.Select("SDS_ModelName = '" & mrow.Name & "'")(0), DM.SwitchModuleRow)

        portCount = switchModuleRow.FCPortCount


        ' The child rows are copied into an array first, so deleting them does not disturb the
        ' collection being looped over.
        Dim delrows() As FilerDataSet.FCSwitchPortRow = mrow.GetFCSwitchPortRows
        For Each delrow As FilerDataSet.FCSwitchPortRow In delrows
            delrow.Delete()
        Next

        ' The bound is inclusive and currentPort serves as the counter. With a start of 1 and a
        ' portCount of 48, ports named 1 through 48 are created.
        For currentPort = currentPort To If(aswitch.Manufacturer = "Cisco", portCount, portCount - 1)

            ' By default, Select skips rows in the Deleted state. The ports deleted just above
            ' therefore do not stop their numbers from being created again.
            If Me.FilerDS.FCSwitchPort.Select("Name = '" & currentPort & "' AND SwitchID = " & mrow.SwitchID & " AND ModuleID = " & mrow.ModuleID).Length = 0 Then
                'only create new port if that port (across this module) doesn't already exist.
                helper.CreateSwitchPort(currentPort, mrow.SwitchID, mrow.ModuleID, SDS_Globals.FCPortSpeed.Auto, CalreRix.SDS_Globals.FCPortType.Auto)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Puts the screen in add-switch mode. Clearing every ID sends MakeDataRows down the create
    ''' branch, and rebinding the model list replaces the view PopulateSwitch chooses for cluster
    ''' switches.
    ''' </summary>
    Public Sub PopulateAndAddSwitch()
        Enable_Switch()

        currentModuleID = -1
        currentSwitchID = -1
        currentPortID = -1

        SwitchModel = ""
        SwitchName = ""

        ComboBoxAdv_SwitchModel.DataSource = SynergyDataManager.getInstance.getFCSwitchDataView()
    End Sub
    ''' <summary>
    ''' Prepares the module box for a new module on SwitchID. The module list is limited to one of
    ''' the two manufacturer names in the filter, picked by helper.IsCiscoSwitch.
    ''' </summary>
    Public Sub PopulateAndAddModule(ByVal SwitchID As Long)
        Enable_Module()
        currentSwitchID = SwitchID
        currentModuleID = -1

        ' Setting the slot fires ValueChanged, and so UpdateMeModule, against the switch set
        ' above. No event fires if the slot was already 0.
        ModuleSlot() = 0
        ModuleName() = ""

        DVswitchModules.RowFilter = "Manufacturer = '" & IIf(helper.IsCiscoSwitch(SwitchID), "Cisco", "Brocade") & "'"
    End Sub
    ''' <summary>
    ''' Loads an existing switch for editing. A switch in an FMC cluster gets a locked name and the
    ''' model list from getFCSwitchDataView(True).
    ''' </summary>
    Public Sub PopulateSwitch(ByVal SwitchID As Long)
        Enable_Switch()

        Dim switch_row As FilerDataSet.FCSwitchRow
        switch_row = Me.FilerDS.FCSwitch.FindBySwitchID(CInt(SwitchID))

        currentSwitchID = SwitchID
        currentModuleID = -1
        currentPortID = -1

        ' This fires TextChanged, which reruns UpdateMe. Because currentSwitchID is already set,
        ' the duplicate check excludes this switch itself.
        SwitchName() = switch_row.Name

        If switch_row.GetFMCLusterSwitchRows.Length <> 0 Then
            TextBox_SwitchName.ReadOnly = True
            ComboBoxAdv_SwitchModel.DataSource = SynergyDataManager.getInstance.getFCSwitchDataView(True)
        Else
            TextBox_SwitchName.ReadOnly = False
            ComboBoxAdv_SwitchModel.DataSource = SynergyDataManager.getInstance.getFCSwitchDataView()
        End If

        ' Selecting the model fires the selection handler, which fills in the model's default port
        ' count. The next line then overwrites it with the stored expPortCount, so these two steps
        ' must stay in this order.
        SwitchModel() = switch_row.Manufacturer & " " & switch_row.Model
        Textbox_numberOfPort.Text = switch_row.expPortCount
    End Sub
    ''' <summary>
    ''' Loads an existing module. currentSwitchID comes from the row, so the slot check in
    ''' UpdateMeModule runs against that module's own switch.
    ''' </summary>
    Public Sub PopulateModule(ByVal ModuleID As Long)
        Enable_Module()
        Dim mrow As FilerDataSet.FCSwitchModuleRow
        mrow = Me.FilerDS.FCSwitchModule.FindByModuleID(CInt(ModuleID))
        currentModuleID = ModuleID
        currentSwitchID = mrow.SwitchID
        currentPortID = -1

        ModuleName = mrow.Name
        ModuleSlot() = CLng(mrow.Slot)

        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SavePort, ASPEN_Util.SaveMode.InvalidUpdate)
    End Sub
    ''' <summary>
    ''' Shows a port whose fields are all read-only except VSAN, speed and type. An unknown PortID
    ''' shows a message and leaves the mode and IDs as they were.
    ''' </summary>
    Public Sub PopulatePort(ByVal PortID As Long)
        Dim prow As FilerDataSet.FCSwitchPortRow
        prow = Me.FilerDS.FCSwitchPort.FindByPortID(CInt(PortID))
        If prow Is Nothing Then
            MessageBox.Show("Can't find FC Switch Port (" + CStr(PortID) + ")")
            Exit Sub
        End If
        Enable_Port()
        currentPortID = PortID
        currentSwitchID = prow.SwitchID
        currentModuleID = prow.ModuleID

        PortName() = prow.Name
        PortSwitchName() = Me.FilerDS.FCSwitch.FindBySwitchID(prow.SwitchID).Name
        ' A negative ModuleID has no module row to look up, so N/A is shown instead.
        If prow.ModuleID >= 0 Then
            PortModuleName() = Me.FilerDS.FCSwitchModule.FindByModuleID(prow.ModuleID).Name
        Else
            PortModuleName() = "N/A"
        End If
        PortConnectedTo() = helper.MakeConnectedItemName(prow)

        ' VSAN is editable only when helper.IsCiscoSwitch returns True for the port's switch, but
        ' the stored value is shown either way.
        NumericUpDown_VSAN.Enabled = helper.IsCiscoSwitch(prow.SwitchID)
        ' This fires ValueChanged, which marks the save button as Update. The last step of this
        ' method sets it back to InvalidUpdate, so a freshly loaded port stays unsaveable until
        ' the VSAN changes.
        VSAN = prow.VSAN

        ' A null Speed or PortType is shown as Auto.
        If prow.IsSpeedNull Then
            PortSpeed = SDS_Globals.FCPortSpeed.Auto
        Else
            PortSpeed = CType(prow.Speed, SDS_Globals.FCPortSpeed)
        End If

        If prow.IsPortTypeNull Then
            PortType = SDS_Globals.FCPortType.Auto
        Else
            PortType = CType(prow.PortType, SDS_Globals.FCPortType)
        End If

        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SavePort, ASPEN_Util.SaveMode.InvalidUpdate)
    End Sub

    ''' <summary>
    ''' Recomputes the state of the switch save button. A name already used by another switch, or a
    ''' port-count error still pending, makes it InvalidAdd or InvalidUpdate; otherwise it becomes
    ''' Add or Update, depending on whether a switch is selected.
    ''' </summary>
    Public Sub UpdateMe()
        Dim switchSame As FilerDataSet.FCSwitchRow()
        ' Apostrophes are doubled for the filter syntax. Under the default DataTable.CaseSensitive
        ' of False, SW1 and sw1 count as duplicates. For a new switch, SwitchID <> -1 excludes
        ' nothing.
        switchSame = CType(Me.FilerDS.FCSwitch.Select("Name = '" + TextBox_SwitchName.Text.Replace("'", "''") + "' AND SwitchID <> " & currentSwitchID), FilerDataSet.FCSwitchRow())

        If switchSame.Length > 0 Then
            ErrorProvider1.SetError(TextBox_SwitchName, "Duplicate Switch Name")
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddSwitch, CType(IIf(currentSwitchID < 0, ASPEN_Util.SaveMode.InvalidAdd, ASPEN_Util.SaveMode.InvalidUpdate), ASPEN_Util.SaveMode))
            Exit Sub
        End If


        ' The name error is cleared before the port check, so a port-count error on its own still
        ' blocks saving.
        ErrorProvider1.SetError(TextBox_SwitchName, "")
        If ErrorProvider1.GetError(Me.Textbox_numberOfPort).Length > 0 Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddSwitch, CType(IIf(currentSwitchID < 0, ASPEN_Util.SaveMode.InvalidAdd, ASPEN_Util.SaveMode.InvalidUpdate), ASPEN_Util.SaveMode))
            Exit Sub
        End If

        If currentSwitchID < 0 Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddSwitch, ASPEN_Util.SaveMode.Add)
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddSwitch, ASPEN_Util.SaveMode.Update)
        End If
    End Sub
    ''' <summary>
    ''' First sets the module button to Add or Update, then downgrades it to invalid if another
    ''' module of the same switch already occupies the slot.
    ''' </summary>
    Public Sub UpdateMeModule()
        Dim moduleSameSlot As FilerDataSet.FCSwitchModuleRow()

        If currentModuleID < 0 Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddModule, ASPEN_Util.SaveMode.Add)
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddModule, ASPEN_Util.SaveMode.Update)
        End If

        ' Example: editing module 7 in slot 3 of switch 5 matches any other module in slot 3 of
        ' switch 5, but never module 7 itself. For a new module, -1 excludes nothing.
        moduleSameSlot = CType(Me.FilerDS.FCSwitchModule.Select("SwitchID = " & currentSwitchID & " AND  Slot = " & ModuleSlot & " AND ModuleID <> " & currentModuleID), FilerDataSet.FCSwitchModuleRow())

        If moduleSameSlot.Length > 0 Then
            ErrorProvider1.SetError(Me.NumericUpDown_ModuleSlot, "A Module already occupies this slot")
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_AddModule, CType(IIf(currentModuleID < 0, ASPEN_Util.SaveMode.InvalidAdd, ASPEN_Util.SaveMode.InvalidUpdate), ASPEN_Util.SaveMode))
        Else
            ErrorProvider1.SetError(Me.NumericUpDown_ModuleSlot, "")
        End If

    End Sub
    Public Sub UpdateMePort()
        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SavePort, ASPEN_Util.SaveMode.Update)

    End Sub
#End Region

#Region "UI Event Handlers"

    ' FYI, access to all UI elements are listed by the objects section on the left and the events allowed for the UI element 
    '   are listed on the right side.  Under the objects section is (Base Class Events), (My User Control Name Events), and
    '   (Overridable Events). There are other options for specific events based on design.  If an event does not have a ComboBox 
    '   access directly, then add one in.

    Private Sub ComboBoxAdv_SwitchModel_selectChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAdv_SwitchModel.SelectedIndexChanged
        ' Changing the model clears the old model and port-count errors. Writing the model's
        ' FCPortCount into the port box then reruns the port validation before UpdateMe.
        If ErrorProvider1.GetError(ComboBoxAdv_SwitchModel) <> "" Then
            ErrorProvider1.SetError(ComboBoxAdv_SwitchModel, "")
        End If

        If ErrorProvider1.GetError(Textbox_numberOfPort) <> "" Then
            ErrorProvider1.SetError(Textbox_numberOfPort, "")
        End If


        ' SelectedValue is Nothing when the selection is cleared, for example after SelectedIndex
        ' is set to -1, so no lookup happens then.
        If ComboBoxAdv_SwitchModel.SelectedValue IsNot Nothing Then
            Textbox_numberOfPort.Text = SynergyDataManager.getInstance.getFCSwitch(SwitchModel()).FCPortCount
        End If
        UpdateMe()
    End Sub

    Private Sub TextBox_SwitchName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SwitchName.TextChanged
        ' Only the name's error is cleared here, so a pending port-count error remains when
        ' UpdateMe checks again.
        ErrorProvider1.SetError(TextBox_SwitchName, "")
        UpdateMe()
    End Sub

    Private Sub NumericUpDown_ModuleSlot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ModuleSlot.ValueChanged
        UpdateMeModule()
    End Sub

    ''' <summary>
    ''' An empty name or model stops with an error. For an FMC cluster switch the user must confirm,
    ''' because MakeDataRows then rewrites every switch in the cluster.
    ''' </summary>
    Private Sub Button_AddSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddSwitch.Click
        If TextBox_SwitchName.Text.Trim = String.Empty Then

            ErrorProvider1.SetError(TextBox_SwitchName, "Please input switch Name!")
            Exit Sub

        End If

        If ComboBoxAdv_SwitchModel.Text.Trim = String.Empty Then

            ErrorProvider1.SetError(ComboBoxAdv_SwitchModel, "Please select switch model!")
            Exit Sub

        End If

        If currentSwitchID > -1 Then
            If Me.FilerDS.FCSwitch.FindBySwitchID(CInt(currentSwitchID)).GetFMCLusterSwitchRows.Length > 0 Then

                If MsgBox("This is a FMC Switch. The update will apply to all the switches in the cluster!", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

            End If
        End If

        MakeDataRows()

        ' The inputs are cleared only when the button reads Add, so an edited switch stays on
        ' screen after it is saved.
        If Me.Button_AddSwitch.Text = "Add" Then
            Me.TextBox_SwitchName.Text = ""
            ' Setting SelectedIndex to -1 fires the selection handler with no SelectedValue, so
            ' the port text is not refilled.
            Me.ComboBoxAdv_SwitchModel.SelectedIndex = -1
        End If

        RaiseEvent Updated(Me, System.EventArgs.Empty)

    End Sub

    Private Sub Button_AddModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddModule.Click
        ' Only an empty module choice is rejected here; a slot conflict is shown by UpdateMeModule
        ' but does not stop the save.
        If ComboBoxAdv_SwitchModule.Text.Trim = String.Empty Then

            ErrorProvider1.SetError(ComboBoxAdv_SwitchModule, "Please select switch module!")
            Exit Sub

        End If

        MakeDataRows_Module()

        RaiseEvent Updated(Me, System.EventArgs.Empty)
    End Sub

    Private Sub NumericUpDown_VSAN_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_VSAN.ValueChanged
        UpdateMePort()
    End Sub

    ''' <summary>
    ''' The tree drives the mode: each of its events calls one Populate method, which enables the
    ''' matching group box.
    ''' </summary>
    Private Sub UserControl_FCSwtichTree1_AddModule(sender As Object, e As FCSwitchEventArgs) Handles UserControl_FCSwtichTree1.AddModule
        PopulateAndAddModule(e.ID)
    End Sub
    Private Sub UserControl_FCSwtichTree1_AddSwitch(sender As Object, e As EventArgs) Handles UserControl_FCSwtichTree1.AddSwitch
        PopulateAndAddSwitch()
    End Sub

    Private Sub UserControl_FCSwtichTree1_ShowModule(sender As Object, e As FCSwitchEventArgs) Handles UserControl_FCSwtichTree1.ShowModule
        PopulateModule(e.ID)
    End Sub

    Private Sub UserControl_FCSwtichTree1_ShowPort(sender As Object, e As FCSwitchEventArgs) Handles UserControl_FCSwtichTree1.ShowPort
        PopulatePort(e.ID)
    End Sub

    Private Sub UserControl_FCSwtichTree1_ShowSwitch(sender As Object, e As FCSwitchEventArgs) Handles UserControl_FCSwtichTree1.ShowSwitch
        PopulateSwitch(e.ID)
    End Sub

    ''' <summary>
    ''' Exactly one group box is enabled at a time.
    ''' </summary>
    Public Sub Enable_Module()

        GroupBox_Module.Enabled = True
        GroupBox_Switch.Enabled = False
        GroupBox_Port.Enabled = False

    End Sub
    Public Sub Enable_Port()

        GroupBox_Module.Enabled = False
        GroupBox_Switch.Enabled = False
        GroupBox_Port.Enabled = True

    End Sub
    ''' <summary>
    ''' Also unlocks the name box, which PopulateSwitch may lock again for a cluster switch.
    ''' </summary>
    Public Sub Enable_Switch()

        GroupBox_Module.Enabled = False
        GroupBox_Switch.Enabled = True
        GroupBox_Port.Enabled = False
        TextBox_SwitchName.ReadOnly = False

    End Sub
    'PORTS
    Private Sub Button_SavePort_Click(sender As Object, e As System.EventArgs) Handles Button_SavePort.Click

        Dim prow As FilerDataSet.FCSwitchPortRow
        ' currentPortID must have been set by PopulatePort. Only speed, type and VSAN are written.
        prow = Me.FilerDS.FCSwitchPort.FindByPortID(CInt(currentPortID))

        prow.BeginEdit()

        ' CStr of an enum yields its underlying number as text, not its name.
        prow.Speed = CStr(PortSpeed)
        prow.PortType = CStr(PortType)
        ' CShort always fits, because the VSAN control caps the value at 1024.
        prow.VSAN = CShort(VSAN)

        prow.EndEdit()
        prow.AcceptChanges()

        RaiseEvent Updated(Me, EventArgs.Empty)

    End Sub

    Private Sub Button_SwitchClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SwitchClear.Click

        ClearSwitch()

    End Sub
    ''' <summary>
    ''' Validates the port count and records the outcome only in ErrorProvider, which UpdateMe
    ''' reads. Empty text, non-numeric text or a value below 1 fails. A cluster switch needs at
    ''' least 5 ports, and once a model is chosen more than two characters fails. The model's
    ''' FCPortCount caps the value unless the switch already has modules.
    ''' </summary>
    Private Sub Textbox_numberOfPort_TextChanged(sender As Object, e As EventArgs) Handles Textbox_numberOfPort.TextChanged
        Dim error_occurred As Boolean = False
        If Textbox_numberOfPort.Text.Length = 0 Then
            ErrorProvider1.SetError(Textbox_numberOfPort, "Please input a valid number!")
            error_occurred = True
        Else
            If Not (IsNumeric(Textbox_numberOfPort.Text)) OrElse (CDbl(Textbox_numberOfPort.Text) < 1) Then
                ' Exactly "0" disables the box instead of showing a message, but still counts as
                ' an error, so the save button stays invalid.
                If Textbox_numberOfPort.Text = "0" Then
                    Textbox_numberOfPort.Enabled = False
                Else
                    Textbox_numberOfPort.Enabled = True
                    ErrorProvider1.SetError(Textbox_numberOfPort, "Please input a valid number!")
                End If
                error_occurred = True

            Else
                Textbox_numberOfPort.Enabled = True
                If currentSwitchID > -1 Then
                    If Me.FilerDS.FCSwitch.FindBySwitchID(CInt(currentSwitchID)).GetFMCLusterSwitchRows.Length > 0 Then
                        If CDbl(Textbox_numberOfPort.Text) < 5 Then
                            ErrorProvider1.SetError(Textbox_numberOfPort, "Fabric MetroCluster Switch must has at least 5 port installed. ")
                            error_occurred = True
                        End If
                    End If
                End If

                If SwitchModel.Length > 0 Then
                    ' This rejects anything from 100 upward, and also text such as 8.0, which
                    ' passes the numeric check but is three characters long.
                    If Textbox_numberOfPort.Text.Length > 2 Then
                        ErrorProvider1.SetError(Textbox_numberOfPort, "Please input a valid port number!")
                        error_occurred = True
                    Else
                        'Don't check if switch has more ports then Max porter count if the Switch has modules. Otherwise it fails.
                        Dim okToContinue As Boolean = False

                        If currentSwitchID > -1 Then
                            ' True only for an existing switch that already has modules; only then
                            ' may the count exceed the model maximum.
                            okToContinue = IIf(Me.FilerDS.FCSwitch.FindBySwitchID(CInt(currentSwitchID)).GetFCSwitchModuleRows.Length > 0, True, False)

                        End If
                        Dim maxPortCount As Object = SynergyDataManager.getInstance.getFCSwitch(SwitchModel).FCPortCount
                        ' Example: for a model with an FCPortCount of 24, entering 32 on a switch
                        ' without modules sets the maximum-ports error.
                        If CInt(Textbox_numberOfPort.Text) > maxPortCount And Not okToContinue Then
                            ErrorProvider1.SetError(Textbox_numberOfPort, SwitchModel & " only support maximum " & maxPortCount & "ports")
                            error_occurred = True
                        End If
                    End If
                End If
            End If
        End If

        ' Only a value that passes every check clears the error.
        If error_occurred = False Then
            ErrorProvider1.SetError(Textbox_numberOfPort, "")
        End If

        UpdateMe()

    End Sub

    ''' <summary>
    ''' Any switch row being deleted, not only the current one, resets the switch inputs and all
    ''' three IDs.
    ''' </summary>
    Private Sub fcSwitchTable_FCSwitchRowDeleting(sender As Object, e As FilerDataSet.FCSwitchRowChangeEvent) Handles fcSwitchTable.FCSwitchRowDeleting
        ClearSwitch()
    End Sub

    ''' <summary>
    ''' Resets the name, model and IDs, but leaves the enabled group box and the port count text as
    ''' they were.
    ''' </summary>
    Private Sub ClearSwitch()
        SwitchName = ""
        SwitchModel = ""
        currentSwitchID = -1
        currentModuleID = -1
        currentPortID = -1
    End Sub

    Private Sub ComboBoxAdv_SwitchModule_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAdv_SwitchModule.SelectedIndexChanged
        UpdateMeModule()
    End Sub

    ''' <summary>
    ''' Any module row being deleted resets currentModuleID and disables the module box.
    ''' </summary>
    Private Sub fcSwitchModuleTable_FCSwitchModuleRowDeleting(sender As Object, e As FilerDataSet.FCSwitchModuleRowChangeEvent) Handles fcSwitchModuleTable.FCSwitchModuleRowDeleting
        ClearModule()
    End Sub
#End Region

End Class
