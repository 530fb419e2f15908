Partial Class frmAdHocCapacityVisualizer
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    Friend WithEvents gbPlatformOS As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlatform As System.Windows.Forms.Label
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cbPlatform As System.Windows.Forms.ComboBox
    Friend WithEvents gbOperationalConfigurationSelections As System.Windows.Forms.GroupBox
    Friend WithEvents lblRAIDType As System.Windows.Forms.Label
    Friend WithEvents gbCalculations As System.Windows.Forms.GroupBox
    Friend WithEvents gcKnobPctSnapShotReserve As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gbHotSpares As System.Windows.Forms.GroupBox
    Friend WithEvents gbDrivesPerRAIDGroup As System.Windows.Forms.GroupBox
    Friend WithEvents cbRAIDType As System.Windows.Forms.ComboBox
    Friend WithEvents gcLinearDrivesPerRAIDGroup As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcLinearHotSpares As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gbCapacity As System.Windows.Forms.GroupBox
    Friend WithEvents rbBase10 As System.Windows.Forms.RadioButton
    Friend WithEvents lblOSReserve As System.Windows.Forms.Label
    Friend WithEvents lblUsable As System.Windows.Forms.Label
    Friend WithEvents lblRightSized As System.Windows.Forms.Label
    Friend WithEvents gcOSFSReserve As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcUsable As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcRightSized As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents bbPrint As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents ButtonBar1 As ICreate.Controls.Bars.ButtonBar
    Friend WithEvents bbExportToXML As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents Chart1 As Dundas.Charting.WinControl.Chart
    Friend WithEvents chartCapacity As Dundas.Charting.WinControl.Chart
    Friend WithEvents cbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents clDefaultSnapshotReserve As ICreate.Controls.Bars.CommandLink
    Friend WithEvents gbDiskAllocations As System.Windows.Forms.GroupBox
    Friend WithEvents gcTotalDataDrives As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcTotalDrives As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblTotalDrives As System.Windows.Forms.Label
    Friend WithEvents lblTotalDataDrives As System.Windows.Forms.Label
    Friend WithEvents lblTotalHotSpares As System.Windows.Forms.Label
    Friend WithEvents lblTotalParityDrives As System.Windows.Forms.Label
    Friend WithEvents gcTotalParityDrives As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcTotalHotSpares As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents rbBase2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSnapshot As System.Windows.Forms.Label
    Friend WithEvents gcSnapshot As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblNet As System.Windows.Forms.Label
    Friend WithEvents gcNetUsable As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents chartCapacityAllocations As Dundas.Charting.WinControl.Chart
    Friend WithEvents chartDriveAllocations As Dundas.Charting.WinControl.Chart
    Friend WithEvents gbComputationalBase As System.Windows.Forms.GroupBox
    Friend WithEvents bbRefresh As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents bbCopyToMyPortfolio As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents lblMarketingRaw As System.Windows.Forms.Label
    Friend WithEvents gcMarketing As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents bbClone As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents tvAdHocCapacityVisualizer As System.Windows.Forms.TreeView
    Friend WithEvents tcResults As System.Windows.Forms.TabControl
    Friend WithEvents Allocations As System.Windows.Forms.TabPage
    Friend WithEvents Specifications As System.Windows.Forms.TabPage
    Friend WithEvents ButtonBar2 As ICreate.Controls.Bars.ButtonBar
    Friend WithEvents bbExpandAll As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents bbCollapseTree As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents cbEnableBCV As System.Windows.Forms.CheckBox
    Friend WithEvents gcTotalMirrorDrives As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblTotalMirrorDrives As System.Windows.Forms.Label
    Friend WithEvents gcSubTotalDrives As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblSubTotalDrives As System.Windows.Forms.Label
    Friend WithEvents Efficiency As System.Windows.Forms.TabPage
    Friend WithEvents bbCancel As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents bbResetToOriginalValues As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents lblEnableBCVLine1 As System.Windows.Forms.Label
    Friend WithEvents grpEfficiency As System.Windows.Forms.GroupBox
    Friend WithEvents chartNetUsableEfficiencyMarketing As Dundas.Charting.WinControl.Chart
    Friend WithEvents chartNetUsableEfficiencyRightSized As Dundas.Charting.WinControl.Chart
    Friend WithEvents lblPercentMarketing As System.Windows.Forms.Label
    Friend WithEvents gcNetUsableEfficiencyMarketing As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gcNetUsableEfficiencyRightSized As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblEffRightSizedNetUsable As System.Windows.Forms.Label
    Friend WithEvents lblEffMarketingNetUsable As System.Windows.Forms.Label
    Friend WithEvents lblEffMarketingSymbol As System.Windows.Forms.Label
    Friend WithEvents lblPercentRightSized As System.Windows.Forms.Label

    'Required by the Windows Form Designer: creates the controls declared in this class's pieces,
    'with the named gauge parts and chart series the code reads ("Default", "Indicator1",
    '"Marketing"...). Values that raise the form's handlers are left to Populate_Controls.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.layoutForm = New TableLayoutPanel() : Me.layoutSelections = New TableLayoutPanel()
        Me.ButtonBar1 = New ICreate.Controls.Bars.ButtonBar() : Me.ButtonBar2 = New ICreate.Controls.Bars.ButtonBar()
        Me.bbPrint = New ICreate.Controls.Bars.ButtonBarButton() : Me.bbExportToXML = New ICreate.Controls.Bars.ButtonBarButton()
        Me.bbCopyToMyPortfolio = New ICreate.Controls.Bars.ButtonBarButton() : Me.bbClone = New ICreate.Controls.Bars.ButtonBarButton()
        Me.bbRefresh = New ICreate.Controls.Bars.ButtonBarButton() : Me.bbResetToOriginalValues = New ICreate.Controls.Bars.ButtonBarButton()
        Me.bbCancel = New ICreate.Controls.Bars.ButtonBarButton() : Me.bbExpandAll = New ICreate.Controls.Bars.ButtonBarButton()
        Me.bbCollapseTree = New ICreate.Controls.Bars.ButtonBarButton()
        Me.gbPlatformOS = New GroupBox() : Me.layoutPlatformOS = New TableLayoutPanel()
        Me.lblVendor = New Label() : Me.cbVendor = New ComboBox() : Me.lblOperatingSystem = New Label() : Me.cbOperatingSystem = New ComboBox()
        Me.lblPlatform = New Label() : Me.cbPlatform = New ComboBox() : Me.lblRAIDType = New Label() : Me.cbRAIDType = New ComboBox()
        Me.labelDebug = New Label() : Me.upDownDebug = New NumericUpDown()
        Me.tcDisksPerShelf = New TabControl() : Me.tabPageExternalDisks = New TabPage() : Me.layoutDisksShelves = New TableLayoutPanel()
        Me.lblDriveType = New Label() : Me.cbDriveType = New ComboBox() : Me.lblShelfType = New Label() : Me.cbNumberOfDisksPerShelf = New ComboBox()
        Me.lblQtyShelves = New Label() : Me.cbQtyShelves = New ComboBox()
        Me.tabPageInternalDisks = New TabPage() : Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.lblInternalDriveType = New Label() : Me.cbInternalDriveType = New ComboBox() : Me.lblInternalCapacity = New Label() : Me.txtInternalCapacity = New Label()
        Me.lblNoCompatibleInternalDisksMoreInfo = New Label() : Me.btnNoCompatibleInternalDisksMoreInfo = New Button()
        Me.gbComputationalBase = New GroupBox() : Me.layoutCompBase = New TableLayoutPanel()
        Me.lblGaldaLor = New Label() : Me.rbBase2 = New RadioButton() : Me.lblSNIA = New Label() : Me.rbBase10 = New RadioButton() : Me.pbComputationalBaseHelp = New PictureBox()
        Me.gbOperationalConfigurationSelections = New GroupBox() : Me.layoutOperationalConfig = New TableLayoutPanel()
        Me.gbHotSpares = New GroupBox() : Me.layoutHotSpares = New TableLayoutPanel()
        Me.gcLinearHotSpares = New Dundas.Gauges.WinControl.GaugeContainer() : Me.nUpDnHotSpares = New NumericUpDown() : Me.clHotSpares = New ICreate.Controls.Bars.CommandLink()
        Me.gbDrivesPerRAIDGroup = New GroupBox() : Me.layoutDisksPerGroup = New TableLayoutPanel()
        Me.gcLinearDrivesPerRAIDGroup = New Dundas.Gauges.WinControl.GaugeContainer() : Me.nUpDnDrivesPerRAIDGroup = New NumericUpDown() : Me.clDrivesPerRAIDGroup = New ICreate.Controls.Bars.CommandLink()
        Me.tcSnapshotMirroring = New TabControl() : Me.Snapshot = New TabPage() : Me.layoutSnapshot = New TableLayoutPanel()
        Me.lblPctSnapShotReserve = New Label() : Me.gcKnobPctSnapShotReserve = New Dundas.Gauges.WinControl.GaugeContainer() : Me.nUpDnPctSnapShotReserve = New NumericUpDown()
        Me.Label1 = New Label() : Me.clPctSnapshotReserve = New ICreate.Controls.Bars.CommandLink() : Me.clDefaultSnapshotReserve = New ICreate.Controls.Bars.CommandLink()
        Me.Mirroring = New TabPage() : Me.layoutMirroring = New TableLayoutPanel() : Me.cbEnableBCV = New CheckBox() : Me.lblEnableBCVLine1 = New Label()
        Me.gbDiskAllocations = New GroupBox() : Me.layoutDiskAllocations = New TableLayoutPanel()
        Me.lblTotalHotSpares = New Label() : Me.gcTotalHotSpares = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.lblTotalParityDrives = New Label() : Me.gcTotalParityDrives = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.lblTotalDataDrives = New Label() : Me.gcTotalDataDrives = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.pnlDiskTotalSeparator = New Panel() : Me.lblSubTotalDrives = New Label() : Me.gcSubTotalDrives = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.pnlMirrorSeparator = New Panel() : Me.lblTotalMirrorDrives = New Label() : Me.gcTotalMirrorDrives = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.lblTotalDrives = New Label() : Me.gcTotalDrives = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.gbCalculations = New GroupBox() : Me.layoutCalculations = New TableLayoutPanel()
        Me.lblMarketingRaw = New Label() : Me.gcMarketing = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitMarketingRaw = New Label()
        Me.lblRightSized = New Label() : Me.gcRightSized = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitRightSized = New Label()
        Me.lblUsable = New Label() : Me.gcUsable = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitUsable = New Label()
        Me.lblOSReserve = New Label() : Me.gcOSFSReserve = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitSystem = New Label()
        Me.lblSnapshot = New Label() : Me.gcSnapshot = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitSmartCopy = New Label()
        Me.pnlNetUsableSeparator = New Panel() : Me.lblNet = New Label() : Me.gcNetUsable = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblUnitNetUsable = New Label()
        Me.gbCapacity = New GroupBox() : Me.layoutCapacity = New TableLayoutPanel()
        Me.chartCapacity = New Dundas.Charting.WinControl.Chart() : Me.Chart1 = New Dundas.Charting.WinControl.Chart()
        Me.tcResults = New TabControl() : Me.Allocations = New TabPage() : Me.layoutAllocations = New TableLayoutPanel()
        Me.chartDriveAllocations = New Dundas.Charting.WinControl.Chart() : Me.chartCapacityAllocations = New Dundas.Charting.WinControl.Chart()
        Me.Efficiency = New TabPage() : Me.grpEfficiency = New GroupBox() : Me.layoutEfficiency = New TableLayoutPanel()
        Me.lblPercentMarketing = New Label() : Me.gcNetUsableEfficiencyMarketing = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblEffMarketingSymbol = New Label()
        Me.chartNetUsableEfficiencyMarketing = New Dundas.Charting.WinControl.Chart() : Me.lblEffMarketingNetUsable = New Label()
        Me.lblPercentRightSized = New Label() : Me.gcNetUsableEfficiencyRightSized = New Dundas.Gauges.WinControl.GaugeContainer() : Me.lblEffRightSizedSymbol = New Label()
        Me.chartNetUsableEfficiencyRightSized = New Dundas.Charting.WinControl.Chart() : Me.lblEffRightSizedNetUsable = New Label()
        Me.Specifications = New TabPage() : Me.tvAdHocCapacityVisualizer = New TreeView()
        Me.SuspendLayout()

        ' Gauge parts and chart series first: the handlers that the settings below raise read them.
        addLinearGauge(Me.gcLinearHotSpares, 0, 20)
        addLinearGauge(Me.gcLinearDrivesPerRAIDGroup, 2, 28)
        Dim knobGauge As New Dundas.Gauges.WinControl.CircularGauge With {.Name = "Default"}
        knobGauge.Knobs.Add(New Dundas.Gauges.WinControl.Knob With {.Name = "Default", .Interactive = True, .SnappingEnabled = True, .SnappingInterval = 1.0})
        knobGauge.Scales.Add(New Dundas.Gauges.WinControl.CircularScale With {.Name = "Default", .Minimum = 0, .Maximum = 100, .Interval = 10})
        Me.gcKnobPctSnapShotReserve.CircularGauges.Add(knobGauge)
        Me.gcKnobPctSnapShotReserve.Size = New Size(90, 90)
        For Each gc As Dundas.Gauges.WinControl.GaugeContainer In {Me.gcTotalHotSpares, Me.gcTotalParityDrives, Me.gcTotalDataDrives, Me.gcSubTotalDrives, Me.gcTotalMirrorDrives, Me.gcTotalDrives}
            addIndicator(gc, 0)
        Next
        For Each gc As Dundas.Gauges.WinControl.GaugeContainer In {Me.gcMarketing, Me.gcRightSized, Me.gcUsable, Me.gcOSFSReserve, Me.gcSnapshot, Me.gcNetUsable}
            addIndicator(gc, 3)
        Next
        addIndicator(Me.gcNetUsableEfficiencyMarketing, 2)
        addIndicator(Me.gcNetUsableEfficiencyRightSized, 2)
        addSeries(Me.chartDriveAllocations, "Default", "Doughnut", "Spares", "Parity", "Data", "Mirror")
        addSeries(Me.chartCapacityAllocations, "Default", "Doughnut", "System", "(Smart) Copy", "Net Usable")
        For Each strSeries As String In {"Marketing", "Right Sized", "Usable", "System", "(Smart) Copy", "Net Usable"}
            addSeries(Me.chartCapacity, strSeries, "Column", strSeries)
        Next
        addSeries(Me.chartNetUsableEfficiencyMarketing, "Default", "Pie", "Other", "Net Usable")
        addSeries(Me.chartNetUsableEfficiencyRightSized, "Default", "Pie", "Other", "Net Usable")
        Me.Chart1.Visible = False

        ' Button bars: the actions on top, expand and collapse above the result tree.
        Me.ButtonBar1.Dock = DockStyle.Top : Me.ButtonBar1.Height = 32 : Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar2.Dock = DockStyle.Top : Me.ButtonBar2.Height = 30 : Me.ButtonBar2.Name = "ButtonBar2"
        Dim nIndex As Integer = 0
        For Each bb As ICreate.Controls.Bars.ButtonBarButton In {Me.bbPrint, Me.bbExportToXML, Me.bbCopyToMyPortfolio, Me.bbClone, Me.bbRefresh, Me.bbResetToOriginalValues, Me.bbCancel}
            bb.Index = nIndex : bb.Parent = Me.ButtonBar1 : nIndex += 1
        Next
        Me.bbPrint.Name = "bbPrint" : Me.bbPrint.Text = "Print"
        Me.bbExportToXML.Name = "bbExportToXML" : Me.bbExportToXML.Text = "Export to XML"
        Me.bbCopyToMyPortfolio.Name = "bbCopyToMyPortfolio" : Me.bbCopyToMyPortfolio.Text = "Copy to My Portfolio"
        Me.bbClone.Name = "bbClone" : Me.bbClone.Text = "Clone"
        Me.bbRefresh.Name = "bbRefresh" : Me.bbRefresh.Text = "Refresh"
        Me.bbResetToOriginalValues.Name = "bbResetToOriginalValues" : Me.bbResetToOriginalValues.Text = "Reset to Original Values"
        Me.bbCancel.Name = "bbCancel" : Me.bbCancel.Text = "Close"
        Me.bbExpandAll.Parent = Me.ButtonBar2 : Me.bbExpandAll.Name = "bbExpandAll" : Me.bbExpandAll.Text = "Expand All"
        Me.bbCollapseTree.Index = 1 : Me.bbCollapseTree.Parent = Me.ButtonBar2 : Me.bbCollapseTree.Name = "bbCollapseTree" : Me.bbCollapseTree.Text = "Collapse All"

        ' Platform and OS: vendor, operating system, platform, drives and shelves, RAID type.
        For Each cb As ComboBox In {Me.cbVendor, Me.cbOperatingSystem, Me.cbPlatform, Me.cbRAIDType, Me.cbDriveType, Me.cbNumberOfDisksPerShelf, Me.cbQtyShelves, Me.cbInternalDriveType}
            cb.DropDownStyle = ComboBoxStyle.DropDownList : cb.Width = 220
        Next
        Me.cbVendor.Name = "cbVendor" : Me.cbOperatingSystem.Name = "cbOperatingSystem" : Me.cbPlatform.Name = "cbPlatform" : Me.cbRAIDType.Name = "cbRAIDType"
        Me.cbDriveType.Name = "cbDriveType" : Me.cbNumberOfDisksPerShelf.Name = "cbNumberOfDisksPerShelf" : Me.cbQtyShelves.Name = "cbQtyShelves" : Me.cbInternalDriveType.Name = "cbInternalDriveType"
        addRow(Me.layoutDisksShelves, Me.lblDriveType, "Drive Type:", Me.cbDriveType)
        addRow(Me.layoutDisksShelves, Me.lblShelfType, "Disks per Shelf:", Me.cbNumberOfDisksPerShelf)
        addRow(Me.layoutDisksShelves, Me.lblQtyShelves, "Shelves:", Me.cbQtyShelves)
        Me.tabPageExternalDisks.Controls.Add(Me.layoutDisksShelves) : Me.tabPageExternalDisks.Text = "External Disks" : Me.tabPageExternalDisks.Name = "tabPageExternalDisks"
        addRow(Me.TableLayoutPanel1, Me.lblInternalDriveType, "Drive Type:", Me.cbInternalDriveType)
        addRow(Me.TableLayoutPanel1, Me.lblInternalCapacity, "Capacity:", Me.txtInternalCapacity)
        Me.btnNoCompatibleInternalDisksMoreInfo.Text = "More Info..." : Me.btnNoCompatibleInternalDisksMoreInfo.AutoSize = True : Me.btnNoCompatibleInternalDisksMoreInfo.Visible = False
        addRow(Me.TableLayoutPanel1, Me.lblNoCompatibleInternalDisksMoreInfo, "No disks", Me.btnNoCompatibleInternalDisksMoreInfo)
        Me.lblNoCompatibleInternalDisksMoreInfo.Visible = False
        Me.tabPageInternalDisks.Controls.Add(Me.TableLayoutPanel1) : Me.tabPageInternalDisks.Text = "Internal Disks" : Me.tabPageInternalDisks.Name = "tabPageInternalDisks"
        Me.tcDisksPerShelf.Controls.Add(Me.tabPageExternalDisks) : Me.tcDisksPerShelf.Controls.Add(Me.tabPageInternalDisks)
        Me.tcDisksPerShelf.Name = "tcDisksPerShelf" : Me.tcDisksPerShelf.Size = New Size(340, 120)
        addRow(Me.layoutPlatformOS, Me.lblVendor, "Vendor:", Me.cbVendor)
        addRow(Me.layoutPlatformOS, Me.lblOperatingSystem, "Operating System:", Me.cbOperatingSystem)
        addRow(Me.layoutPlatformOS, Me.lblPlatform, "Platform:", Me.cbPlatform)
        Me.layoutPlatformOS.Controls.Add(Me.tcDisksPerShelf, 0, Me.layoutPlatformOS.RowCount) : Me.layoutPlatformOS.SetColumnSpan(Me.tcDisksPerShelf, 2) : Me.layoutPlatformOS.RowCount += 1
        addRow(Me.layoutPlatformOS, Me.lblRAIDType, "RAID Type:", Me.cbRAIDType)
        addRow(Me.layoutPlatformOS, Me.labelDebug, "Debug:", Me.upDownDebug)
        addGroup(Me.gbPlatformOS, "Platform / OS", Me.layoutPlatformOS)

        ' Capacity units: base 2 (GaldaLor) or base 10 (SNIA).
        Me.rbBase2.Name = "rbBase2" : Me.rbBase2.Text = "Base &2" : Me.rbBase2.AutoSize = True
        Me.rbBase10.Name = "rbBase10" : Me.rbBase10.Text = "Base &10" : Me.rbBase10.AutoSize = True
        Me.pbComputationalBaseHelp.Size = New Size(24, 24) : Me.pbComputationalBaseHelp.Name = "pbComputationalBaseHelp"
        Me.layoutCompBase.Controls.Add(Me.pbComputationalBaseHelp, 0, 0) : Me.layoutCompBase.SetRowSpan(Me.pbComputationalBaseHelp, 2)
        addRow(Me.layoutCompBase, Me.lblGaldaLor, "(GaldaLor)", Me.rbBase2, 1)
        addRow(Me.layoutCompBase, Me.lblSNIA, "(SNIA)", Me.rbBase10, 1)
        addGroup(Me.gbComputationalBase, "Capacity Units", Me.layoutCompBase)
        Me.layoutSelections.Controls.Add(Me.gbPlatformOS, 0, 0) : Me.layoutSelections.Controls.Add(Me.gbComputationalBase, 0, 1)
        Me.layoutSelections.AutoSize = True : Me.layoutSelections.Name = "layoutSelections"

        ' Operational configuration: hot spares, drives per RAID group, snapshot reserve (or mirroring).
        addKnobRow(Me.layoutHotSpares, Me.gcLinearHotSpares, Me.nUpDnHotSpares, Me.clHotSpares)
        addGroup(Me.gbHotSpares, "Hot Spares", Me.layoutHotSpares)
        addKnobRow(Me.layoutDisksPerGroup, Me.gcLinearDrivesPerRAIDGroup, Me.nUpDnDrivesPerRAIDGroup, Me.clDrivesPerRAIDGroup)
        addGroup(Me.gbDrivesPerRAIDGroup, "Drives per RAID Group", Me.layoutDisksPerGroup)
        Me.lblPctSnapShotReserve.Text = "Snapshot Reserve" : Me.lblPctSnapShotReserve.AutoSize = True
        Me.layoutSnapshot.Controls.Add(Me.lblPctSnapShotReserve, 0, 0) : Me.layoutSnapshot.SetColumnSpan(Me.lblPctSnapShotReserve, 2)
        Me.layoutSnapshot.Controls.Add(Me.gcKnobPctSnapShotReserve, 0, 1) : Me.layoutSnapshot.SetColumnSpan(Me.gcKnobPctSnapShotReserve, 2)
        Me.Label1.Text = "%" : Me.Label1.AutoSize = True
        Me.layoutSnapshot.Controls.Add(Me.nUpDnPctSnapShotReserve, 0, 2) : Me.layoutSnapshot.Controls.Add(Me.Label1, 1, 2)
        Me.clPctSnapshotReserve.Text = "Enter..." : Me.clPctSnapshotReserve.Name = "clPctSnapshotReserve" : Me.clPctSnapshotReserve.AutoSize = True
        Me.clDefaultSnapshotReserve.Text = "Default" : Me.clDefaultSnapshotReserve.Name = "clDefaultSnapshotReserve" : Me.clDefaultSnapshotReserve.AutoSize = True
        Me.layoutSnapshot.Controls.Add(Me.clPctSnapshotReserve, 0, 3) : Me.layoutSnapshot.Controls.Add(Me.clDefaultSnapshotReserve, 1, 3)
        Me.layoutSnapshot.Dock = DockStyle.Fill : Me.layoutSnapshot.Name = "layoutSnapshot"
        Me.Snapshot.Controls.Add(Me.layoutSnapshot) : Me.Snapshot.Text = "Snapshot" : Me.Snapshot.Name = "Snapshot"
        Me.cbEnableBCV.Text = "Enable SnapView Mirroring" : Me.cbEnableBCV.AutoSize = True : Me.cbEnableBCV.Name = "cbEnableBCV"
        Me.lblEnableBCVLine1.Text = "(a BCV copy of all data)" : Me.lblEnableBCVLine1.AutoSize = True
        Me.layoutMirroring.Controls.Add(Me.cbEnableBCV, 0, 0) : Me.layoutMirroring.Controls.Add(Me.lblEnableBCVLine1, 0, 1)
        Me.layoutMirroring.Dock = DockStyle.Fill : Me.layoutMirroring.Name = "layoutMirroring"
        Me.Mirroring.Controls.Add(Me.layoutMirroring) : Me.Mirroring.Text = "Mirroring" : Me.Mirroring.Name = "Mirroring"
        Me.tcSnapshotMirroring.Controls.Add(Me.Snapshot) : Me.tcSnapshotMirroring.Controls.Add(Me.Mirroring)
        Me.tcSnapshotMirroring.Dock = DockStyle.Fill : Me.tcSnapshotMirroring.Name = "tcSnapshotMirroring"
        Me.layoutOperationalConfig.ColumnCount = 3
        For nColumn As Integer = 0 To 2
            Me.layoutOperationalConfig.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150.0!))
        Next
        Me.layoutOperationalConfig.Controls.Add(Me.gbHotSpares, 0, 0)
        Me.layoutOperationalConfig.Controls.Add(Me.gbDrivesPerRAIDGroup, 1, 0)
        Me.layoutOperationalConfig.Controls.Add(Me.tcSnapshotMirroring, 2, 0)
        Me.layoutOperationalConfig.Location = New Point(6, 19) : Me.layoutOperationalConfig.Size = New Size(450, 160)
        Me.layoutOperationalConfig.Name = "layoutOperationalConfig"
        Me.gbHotSpares.MinimumSize = New Size(140, 0) : Me.gbHotSpares.Dock = DockStyle.Fill : Me.gbDrivesPerRAIDGroup.Dock = DockStyle.Fill
        Me.gbOperationalConfigurationSelections.Controls.Add(Me.layoutOperationalConfig)
        Me.gbOperationalConfigurationSelections.Text = "Operational Configuration" : Me.gbOperationalConfigurationSelections.Name = "gbOperationalConfigurationSelections"
        Me.gbOperationalConfigurationSelections.Dock = DockStyle.Fill : Me.gbOperationalConfigurationSelections.MinimumSize = New Size(470, 190)

        ' Disk allocations and capacities, each count or capacity shown by its gauge.
        addRow(Me.layoutDiskAllocations, Me.lblTotalHotSpares, "Hot Spares", Me.gcTotalHotSpares)
        addRow(Me.layoutDiskAllocations, Me.lblTotalParityDrives, "Parity", Me.gcTotalParityDrives)
        addRow(Me.layoutDiskAllocations, Me.lblTotalDataDrives, "Data", Me.gcTotalDataDrives)
        addSeparator(Me.layoutDiskAllocations, Me.pnlDiskTotalSeparator)
        addRow(Me.layoutDiskAllocations, Me.lblSubTotalDrives, "Sub Total", Me.gcSubTotalDrives)
        addSeparator(Me.layoutDiskAllocations, Me.pnlMirrorSeparator)
        addRow(Me.layoutDiskAllocations, Me.lblTotalMirrorDrives, "Mirror", Me.gcTotalMirrorDrives)
        addRow(Me.layoutDiskAllocations, Me.lblTotalDrives, "Total Disks", Me.gcTotalDrives)
        addGroup(Me.gbDiskAllocations, "Disk Allocations", Me.layoutDiskAllocations)
        addRow(Me.layoutCalculations, Me.lblMarketingRaw, "Marketing (Raw)", Me.gcMarketing, 0, Me.lblUnitMarketingRaw)
        addRow(Me.layoutCalculations, Me.lblRightSized, "Right Sized", Me.gcRightSized, 0, Me.lblUnitRightSized)
        addRow(Me.layoutCalculations, Me.lblUsable, "Usable", Me.gcUsable, 0, Me.lblUnitUsable)
        addRow(Me.layoutCalculations, Me.lblOSReserve, "System", Me.gcOSFSReserve, 0, Me.lblUnitSystem)
        addRow(Me.layoutCalculations, Me.lblSnapshot, "(Smart) Copy", Me.gcSnapshot, 0, Me.lblUnitSmartCopy)
        addSeparator(Me.layoutCalculations, Me.pnlNetUsableSeparator)
        addRow(Me.layoutCalculations, Me.lblNet, "Net Usable", Me.gcNetUsable, 0, Me.lblUnitNetUsable)
        Me.lblUnitMarketingRaw.Text = "TB"
        addGroup(Me.gbCalculations, "Capacity", Me.layoutCalculations)
        Me.chartCapacity.Size = New Size(320, 200) : Me.chartCapacity.ChartAreas.Add(New Dundas.Charting.WinControl.ChartArea With {.Name = "Default"})
        Me.layoutCapacity.Controls.Add(Me.chartCapacity, 0, 0) : Me.layoutCapacity.Controls.Add(Me.Chart1, 0, 1)
        addGroup(Me.gbCapacity, "Capacity Chart", Me.layoutCapacity)

        ' Results: allocation charts, efficiency, and the specification tree saved to My Portfolio.
        Me.chartDriveAllocations.Size = New Size(260, 200) : Me.chartCapacityAllocations.Size = New Size(260, 200)
        Me.layoutAllocations.Controls.Add(Me.chartDriveAllocations, 0, 0) : Me.layoutAllocations.Controls.Add(Me.chartCapacityAllocations, 1, 0)
        Me.layoutAllocations.Dock = DockStyle.Fill : Me.layoutAllocations.Name = "layoutAllocations"
        Me.Allocations.Controls.Add(Me.layoutAllocations) : Me.Allocations.Text = "Allocations" : Me.Allocations.Name = "Allocations"
        Me.chartNetUsableEfficiencyMarketing.Size = New Size(200, 160) : Me.chartNetUsableEfficiencyRightSized.Size = New Size(200, 160)
        addRow(Me.layoutEfficiency, Me.lblPercentMarketing, "Net Usable of Marketing", Me.gcNetUsableEfficiencyMarketing, 0, Me.lblEffMarketingSymbol)
        addRow(Me.layoutEfficiency, Me.lblEffMarketingNetUsable, "", Me.chartNetUsableEfficiencyMarketing)
        addRow(Me.layoutEfficiency, Me.lblPercentRightSized, "Net Usable of Right Sized", Me.gcNetUsableEfficiencyRightSized, 0, Me.lblEffRightSizedSymbol)
        addRow(Me.layoutEfficiency, Me.lblEffRightSizedNetUsable, "", Me.chartNetUsableEfficiencyRightSized)
        Me.lblEffMarketingSymbol.Text = "%" : Me.lblEffRightSizedSymbol.Text = "%"
        addGroup(Me.grpEfficiency, "Net Usable Efficiency", Me.layoutEfficiency)
        Me.grpEfficiency.Dock = DockStyle.Fill
        Me.Efficiency.Controls.Add(Me.grpEfficiency) : Me.Efficiency.Text = "Efficiency" : Me.Efficiency.Name = "Efficiency"
        Me.tvAdHocCapacityVisualizer.Dock = DockStyle.Fill : Me.tvAdHocCapacityVisualizer.Name = "tvAdHocCapacityVisualizer"
        Me.Specifications.Controls.Add(Me.tvAdHocCapacityVisualizer) : Me.Specifications.Controls.Add(Me.ButtonBar2)
        Me.Specifications.Text = "Specifications" : Me.Specifications.Name = "Specifications"
        Me.tcResults.Controls.Add(Me.Allocations) : Me.tcResults.Controls.Add(Me.Efficiency) : Me.tcResults.Controls.Add(Me.Specifications)
        Me.tcResults.Dock = DockStyle.Fill : Me.tcResults.MinimumSize = New Size(560, 280) : Me.tcResults.Name = "tcResults"

        ' The form: selections on the left, configuration, allocations and results on the right.
        Me.layoutForm.ColumnCount = 3 : Me.layoutForm.RowCount = 3
        Me.layoutForm.Controls.Add(Me.layoutSelections, 0, 0) : Me.layoutForm.SetRowSpan(Me.layoutSelections, 2)
        Me.layoutForm.Controls.Add(Me.gbOperationalConfigurationSelections, 1, 0) : Me.layoutForm.SetColumnSpan(Me.gbOperationalConfigurationSelections, 2)
        Me.layoutForm.Controls.Add(Me.gbDiskAllocations, 1, 1) : Me.layoutForm.Controls.Add(Me.gbCalculations, 2, 1)
        Me.layoutForm.Controls.Add(Me.gbCapacity, 0, 2)
        Me.layoutForm.Controls.Add(Me.tcResults, 1, 2) : Me.layoutForm.SetColumnSpan(Me.tcResults, 2)
        Me.layoutForm.AutoScroll = True : Me.layoutForm.Dock = DockStyle.Fill : Me.layoutForm.Name = "layoutForm"
        Me.Controls.Add(Me.layoutForm)
        Me.Controls.Add(Me.ButtonBar1)
        Me.ClientSize = New Size(1100, 760)
        Me.Name = "frmAdHocCapacityVisualizer"
        Me.Text = "Ad Hoc Capacity Visualizer"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Gives gc the numeric indicator "Indicator1", showing nDecimals decimals.
    ''' </summary>
    Private Shared Sub addIndicator(ByVal gc As Dundas.Gauges.WinControl.GaugeContainer, ByVal nDecimals As Integer)
        gc.NumericIndicators.Add(New Dundas.Gauges.WinControl.NumericIndicator With {.Name = "Indicator1", .Decimals = nDecimals, .Digits = 8})
        gc.Size = New Size(110, 26)
    End Sub

    ''' <summary>
    ''' Gives gc the linear gauge "Default" with its scale "Default" (dMinimum to dMaximum) and pointer "Default".
    ''' </summary>
    Private Shared Sub addLinearGauge(ByVal gc As Dundas.Gauges.WinControl.GaugeContainer, ByVal dMinimum As Double, ByVal dMaximum As Double)
        Dim gauge As New Dundas.Gauges.WinControl.LinearGauge With {.Name = "Default"}
        gauge.Pointers.Add(New Dundas.Gauges.WinControl.LinearPointer With {.Name = "Default", .FillColor = Color.GreenYellow})
        gauge.Scales.Add(New Dundas.Gauges.WinControl.LinearScale With {.Name = "Default", .Minimum = dMinimum, .Maximum = dMaximum})
        gc.LinearGauges.Add(gauge)
        gc.Size = New Size(130, 40)
    End Sub

    ''' <summary>
    ''' Adds the series strSeries of that chart type to the chart, one point per label.
    ''' </summary>
    Private Shared Sub addSeries(ByVal chart As Dundas.Charting.WinControl.Chart, ByVal strSeries As String, ByVal strChartType As String, ByVal ParamArray astrLabels As String())
        Dim series As New Dundas.Charting.WinControl.Series With {.Name = strSeries, .ChartType = strChartType}
        For Each strLabel As String In astrLabels
            series.Points.Add(New Dundas.Charting.WinControl.DataPoint(0, 0) With {.AxisLabel = strLabel})
        Next
        chart.Series.Add(series)
        If chart.Legends.Count = 0 Then chart.Legends.Add(New Dundas.Charting.WinControl.Legend With {.Name = "Default"})
    End Sub

    ''' <summary>
    ''' Adds a row to the layout: the label with its text, the control, and an optional unit label.
    ''' </summary>
    Private Shared Sub addRow(ByVal layout As TableLayoutPanel, ByVal lbl As Label, ByVal strText As String, ByVal ctl As Control, Optional ByVal nFirstColumn As Integer = 0, Optional ByVal lblUnit As Label = Nothing)
        Dim nRow As Integer = layout.RowCount
        lbl.Text = strText : lbl.AutoSize = True : lbl.Anchor = AnchorStyles.Left
        layout.Controls.Add(lbl, nFirstColumn, nRow)
        layout.Controls.Add(ctl, nFirstColumn + 1, nRow)
        If lblUnit IsNot Nothing Then
            lblUnit.AutoSize = True : lblUnit.Anchor = AnchorStyles.Left
            layout.Controls.Add(lblUnit, nFirstColumn + 2, nRow)
        End If
        layout.RowCount = nRow + 1
        layout.ColumnCount = Math.Max(layout.ColumnCount, nFirstColumn + 3)
        layout.AutoSize = True
    End Sub

    ''' <summary>
    ''' Adds a thin line across the layout as its next row.
    ''' </summary>
    Private Shared Sub addSeparator(ByVal layout As TableLayoutPanel, ByVal pnl As Panel)
        pnl.Height = 2 : pnl.BackColor = Color.Gray : pnl.Dock = DockStyle.Fill
        layout.Controls.Add(pnl, 0, layout.RowCount)
        layout.SetColumnSpan(pnl, 3)
        layout.RowCount += 1
    End Sub

    ''' <summary>
    ''' A gauge above its number box and the link that asks for the number.
    ''' </summary>
    Private Shared Sub addKnobRow(ByVal layout As TableLayoutPanel, ByVal gc As Control, ByVal nud As NumericUpDown, ByVal cl As ICreate.Controls.Bars.CommandLink)
        cl.Text = "Enter..." : cl.AutoSize = True : nud.Width = 60
        layout.Controls.Add(gc, 0, 0) : layout.SetColumnSpan(gc, 2)
        layout.Controls.Add(nud, 0, 1) : layout.Controls.Add(cl, 1, 1)
    End Sub

    ''' <summary>
    ''' Puts the layout in the group box captioned strText, which grows to fit it.
    ''' </summary>
    Private Shared Sub addGroup(ByVal gb As GroupBox, ByVal strText As String, ByVal layout As TableLayoutPanel)
        layout.Location = New Point(6, 19)
        layout.AutoSize = True
        gb.Controls.Add(layout)
        gb.Text = strText
        gb.AutoSize = True
    End Sub
End Class
