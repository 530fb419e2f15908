Imports GaldaLor.Synergy.Data.DM

Imports SDS_Globals = CalreRix.SDS_Globals
Imports ASPEN_Util = CalreRix.ASPEN_Util
Imports SynergyDataManager = CalreRix.SynergyDataManager

Partial Public Class UserControl_Filers
	Inherits SDSBaseUserControl

#Region "Private and Public Properties"

	Private WithEvents myStorageSystemTable As CalreRix.FilerDataSet.StorageSystemDataTable

	''' <summary>
	''' The cabinet and slot properties read and write only backing fields, not the cabinet and slot
	''' controls that Populate fills, so the two can hold different values.
	''' </summary>
	Public Property PrimaryFiler_Cabinet As String
		Get
			Return primary_cab
		End Get
		Set(ByVal value As String)
			primary_cab = value
		End Set
	End Property

	Public Property PrimaryFiler_CabinetSlot As Integer
		Get
			Return primary_cab_slot
		End Get
		Set(ByVal value As Integer)
			primary_cab_slot = value
		End Set
	End Property

	Public Property PrimaryFiler_Hostname As String
		Get
			' The value is trimmed on read but written untrimmed, so spaces typed around a
			' hostname never reach callers.
			Return TextBox_Hostname.Text.Trim.ToString
		End Get
		Set(ByVal value As String)
			TextBox_Hostname.Text = value
		End Set
	End Property

	Public Property PartnerFiler_Cabinet As Integer
		Get
			Return partner_cab
		End Get
		Set(ByVal value As Integer)
			partner_cab = value
		End Set
	End Property

	Public Property PartnerFiler_CabinetSlot As Integer
		Get
			Return partner_cab_slot
		End Get
		Set(ByVal value As Integer)
			partner_cab_slot = value
		End Set
	End Property

	Public Property PartnerFiler_Hostname As String
		Get
			Return TextBox_PartnerHostname.Text.Trim.ToString
		End Get
		Set(ByVal value As String)
			TextBox_PartnerHostname.Text = value
		End Set
	End Property

	Public Property ONTAP_Version() As String
		Get
			' A real version comes straight from the combo box; the entry "Other" means the
			' free-text box holds the version instead.
			If ASPEN_Util.GetComboBoxValue(ComboBox_OntapVersion, Nothing) <> "Other" Then
				Return ASPEN_Util.GetComboBoxValue(ComboBox_OntapVersion, Nothing)
			Else
				Return TextBox_ONTAPVersion.Text.ToString.Trim
			End If
		End Get
		Set(ByVal value As String)
			' For example, a value of "8.1" that exists as a combo item is selected and the text
			' box is hidden; a value missing from the list selects "Other", shows the text box and
			' puts "8.1" in it.
			If ComboBox_OntapVersion.FindStringExact(value) > -1 Then
				ComboBox_OntapVersion.SelectedItem = value
				TextBox_ONTAPVersion.Visible = False
			Else
				ComboBox_OntapVersion.SelectedItem = "Other"
				TextBox_ONTAPVersion.Visible = True
				TextBox_ONTAPVersion.Text = value
			End If
		End Set
	End Property

	Public Property Model() As String
		Get
			' Reads the item's "Name" member rather than the displayed text.
			Return ASPEN_Util.GetComboBoxValue(Combo_Model, "Name")
		End Get
		Set(ByVal value As String)
			Try
				' A failure to select the model is passed to HandleEx, so the setter never throws
				' and the previous selection may stay in place.
				ASPEN_Util.SetComboBoxValue(Combo_Model, value)
			Catch ex As Exception
				ASPEN_Util.HandleEx(ex)
			End Try
		End Set
	End Property

	Public Property CFMode() As String
		Get
			Return ASPEN_Util.GetComboBoxValue(ComboBox_CFMode, Nothing)
		End Get
		Set(ByVal value As String)
			ASPEN_Util.SetComboBoxValue(ComboBox_CFMode, value)
		End Set
	End Property

	Public Property OnBoardFCPortMode(ByVal Port As String) As String
		Get
			' The port name is mapped to one index shared by the parallel initiator and target
			' radio button arrays.
			Dim indx As Long = CalreRix.ASPEN_Util.GetIndexFromPortName(Port)
			If Me.OnboardFC_Initiator_Radiobutton_Array(indx).Checked Then
				Return "Initiator"
			ElseIf Me.OnboardFC_Target_Radiobutton_Array(indx).Checked Then
				Return "Target"
			Else
				' Nothing means neither radio button for the port is checked, as after a cleared
				' form.
				Return Nothing
			End If
		End Get
		Set(ByVal value As String)
			Dim indx As Long = CalreRix.ASPEN_Util.GetIndexFromPortName(Port)
			If value = "Target" Then
				Me.OnboardFC_Target_Radiobutton_Array(indx).Checked = True
			ElseIf value = "Initiator" Then
				Me.OnboardFC_Initiator_Radiobutton_Array(indx).Checked = True
			Else
				' Any value other than exactly "Target" or "Initiator" leaves both radio buttons
				' unchanged and only shows a message box.
				MsgBox("Invalid FC Port Mode entered.")
			End If
		End Set
	End Property

	Public Property Clustered As Boolean
		Get
			Return CheckBox_Clustered.Checked
		End Get
		Set(ByVal value As Boolean)
			CheckBox_Clustered.Checked = value
		End Set
	End Property

	Public Property PrimaryFiler_SerialNumber() As String
		Get
			Return TextBox_PrimarySerial.Text.ToString.Trim
		End Get
		Set(ByVal value As String)
			TextBox_PrimarySerial.Text = value
		End Set
	End Property

	Public Property PartnerFiler_SerialNumber() As String
		Get
			Return TextBox_PartnerSerial.Text.ToString.Trim
		End Get
		Set(ByVal value As String)
			TextBox_PartnerSerial.Text = value
		End Set
	End Property

	Public Property SoftwareDiskOwnership() As Boolean
		Get
			Return CheckBox_SoftwareDiskOwnership.Checked
		End Get
		Set(ByVal value As Boolean)
			CheckBox_SoftwareDiskOwnership.Checked = value
		End Set
	End Property

	Public ReadOnly Property ClusterName() As String
		Get
			Dim primary As String = TextBox_Hostname.Text.Trim.ToString
			' For example, hostnames "fas1" and "fas2" give "fas1/fas2" when clustered, and only
			' "fas1" when not; the partner box is ignored for a single controller.
			If (CheckBox_Clustered.Checked) Then
				Dim partner As String = TextBox_PartnerHostname.Text.Trim.ToString
				Return primary & "/" & partner
			Else
				Return primary
			End If
		End Get
	End Property

#End Region

	''' <summary>
	''' Populates the form with existing device
	''' </summary>
	Public Sub Populate(ByVal ssDataRow As CalreRix.FilerDataSet.StorageSystemRow)

		' The flag stays True for the whole load and is reset on every return path below,
		' including the early exits.
		populating = True

#Region "DataSet Assignment and  Control Values"
		' The form is cleared first so that no value from a previously shown record survives
		' fields this record leaves empty.
		ClearForm()

		'Set the DataSet variables
		Dim filers As DataRow() = FilerDS.Filer.Select("ClusterID = " & ssDataRow.ClusterID)

		' One filer row means a single controller and two mean a pair; the first row is always
		' treated as the primary and the second as the partner.
		If filers.Length = 1 Or filers.Length = 2 Then

			Dim filer As CalreRix.FilerDataSet.FilerRow = filers(0)
			Dim platform As PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(filer.Model)

			' Without a matching platform record nothing more is loaded, so the form stays
			' cleared.
			If platform Is Nothing Then
				populating = False
				Return
			End If

			' The model list is narrowed to the default filter only when showing expired platforms
			' is switched off and this platform has an EOA date before today; this is done before
			' the model is selected below.
			If Not SDS_Globals.ASPEN_Settings("OptionShowEOAPlatforms") AndAlso Not platform.IsEOANull AndAlso platform.EOA < Today Then
				BindingSource1.Filter = DefaultModelBindingFilter
			End If

			CurrentRecordID = ssDataRow.ClusterID

			' Controllers marked as existing keep their hostname fixed on the form.
			If filer.ExistingObject Then
				TextBox_Hostname.ReadOnly = True
			Else
				TextBox_Hostname.ReadOnly = False
			End If

			' A null GaldaLorCabinet counts as true, so the cabinet goes into the numeric control;
			' otherwise it is shown as free text in the other cabinet box.
			If ssDataRow.IsGaldaLorCabinetNull OrElse ssDataRow.GaldaLorCabinet Then
				RadioButton_GaldaLorCabinet.Checked = True
				NumericUpDown_PrimaryCabinet.Value = filer.Cabinet
			Else
				RadioButton_OtherCabinet.Checked = True
				TextBox_PrimaryCabinet.Text = filer.Cabinet
			End If

			Model = filer.Model

			NumericUpDown_PrimarySlot.Value = filer.CabinetSlot
			CheckBox_Clustered.Checked = filer.Clustered
			TextBox_Hostname.Text = filer.Hostname
			CheckBox_RLM.Checked = filer.RLMInstalled

			' An empty CF mode leaves the combo as ClearForm set it; a mode that is not in the
			' list is reported and also left unselected.
			If filer.CFMode <> "" Then
				If Me.ComboBox_CFMode.Items.Contains(filer.CFMode) Then
					CFMode = filer.CFMode
				Else
					MsgBox("Can't find " & filer.CFMode & " in CFMode combobox", , "CF Mode")
				End If
			End If

			' The stored version is matched to the closest version known for the platform, and the
			' setter falls back to "Other" with free text if that version is not a combo item.
			ONTAP_Version = SynergyDataManager.getInstance.TryFindTheMostMatchedONTAPVersionInDM(platform, filer.ONTAPVersion).Version


			If Not filer.IsSerialNumberNull Then
				TextBox_PrimarySerial.Text = filer.SerialNumber
			Else
				TextBox_PrimarySerial.Text = ""
			End If

			CheckBox_SoftwareDiskOwnership.Checked = filer.SoftwareDiskOwnership

			' Licenses are loaded for the primary filer only.
			PopulateLicenses(filer.FilerID)

			If filers.Length = 2 Then
				' From here on filer refers to the partner row, and the code after this block
				' keeps using it.
				filer = filers(1)


				If filer.ExistingObject Then
					TextBox_PartnerHostname.ReadOnly = True
				Else
					TextBox_PartnerHostname.ReadOnly = False
				End If

				TextBox_PartnerHostname.Text = filer.Hostname

				' A null StrechMetroCluster value is treated as not stretched; this checkbox is
				' only set for a pair and is otherwise left as ClearForm set it.
				If Not ssDataRow.IsStrechMetroClusterNull AndAlso ssDataRow.StrechMetroCluster Then
					CheckBox_StrechMC.Checked = True
				Else
					CheckBox_StrechMC.Checked = False
				End If

				' The partner follows the primary's cabinet kind, so both controllers use either
				' the numeric or the text cabinet control.
				If ssDataRow.IsGaldaLorCabinetNull OrElse ssDataRow.GaldaLorCabinet Then
					NumericUpDown_PartnerCabinet.Value = filer.Cabinet
				Else
					TextBox_PartnerCabinet.Text = filer.Cabinet
				End If

				NumericUpDown_PartnerSlot.Value = filer.CabinetSlot

				If Not filer.IsSerialNumberNull Then
					TextBox_PartnerSerial.Text = filer.SerialNumber
				Else
					TextBox_PartnerSerial.Text = ""
				End If

			Else
				TextBox_PartnerHostname.Text = ""
				TextBox_PartnerSerial.Text = ""
			End If
#End Region

#Region "Populate Onboard FC Ports and PCI Cards by FilerID"
			' filer is the partner row for a pair and the primary row for a single controller, so
			' those are the ports and cards whose values are placed on the form.
			PopulateOnboardFCPortByFilerID(filer.FilerID)

			PopulatePCICardsByFilerID(filer.FilerID)

			' A missing embedded disk count is shown as zero drives.
			If Not ssDataRow.IsFAS2000DiskCountNull Then
				SetEmbeddedDrive(ssDataRow.FAS2000DiskCount)
			Else
				SetEmbeddedDrive(0)
			End If

			If Not ssDataRow.IsFAS2000OnboardDiskTypeNull Then
				ASPEN_Util.SetComboBoxValue(ComboBox_FAS2000_Disk, ssDataRow.FAS2000OnboardDiskType)
			End If
#End Region

#Region "Set Fabric Metro Cluster Checkbox"

			If Not ssDataRow.IsFabricMetroClusterNull AndAlso ssDataRow.FabricMetroCluster Then
				' Only the first switch linked to the fabric MetroCluster is read; its model and
				' manufacturer are kept in the form fields for later use.
				Dim FMCSwitchRow As CalreRix.FilerDataSet.FCSwitchRow = ssDataRow.GetFMCLusterSwitchRows()(0).FCSwitchRow
				mySwitchModel = FMCSwitchRow.Model
				mySwitchVendor = FMCSwitchRow.Manufacturer
				CheckBox_FabricMC.Checked = True
			Else
				CheckBox_FabricMC.Checked = False

			End If
#End Region

		Else
			' This branch is reached for zero filer rows as well as for more than two.
			MsgBox("More than one record found for primary filer")
			populating = False
			Exit Sub
		End If

		' The save button is switched to modify mode because the form now shows a stored record.
		CalreRix.ASPEN_Util.UpdateSaveButton(Me.Button_Save, CalreRix.ASPEN_Util.SaveMode.ModifyObject, "")
		populating = False

	End Sub

	''' <summary>
	''' Populates Onboard Ports to form by FilerID
	''' </summary>
	Private Sub PopulateOnboardFCPortByFilerID(ByVal id As Integer)
		' Every port of the filer is returned; ports on expansion cards are skipped by the slot
		' check below.
		Dim filerPorts As DataRow() = FilerDS.FilerPort.Select("FilerID = " & id)

		For indx As Integer = 0 To filerPorts.Length - 1

			Dim fPort As CalreRix.FilerDataSet.FilerPortRow = filerPorts(indx)

			' Slot 0 marks onboard ports; a port whose mode is neither "Initiator" nor "Target"
			' leaves its radio buttons unchanged.
			If fPort.PortType = "FC" AndAlso fPort.Slot = 0 Then 'Only Onboard Ports

				Dim portName As String = fPort.PortName
				If fPort.PortMode = "Initiator" Then
					OnboardFC_Initiator_Radiobutton_Array(ASPEN_Util.GetIndexFromPortName(portName)).Checked = True
				ElseIf fPort.PortMode = "Target" Then
					OnboardFC_Target_Radiobutton_Array(ASPEN_Util.GetIndexFromPortName(portName)).Checked = True
				End If

			End If
		Next
	End Sub

	''' <summary>
	''' Populates PCI Cards to form by FilerID
	''' </summary>
	Private Sub PopulatePCICardsByFilerID(ByVal id As Integer)
		Dim cards As DataRow() = FilerDS.PCICards.Select("FilerID = " & id)

		For indx As Integer = 0 To cards.Length - 1

			Dim card As CalreRix.FilerDataSet.PCICardsRow = cards(indx)
			Dim tmpCardDesc As String = card.CardDescription
			' Descriptions that begin with "SAS (" are rewritten to begin with "SAS Initiator (",
			' for example "SAS (4-port)" becomes "SAS Initiator (4-port)".
			If tmpCardDesc.StartsWith("SAS (") Then
				card.BeginEdit()
				card.CardDescription = tmpCardDesc.Replace("SAS (", "SAS Initiator (")
				card.EndEdit()
				' Accepting the change keeps the renamed description from showing as a pending
				' edit of the dataset.
				card.AcceptChanges()
			End If
			' The card's slot number is used directly as the index into PCI_Array to pick the
			' combo box for that slot.
			CalreRix.ASPEN_Util.SetComboBoxValue(PCI_Array(card.Slot), card.CardDescription)
		Next
	End Sub

End Class
