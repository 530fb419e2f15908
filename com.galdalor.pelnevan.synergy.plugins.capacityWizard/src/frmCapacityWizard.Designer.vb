Partial Class frmCapacityWizard
    Inherits synergy.pluginAPI.SynergyForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapacityWizard))
        Dim LinearGauge1 As Dundas.Gauges.WinControl.LinearGauge = New Dundas.Gauges.WinControl.LinearGauge()
        Dim LinearPointer1 As Dundas.Gauges.WinControl.LinearPointer = New Dundas.Gauges.WinControl.LinearPointer()
        Dim LinearScale1 As Dundas.Gauges.WinControl.LinearScale = New Dundas.Gauges.WinControl.LinearScale()
        Dim InputValue1 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator1 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue2 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim ChartArea1 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea()
        Dim Legend1 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend()
        Dim Series1 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series()
        Dim DataPoint1 As Dundas.Charting.WinControl.DataPoint = New Dundas.Charting.WinControl.DataPoint(5.0R, 2.0R)
        Dim DataPoint2 As Dundas.Charting.WinControl.DataPoint = New Dundas.Charting.WinControl.DataPoint(8.0R, 8.0R)
        Dim DataPoint3 As Dundas.Charting.WinControl.DataPoint = New Dundas.Charting.WinControl.DataPoint(96.0R, 96.0R)
        Dim DataPoint4 As Dundas.Charting.WinControl.DataPoint = New Dundas.Charting.WinControl.DataPoint(0.0R, 0.0R)
        Dim NumericIndicator2 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue3 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator3 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue4 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator4 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue5 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator5 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue6 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator6 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue7 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator7 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue8 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator8 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue9 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim NumericIndicator9 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue10 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Me.lblCapacityWizardStep = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.clPreviousStep = New ICreate.Controls.Bars.CommandLink()
        Me.clNextStep = New ICreate.Controls.Bars.CommandLink()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.lblYourChoicesCheckMarkNetUsable = New System.Windows.Forms.PictureBox()
        Me.lblNetUsable = New System.Windows.Forms.Label()
        Me.lblYourChoicesNetUsable = New System.Windows.Forms.Label()
        Me.lblYourChoicesCheckMarkCapacityRequested = New System.Windows.Forms.PictureBox()
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected = New System.Windows.Forms.PictureBox()
        Me.lblYourChoicesCheckMarkPlatformSelected = New System.Windows.Forms.PictureBox()
        Me.lblDiskDriveMix = New System.Windows.Forms.Label()
        Me.lblOperatingSystem = New System.Windows.Forms.Label()
        Me.lblDiskDriveType = New System.Windows.Forms.Label()
        Me.lblYourChoicesDiskDriveTypeSelected = New System.Windows.Forms.Label()
        Me.lblPlatform = New System.Windows.Forms.Label()
        Me.lblYourChoicesPlatformSelected = New System.Windows.Forms.Label()
        Me.lblCapacity = New System.Windows.Forms.Label()
        Me.lblYourChoicesCapacityRequested = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.gbComputationalBase = New System.Windows.Forms.GroupBox()
        Me.layoutCompBase = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGaldaLor = New System.Windows.Forms.Label()
        Me.rbBase2 = New System.Windows.Forms.RadioButton()
        Me.pbComputationalBaseHelp = New System.Windows.Forms.PictureBox()
        Me.lblSNIA = New System.Windows.Forms.Label()
        Me.rbBase10 = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabControl1 = New synergy.common.TabControlEx()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbStep1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pbStep1Help1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.clStep1NextStep = New ICreate.Controls.Bars.CommandLink()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pbMagicWand = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gbStep2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pbStep2Help1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStep2 = New System.Windows.Forms.Label()
        Me.clCapacityDown = New ICreate.Controls.Bars.CommandLink()
        Me.clCapacityUp = New ICreate.Controls.Bars.CommandLink()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gcLinearCapacity = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.gcCapacity = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gbStep3 = New System.Windows.Forms.GroupBox()
        Me.pbNoDiskDrivesFoundWarning = New System.Windows.Forms.PictureBox()
        Me.lbOperatingSystems = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblMaximumDisks = New System.Windows.Forms.Label()
        Me.lblMaximumCapacity = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.pbNoPlatformFoundWarning = New System.Windows.Forms.PictureBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.pbStep3Help1 = New System.Windows.Forms.PictureBox()
        Me.lbPlatforms = New System.Windows.Forms.ListBox()
        Me.lblStep3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.gbStep4 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.gbQuantityCapacity = New System.Windows.Forms.GroupBox()
        Me.pbStep4Help2 = New System.Windows.Forms.PictureBox()
        Me.rbHigherCapacityDisks = New System.Windows.Forms.RadioButton()
        Me.rbLotsofDisks = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gbDriveType = New System.Windows.Forms.GroupBox()
        Me.pbStep4Help1 = New System.Windows.Forms.PictureBox()
        Me.rbSATADisk = New System.Windows.Forms.RadioButton()
        Me.rbSASDisk = New System.Windows.Forms.RadioButton()
        Me.rbFibreChannelDisk = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblStep4 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.gbStep5 = New System.Windows.Forms.GroupBox()
        Me.chartDriveAllocations = New Dundas.Charting.WinControl.Chart()
        Me.pbStep5Help2 = New System.Windows.Forms.PictureBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gcStep5NetUsable2 = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.gcStep5Raw2 = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.pbStep5Help1 = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.gcStep5TotalDisks = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.gcStep5SpareDisks = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.gcStep5DataDisks = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gcStep5ParityDisks = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gcStep5Raw = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gcStep5NetUsable = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStep5 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.gbStep6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.clCopyToMyPortfolio = New ICreate.Controls.Bars.CommandLink()
        Me.clPasteIntoTheAdvancedCapacityVisualizer = New ICreate.Controls.Bars.CommandLink()
        Me.clNothingDiscardResults = New ICreate.Controls.Bars.CommandLink()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.clPrintResults = New ICreate.Controls.Bars.CommandLink()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pbStep6Help1 = New System.Windows.Forms.PictureBox()
        Me.lblStep6 = New System.Windows.Forms.Label()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.clPreviousStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clNextStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.lblYourChoicesCheckMarkNetUsable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYourChoicesCheckMarkCapacityRequested, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYourChoicesCheckMarkDiskDriveTypeSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblYourChoicesCheckMarkPlatformSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbComputationalBase.SuspendLayout()
        Me.layoutCompBase.SuspendLayout()
        CType(Me.pbComputationalBaseHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbStep1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.pbStep1Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clStep1NextStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMagicWand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gbStep2.SuspendLayout()
        CType(Me.pbStep2Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clCapacityDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clCapacityUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLinearCapacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCapacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gbStep3.SuspendLayout()
        CType(Me.pbNoDiskDrivesFoundWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbNoPlatformFoundWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStep3Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.gbStep4.SuspendLayout()
        Me.gbQuantityCapacity.SuspendLayout()
        CType(Me.pbStep4Help2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDriveType.SuspendLayout()
        CType(Me.pbStep4Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.gbStep5.SuspendLayout()
        CType(Me.chartDriveAllocations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStep5Help2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5NetUsable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5Raw2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStep5Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5TotalDisks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5SpareDisks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5DataDisks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5ParityDisks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5Raw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStep5NetUsable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.gbStep6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.clCopyToMyPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clPasteIntoTheAdvancedCapacityVisualizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clNothingDiscardResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clPrintResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStep6Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCapacityWizardStep
        '
        Me.lblCapacityWizardStep.AutoSize = True
        Me.lblCapacityWizardStep.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacityWizardStep.ForeColor = System.Drawing.Color.White
        Me.lblCapacityWizardStep.Location = New System.Drawing.Point(256, 4)
        Me.lblCapacityWizardStep.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblCapacityWizardStep.Name = "lblCapacityWizardStep"
        Me.lblCapacityWizardStep.Size = New System.Drawing.Size(119, 25)
        Me.lblCapacityWizardStep.TabIndex = 11
        Me.lblCapacityWizardStep.Text = "Step 1 of 6"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 32767
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(61, 61)
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(200, 15)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "This is the title of the Wizard Page."
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(0, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(210, 15)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "This is the description of the Wizard Page."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(16, 11)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 20)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Form Size: 800,675"
        Me.Label8.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(422, 11)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(185, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Expand to: 2300,1100"
        Me.Label6.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.clPreviousStep)
        Me.GroupBox4.Controls.Add(Me.clNextStep)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 599)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(472, 63)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        '
        'clPreviousStep
        '
        Me.clPreviousStep.ForeColor = System.Drawing.Color.White
        Me.clPreviousStep.Image = CType(resources.GetObject("clPreviousStep.Image"), System.Drawing.Image)
        Me.clPreviousStep.Location = New System.Drawing.Point(10, 0)
        Me.clPreviousStep.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clPreviousStep.Name = "clPreviousStep"
        Me.clPreviousStep.Size = New System.Drawing.Size(159, 74)
        Me.clPreviousStep.TabIndex = 5
        Me.clPreviousStep.Text = "Previous Step"
        '
        'clNextStep
        '
        Me.clNextStep.ForeColor = System.Drawing.Color.White
        Me.clNextStep.Image = CType(resources.GetObject("clNextStep.Image"), System.Drawing.Image)
        Me.clNextStep.Location = New System.Drawing.Point(312, 0)
        Me.clNextStep.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clNextStep.Name = "clNextStep"
        Me.clNextStep.Size = New System.Drawing.Size(136, 74)
        Me.clNextStep.TabIndex = 6
        Me.clNextStep.Text = "Next Step"
        Me.clNextStep.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblVendor)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesCheckMarkNetUsable)
        Me.GroupBox3.Controls.Add(Me.lblNetUsable)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesNetUsable)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesCheckMarkCapacityRequested)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesCheckMarkDiskDriveTypeSelected)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesCheckMarkPlatformSelected)
        Me.GroupBox3.Controls.Add(Me.lblDiskDriveMix)
        Me.GroupBox3.Controls.Add(Me.lblOperatingSystem)
        Me.GroupBox3.Controls.Add(Me.lblDiskDriveType)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesDiskDriveTypeSelected)
        Me.GroupBox3.Controls.Add(Me.lblPlatform)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesPlatformSelected)
        Me.GroupBox3.Controls.Add(Me.lblCapacity)
        Me.GroupBox3.Controls.Add(Me.lblYourChoicesCapacityRequested)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Location = New System.Drawing.Point(506, 65)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(280, 597)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        '
        'lblVendor
        '
        Me.lblVendor.AutoSize = True
        Me.lblVendor.ForeColor = System.Drawing.Color.White
        Me.lblVendor.Location = New System.Drawing.Point(76, 172)
        Me.lblVendor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(74, 16)
        Me.lblVendor.TabIndex = 62
        Me.lblVendor.Text = "unassigned"
        Me.lblVendor.Visible = False
        '
        'lblYourChoicesCheckMarkNetUsable
        '
        Me.lblYourChoicesCheckMarkNetUsable.Image = CType(resources.GetObject("lblYourChoicesCheckMarkNetUsable.Image"), System.Drawing.Image)
        Me.lblYourChoicesCheckMarkNetUsable.Location = New System.Drawing.Point(10, 407)
        Me.lblYourChoicesCheckMarkNetUsable.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblYourChoicesCheckMarkNetUsable.Name = "lblYourChoicesCheckMarkNetUsable"
        Me.lblYourChoicesCheckMarkNetUsable.Size = New System.Drawing.Size(36, 34)
        Me.lblYourChoicesCheckMarkNetUsable.TabIndex = 61
        Me.lblYourChoicesCheckMarkNetUsable.TabStop = False
        Me.lblYourChoicesCheckMarkNetUsable.Visible = False
        '
        'lblNetUsable
        '
        Me.lblNetUsable.AutoSize = True
        Me.lblNetUsable.ForeColor = System.Drawing.Color.White
        Me.lblNetUsable.Location = New System.Drawing.Point(76, 440)
        Me.lblNetUsable.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblNetUsable.Name = "lblNetUsable"
        Me.lblNetUsable.Size = New System.Drawing.Size(74, 16)
        Me.lblNetUsable.TabIndex = 60
        Me.lblNetUsable.Text = "unassigned"
        Me.lblNetUsable.Visible = False
        '
        'lblYourChoicesNetUsable
        '
        Me.lblYourChoicesNetUsable.AutoSize = True
        Me.lblYourChoicesNetUsable.ForeColor = System.Drawing.Color.White
        Me.lblYourChoicesNetUsable.Location = New System.Drawing.Point(56, 415)
        Me.lblYourChoicesNetUsable.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblYourChoicesNetUsable.Name = "lblYourChoicesNetUsable"
        Me.lblYourChoicesNetUsable.Size = New System.Drawing.Size(76, 16)
        Me.lblYourChoicesNetUsable.TabIndex = 59
        Me.lblYourChoicesNetUsable.Text = "Net Usable:"
        Me.lblYourChoicesNetUsable.Visible = False
        '
        'lblYourChoicesCheckMarkCapacityRequested
        '
        Me.lblYourChoicesCheckMarkCapacityRequested.Image = CType(resources.GetObject("lblYourChoicesCheckMarkCapacityRequested.Image"), System.Drawing.Image)
        Me.lblYourChoicesCheckMarkCapacityRequested.Location = New System.Drawing.Point(10, 65)
        Me.lblYourChoicesCheckMarkCapacityRequested.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblYourChoicesCheckMarkCapacityRequested.Name = "lblYourChoicesCheckMarkCapacityRequested"
        Me.lblYourChoicesCheckMarkCapacityRequested.Size = New System.Drawing.Size(36, 34)
        Me.lblYourChoicesCheckMarkCapacityRequested.TabIndex = 58
        Me.lblYourChoicesCheckMarkCapacityRequested.TabStop = False
        Me.lblYourChoicesCheckMarkCapacityRequested.Visible = False
        '
        'lblYourChoicesCheckMarkDiskDriveTypeSelected
        '
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Image = CType(resources.GetObject("lblYourChoicesCheckMarkDiskDriveTypeSelected.Image"), System.Drawing.Image)
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Location = New System.Drawing.Point(10, 262)
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Name = "lblYourChoicesCheckMarkDiskDriveTypeSelected"
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Size = New System.Drawing.Size(36, 34)
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.TabIndex = 57
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.TabStop = False
        Me.lblYourChoicesCheckMarkDiskDriveTypeSelected.Visible = False
        '
        'lblYourChoicesCheckMarkPlatformSelected
        '
        Me.lblYourChoicesCheckMarkPlatformSelected.Image = CType(resources.GetObject("lblYourChoicesCheckMarkPlatformSelected.Image"), System.Drawing.Image)
        Me.lblYourChoicesCheckMarkPlatformSelected.Location = New System.Drawing.Point(10, 138)
        Me.lblYourChoicesCheckMarkPlatformSelected.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblYourChoicesCheckMarkPlatformSelected.Name = "lblYourChoicesCheckMarkPlatformSelected"
        Me.lblYourChoicesCheckMarkPlatformSelected.Size = New System.Drawing.Size(36, 34)
        Me.lblYourChoicesCheckMarkPlatformSelected.TabIndex = 56
        Me.lblYourChoicesCheckMarkPlatformSelected.TabStop = False
        Me.lblYourChoicesCheckMarkPlatformSelected.Visible = False
        '
        'lblDiskDriveMix
        '
        Me.lblDiskDriveMix.ForeColor = System.Drawing.Color.White
        Me.lblDiskDriveMix.Location = New System.Drawing.Point(76, 320)
        Me.lblDiskDriveMix.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDiskDriveMix.Name = "lblDiskDriveMix"
        Me.lblDiskDriveMix.Size = New System.Drawing.Size(194, 75)
        Me.lblDiskDriveMix.TabIndex = 55
        Me.lblDiskDriveMix.Text = "unassigned"
        Me.lblDiskDriveMix.Visible = False
        '
        'lblOperatingSystem
        '
        Me.lblOperatingSystem.AutoSize = True
        Me.lblOperatingSystem.ForeColor = System.Drawing.Color.White
        Me.lblOperatingSystem.Location = New System.Drawing.Point(76, 222)
        Me.lblOperatingSystem.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblOperatingSystem.Name = "lblOperatingSystem"
        Me.lblOperatingSystem.Size = New System.Drawing.Size(74, 16)
        Me.lblOperatingSystem.TabIndex = 52
        Me.lblOperatingSystem.Text = "unassigned"
        Me.lblOperatingSystem.Visible = False
        '
        'lblDiskDriveType
        '
        Me.lblDiskDriveType.AutoSize = True
        Me.lblDiskDriveType.ForeColor = System.Drawing.Color.White
        Me.lblDiskDriveType.Location = New System.Drawing.Point(76, 295)
        Me.lblDiskDriveType.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDiskDriveType.Name = "lblDiskDriveType"
        Me.lblDiskDriveType.Size = New System.Drawing.Size(74, 16)
        Me.lblDiskDriveType.TabIndex = 51
        Me.lblDiskDriveType.Text = "unassigned"
        Me.lblDiskDriveType.Visible = False
        '
        'lblYourChoicesDiskDriveTypeSelected
        '
        Me.lblYourChoicesDiskDriveTypeSelected.AutoSize = True
        Me.lblYourChoicesDiskDriveTypeSelected.ForeColor = System.Drawing.Color.White
        Me.lblYourChoicesDiskDriveTypeSelected.Location = New System.Drawing.Point(56, 270)
        Me.lblYourChoicesDiskDriveTypeSelected.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblYourChoicesDiskDriveTypeSelected.Name = "lblYourChoicesDiskDriveTypeSelected"
        Me.lblYourChoicesDiskDriveTypeSelected.Size = New System.Drawing.Size(156, 16)
        Me.lblYourChoicesDiskDriveTypeSelected.TabIndex = 50
        Me.lblYourChoicesDiskDriveTypeSelected.Text = "Disk Drive Type Selected:"
        Me.lblYourChoicesDiskDriveTypeSelected.Visible = False
        '
        'lblPlatform
        '
        Me.lblPlatform.AutoSize = True
        Me.lblPlatform.ForeColor = System.Drawing.Color.White
        Me.lblPlatform.Location = New System.Drawing.Point(76, 197)
        Me.lblPlatform.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(74, 16)
        Me.lblPlatform.TabIndex = 4
        Me.lblPlatform.Text = "unassigned"
        Me.lblPlatform.Visible = False
        '
        'lblYourChoicesPlatformSelected
        '
        Me.lblYourChoicesPlatformSelected.AutoSize = True
        Me.lblYourChoicesPlatformSelected.ForeColor = System.Drawing.Color.White
        Me.lblYourChoicesPlatformSelected.Location = New System.Drawing.Point(56, 146)
        Me.lblYourChoicesPlatformSelected.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblYourChoicesPlatformSelected.Name = "lblYourChoicesPlatformSelected"
        Me.lblYourChoicesPlatformSelected.Size = New System.Drawing.Size(115, 16)
        Me.lblYourChoicesPlatformSelected.TabIndex = 3
        Me.lblYourChoicesPlatformSelected.Text = "Platform Selected:"
        Me.lblYourChoicesPlatformSelected.Visible = False
        '
        'lblCapacity
        '
        Me.lblCapacity.AutoSize = True
        Me.lblCapacity.ForeColor = System.Drawing.Color.White
        Me.lblCapacity.Location = New System.Drawing.Point(76, 98)
        Me.lblCapacity.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblCapacity.Name = "lblCapacity"
        Me.lblCapacity.Size = New System.Drawing.Size(74, 16)
        Me.lblCapacity.TabIndex = 2
        Me.lblCapacity.Text = "unassigned"
        Me.lblCapacity.Visible = False
        '
        'lblYourChoicesCapacityRequested
        '
        Me.lblYourChoicesCapacityRequested.AutoSize = True
        Me.lblYourChoicesCapacityRequested.ForeColor = System.Drawing.Color.White
        Me.lblYourChoicesCapacityRequested.Location = New System.Drawing.Point(56, 73)
        Me.lblYourChoicesCapacityRequested.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblYourChoicesCapacityRequested.Name = "lblYourChoicesCapacityRequested"
        Me.lblYourChoicesCapacityRequested.Size = New System.Drawing.Size(129, 16)
        Me.lblYourChoicesCapacityRequested.TabIndex = 1
        Me.lblYourChoicesCapacityRequested.Text = "Capacity Requested:"
        Me.lblYourChoicesCapacityRequested.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(9, 22)
        Me.Label47.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(89, 16)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Your Choices:"
        '
        'gbComputationalBase
        '
        Me.gbComputationalBase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbComputationalBase.AutoSize = True
        Me.gbComputationalBase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbComputationalBase.Controls.Add(Me.layoutCompBase)
        Me.gbComputationalBase.ForeColor = System.Drawing.Color.White
        Me.gbComputationalBase.Location = New System.Drawing.Point(12, 399)
        Me.gbComputationalBase.Margin = New System.Windows.Forms.Padding(2)
        Me.gbComputationalBase.Name = "gbComputationalBase"
        Me.gbComputationalBase.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbComputationalBase.Size = New System.Drawing.Size(145, 106)
        Me.gbComputationalBase.TabIndex = 63
        Me.gbComputationalBase.TabStop = False
        Me.gbComputationalBase.Text = "Capacity Units"
        '
        'layoutCompBase
        '
        Me.layoutCompBase.AutoSize = True
        Me.layoutCompBase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.layoutCompBase.ColumnCount = 5
        Me.layoutCompBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.layoutCompBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.layoutCompBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.layoutCompBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.layoutCompBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.layoutCompBase.Controls.Add(Me.lblGaldaLor, 0, 0)
        Me.layoutCompBase.Controls.Add(Me.rbBase2, 1, 1)
        Me.layoutCompBase.Controls.Add(Me.pbComputationalBaseHelp, 0, 1)
        Me.layoutCompBase.Controls.Add(Me.lblSNIA, 0, 2)
        Me.layoutCompBase.Controls.Add(Me.rbBase10, 1, 4)
        Me.layoutCompBase.Controls.Add(Me.Label26, 2, 4)
        Me.layoutCompBase.Controls.Add(Me.Label24, 2, 1)
        Me.layoutCompBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutCompBase.Location = New System.Drawing.Point(3, 19)
        Me.layoutCompBase.Name = "layoutCompBase"
        Me.layoutCompBase.RowCount = 5
        Me.layoutCompBase.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutCompBase.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutCompBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.layoutCompBase.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutCompBase.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutCompBase.Size = New System.Drawing.Size(139, 83)
        Me.layoutCompBase.TabIndex = 47
        '
        'lblGaldaLor
        '
        Me.lblGaldaLor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGaldaLor.AutoSize = True
        Me.layoutCompBase.SetColumnSpan(Me.lblGaldaLor, 2)
        Me.lblGaldaLor.ForeColor = System.Drawing.Color.White
        Me.lblGaldaLor.Location = New System.Drawing.Point(2, 0)
        Me.lblGaldaLor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGaldaLor.Name = "lblGaldaLor"
        Me.lblGaldaLor.Size = New System.Drawing.Size(94, 16)
        Me.lblGaldaLor.TabIndex = 0
        Me.lblGaldaLor.Text = "(GaldaLor)"
        Me.lblGaldaLor.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBase2
        '
        Me.rbBase2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbBase2.AutoSize = True
        Me.rbBase2.Checked = True
        Me.rbBase2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBase2.ForeColor = System.Drawing.Color.White
        Me.rbBase2.Location = New System.Drawing.Point(26, 18)
        Me.rbBase2.Margin = New System.Windows.Forms.Padding(2)
        Me.rbBase2.Name = "rbBase2"
        Me.rbBase2.Size = New System.Drawing.Size(70, 19)
        Me.rbBase2.TabIndex = 1
        Me.rbBase2.TabStop = True
        Me.rbBase2.Text = "Base &2"
        Me.rbBase2.UseVisualStyleBackColor = True
        '
        'pbComputationalBaseHelp
        '
        Me.pbComputationalBaseHelp.Location = New System.Drawing.Point(0, 16)
        Me.pbComputationalBaseHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.pbComputationalBaseHelp.Name = "pbComputationalBaseHelp"
        Me.pbComputationalBaseHelp.Size = New System.Drawing.Size(24, 24)
        Me.pbComputationalBaseHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbComputationalBaseHelp.TabIndex = 46
        Me.pbComputationalBaseHelp.TabStop = False
        '
        'lblSNIA
        '
        Me.lblSNIA.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSNIA.AutoSize = True
        Me.layoutCompBase.SetColumnSpan(Me.lblSNIA, 2)
        Me.lblSNIA.ForeColor = System.Drawing.Color.White
        Me.lblSNIA.Location = New System.Drawing.Point(2, 42)
        Me.lblSNIA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSNIA.Name = "lblSNIA"
        Me.lblSNIA.Size = New System.Drawing.Size(94, 16)
        Me.lblSNIA.TabIndex = 2
        Me.lblSNIA.Text = "(SNIA)"
        Me.lblSNIA.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbBase10
        '
        Me.rbBase10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbBase10.AutoSize = True
        Me.rbBase10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBase10.ForeColor = System.Drawing.Color.White
        Me.rbBase10.Location = New System.Drawing.Point(26, 62)
        Me.rbBase10.Margin = New System.Windows.Forms.Padding(2)
        Me.rbBase10.Name = "rbBase10"
        Me.rbBase10.Size = New System.Drawing.Size(70, 19)
        Me.rbBase10.TabIndex = 3
        Me.rbBase10.Text = "Base &10"
        Me.rbBase10.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(101, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 23)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "(TB)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(101, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 24)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "(TiB)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(9, 68)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowTabs = True
        Me.TabControl1.Size = New System.Drawing.Size(494, 550)
        Me.TabControl1.TabIndex = 52
        Me.TabControl1.TabLabels = Nothing
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.gbStep1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(486, 521)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        '
        'gbStep1
        '
        Me.gbStep1.Controls.Add(Me.FlowLayoutPanel1)
        Me.gbStep1.Controls.Add(Me.clStep1NextStep)
        Me.gbStep1.Controls.Add(Me.Label3)
        Me.gbStep1.Controls.Add(Me.Label27)
        Me.gbStep1.Controls.Add(Me.pbMagicWand)
        Me.gbStep1.Controls.Add(Me.Label25)
        Me.gbStep1.Controls.Add(Me.Label21)
        Me.gbStep1.Location = New System.Drawing.Point(5, -3)
        Me.gbStep1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep1.Name = "gbStep1"
        Me.gbStep1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep1.Size = New System.Drawing.Size(472, 526)
        Me.gbStep1.TabIndex = 50
        Me.gbStep1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label28)
        Me.FlowLayoutPanel1.Controls.Add(Me.pbStep1Help1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(13, 351)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(450, 39)
        Me.FlowLayoutPanel1.TabIndex = 55
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Margin = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(133, 32)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "Mouse hover over this"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbStep1Help1
        '
        Me.pbStep1Help1.Image = CType(resources.GetObject("pbStep1Help1.Image"), System.Drawing.Image)
        Me.pbStep1Help1.Location = New System.Drawing.Point(143, 4)
        Me.pbStep1Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep1Help1.Name = "pbStep1Help1"
        Me.pbStep1Help1.Size = New System.Drawing.Size(24, 24)
        Me.pbStep1Help1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbStep1Help1.TabIndex = 44
        Me.pbStep1Help1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(177, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 32)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "symbol for assistance."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'clStep1NextStep
        '
        Me.clStep1NextStep.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clStep1NextStep.ForeColor = System.Drawing.Color.White
        Me.clStep1NextStep.Image = CType(resources.GetObject("clStep1NextStep.Image"), System.Drawing.Image)
        Me.clStep1NextStep.Location = New System.Drawing.Point(156, 465)
        Me.clStep1NextStep.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clStep1NextStep.Name = "clStep1NextStep"
        Me.clStep1NextStep.Size = New System.Drawing.Size(42, 42)
        Me.clStep1NextStep.TabIndex = 43
        Me.clStep1NextStep.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 22)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Step 1"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(232, 76)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(192, 89)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Get ready." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "There are 5 " & _
            "more steps."
        '
        'pbMagicWand
        '
        Me.pbMagicWand.BackColor = System.Drawing.Color.Transparent
        Me.pbMagicWand.Image = CType(resources.GetObject("pbMagicWand.Image"), System.Drawing.Image)
        Me.pbMagicWand.Location = New System.Drawing.Point(38, 26)
        Me.pbMagicWand.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbMagicWand.Name = "pbMagicWand"
        Me.pbMagicWand.Size = New System.Drawing.Size(184, 170)
        Me.pbMagicWand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbMagicWand.TabIndex = 53
        Me.pbMagicWand.TabStop = False
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(9, 444)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(454, 45)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "Use the buttons at the bottom of this wizard to navigate between the steps."
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(9, 216)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(454, 126)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "The GaldaLor Synergy Capacity Wizard will ask you a few simple questions.  The resul" & _
            "t will be a configuration that yields the desired usable capacity." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Need more help?"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.gbStep2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(486, 524)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'gbStep2
        '
        Me.gbStep2.Controls.Add(Me.gbComputationalBase)
        Me.gbStep2.Controls.Add(Me.Label18)
        Me.gbStep2.Controls.Add(Me.pbStep2Help1)
        Me.gbStep2.Controls.Add(Me.Label2)
        Me.gbStep2.Controls.Add(Me.lblStep2)
        Me.gbStep2.Controls.Add(Me.clCapacityDown)
        Me.gbStep2.Controls.Add(Me.clCapacityUp)
        Me.gbStep2.Controls.Add(Me.Label1)
        Me.gbStep2.Controls.Add(Me.gcLinearCapacity)
        Me.gbStep2.Controls.Add(Me.gcCapacity)
        Me.gbStep2.Location = New System.Drawing.Point(5, -3)
        Me.gbStep2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep2.Name = "gbStep2"
        Me.gbStep2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep2.Size = New System.Drawing.Size(472, 526)
        Me.gbStep2.TabIndex = 15
        Me.gbStep2.TabStop = False
        Me.gbStep2.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(9, 499)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(0, 16)
        Me.Label18.TabIndex = 46
        '
        'pbStep2Help1
        '
        Me.pbStep2Help1.Image = CType(resources.GetObject("pbStep2Help1.Image"), System.Drawing.Image)
        Me.pbStep2Help1.Location = New System.Drawing.Point(391, 142)
        Me.pbStep2Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep2Help1.Name = "pbStep2Help1"
        Me.pbStep2Help1.Size = New System.Drawing.Size(37, 38)
        Me.pbStep2Help1.TabIndex = 45
        Me.pbStep2Help1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(391, 184)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "TiB"
        '
        'lblStep2
        '
        Me.lblStep2.AutoSize = True
        Me.lblStep2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2.ForeColor = System.Drawing.Color.White
        Me.lblStep2.Location = New System.Drawing.Point(9, 22)
        Me.lblStep2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(48, 16)
        Me.lblStep2.TabIndex = 0
        Me.lblStep2.Text = "Step 2"
        '
        'clCapacityDown
        '
        Me.clCapacityDown.ForeColor = System.Drawing.Color.White
        Me.clCapacityDown.Image = CType(resources.GetObject("clCapacityDown.Image"), System.Drawing.Image)
        Me.clCapacityDown.Location = New System.Drawing.Point(204, 399)
        Me.clCapacityDown.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clCapacityDown.Name = "clCapacityDown"
        Me.clCapacityDown.Size = New System.Drawing.Size(120, 71)
        Me.clCapacityDown.TabIndex = 33
        Me.clCapacityDown.Text = "Decrease Capacity"
        Me.clCapacityDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'clCapacityUp
        '
        Me.clCapacityUp.ForeColor = System.Drawing.Color.White
        Me.clCapacityUp.Image = CType(resources.GetObject("clCapacityUp.Image"), System.Drawing.Image)
        Me.clCapacityUp.Location = New System.Drawing.Point(348, 399)
        Me.clCapacityUp.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clCapacityUp.Name = "clCapacityUp"
        Me.clCapacityUp.Size = New System.Drawing.Size(115, 71)
        Me.clCapacityUp.TabIndex = 32
        Me.clCapacityUp.Text = "Increase Capacity"
        Me.clCapacityUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "How much net usable capacity do you need?"
        '
        'gcLinearCapacity
        '
        Me.gcLinearCapacity.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcLinearCapacity.BackFrame.BackColor = System.Drawing.Color.Gold
        Me.gcLinearCapacity.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcLinearCapacity.BackFrame.FrameColor = System.Drawing.Color.DimGray
        Me.gcLinearCapacity.BackFrame.FrameGradientEndColor = System.Drawing.Color.Black
        Me.gcLinearCapacity.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcLinearCapacity.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.None
        Me.gcLinearCapacity.BackFrame.FrameWidth = 2.0!
        Me.gcLinearCapacity.InternalBackgroundPaint = False
        LinearGauge1.BackFrame.BackColor = System.Drawing.Color.White
        LinearGauge1.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        LinearGauge1.BackFrame.FrameColor = System.Drawing.Color.DimGray
        LinearGauge1.BackFrame.FrameGradientEndColor = System.Drawing.Color.Black
        LinearGauge1.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        LinearGauge1.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Edged
        LinearGauge1.BackFrame.FrameWidth = 4.0!
        LinearGauge1.Location.X = 0.0!
        LinearGauge1.Location.Y = 0.0!
        LinearGauge1.Name = "GalleryGauge"
        LinearGauge1.Orientation = Dundas.Gauges.WinControl.GaugeOrientation.Auto
        LinearPointer1.FillColor = System.Drawing.Color.GreenYellow
        LinearPointer1.FillGradientType = Dundas.Gauges.WinControl.GradientType.None
        LinearPointer1.Name = "Default"
        LinearPointer1.ThermometerBackColor = System.Drawing.Color.Empty
        LinearPointer1.ThermometerBackGradientEndColor = System.Drawing.Color.Empty
        LinearGauge1.Pointers.Add(LinearPointer1)
        LinearScale1.BorderWidth = 1
        LinearScale1.FillColor = System.Drawing.Color.Black
        LinearScale1.FillGradientEndColor = System.Drawing.Color.Black
        LinearScale1.Interval = 100.0R
        LinearScale1.MajorTickMark.BorderWidth = 0
        LinearScale1.MajorTickMark.FillColor = System.Drawing.Color.Black
        LinearScale1.MajorTickMark.Width = 2.0!
        LinearScale1.Maximum = 1000.0R
        LinearScale1.MinorTickMark.BorderWidth = 0
        LinearScale1.MinorTickMark.FillColor = System.Drawing.Color.Black
        LinearScale1.MinorTickMark.Width = 2.0!
        LinearScale1.Name = "Default"
        LinearScale1.Width = 3.0!
        LinearGauge1.Scales.Add(LinearScale1)
        LinearGauge1.Size.Height = 100.0!
        LinearGauge1.Size.Width = 100.0!
        Me.gcLinearCapacity.LinearGauges.Add(LinearGauge1)
        Me.gcLinearCapacity.Location = New System.Drawing.Point(10, 251)
        Me.gcLinearCapacity.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcLinearCapacity.Name = "gcLinearCapacity"
        Me.gcLinearCapacity.Size = New System.Drawing.Size(449, 140)
        Me.gcLinearCapacity.TabIndex = 31
        InputValue1.Name = "Default"
        Me.gcLinearCapacity.Values.Add(InputValue1)
        '
        'gcCapacity
        '
        Me.gcCapacity.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcCapacity.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcCapacity.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcCapacity.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcCapacity.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcCapacity.BackFrame.BorderWidth = 2
        Me.gcCapacity.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcCapacity.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcCapacity.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcCapacity.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcCapacity.BackFrame.FrameWidth = 0.0!
        Me.gcCapacity.InternalBackgroundPaint = False
        Me.gcCapacity.Location = New System.Drawing.Point(10, 119)
        Me.gcCapacity.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcCapacity.Name = "gcCapacity"
        NumericIndicator1.BackColor = System.Drawing.Color.Transparent
        NumericIndicator1.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator1.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator1.BorderWidth = 0
        NumericIndicator1.DecimalColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        NumericIndicator1.Decimals = 0
        NumericIndicator1.DigitColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        NumericIndicator1.Digits = 4
        NumericIndicator1.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator1.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator1.Location.X = 0.0!
        NumericIndicator1.Location.Y = 0.0!
        NumericIndicator1.Name = "Indicator1"
        NumericIndicator1.Parent = ""
        NumericIndicator1.ShowDecimalPoint = True
        NumericIndicator1.ShowLeadingZeros = False
        NumericIndicator1.Size.Height = 99.0!
        NumericIndicator1.Size.Width = 99.0!
        NumericIndicator1.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator1.Value = 0.0R
        Me.gcCapacity.NumericIndicators.Add(NumericIndicator1)
        Me.gcCapacity.Size = New System.Drawing.Size(371, 112)
        Me.gcCapacity.TabIndex = 30
        InputValue2.Name = "Default"
        Me.gcCapacity.Values.Add(InputValue2)
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.gbStep3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(486, 524)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        '
        'gbStep3
        '
        Me.gbStep3.Controls.Add(Me.pbNoDiskDrivesFoundWarning)
        Me.gbStep3.Controls.Add(Me.lbOperatingSystems)
        Me.gbStep3.Controls.Add(Me.GroupBox2)
        Me.gbStep3.Controls.Add(Me.pbNoPlatformFoundWarning)
        Me.gbStep3.Controls.Add(Me.Label36)
        Me.gbStep3.Controls.Add(Me.pbStep3Help1)
        Me.gbStep3.Controls.Add(Me.lbPlatforms)
        Me.gbStep3.Controls.Add(Me.lblStep3)
        Me.gbStep3.Controls.Add(Me.Label5)
        Me.gbStep3.Controls.Add(Me.Label4)
        Me.gbStep3.Location = New System.Drawing.Point(5, -3)
        Me.gbStep3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep3.Name = "gbStep3"
        Me.gbStep3.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep3.Size = New System.Drawing.Size(472, 526)
        Me.gbStep3.TabIndex = 16
        Me.gbStep3.TabStop = False
        Me.gbStep3.Visible = False
        '
        'pbNoDiskDrivesFoundWarning
        '
        Me.pbNoDiskDrivesFoundWarning.BackColor = System.Drawing.Color.Transparent
        Me.pbNoDiskDrivesFoundWarning.Image = CType(resources.GetObject("pbNoDiskDrivesFoundWarning.Image"), System.Drawing.Image)
        Me.pbNoDiskDrivesFoundWarning.Location = New System.Drawing.Point(426, 142)
        Me.pbNoDiskDrivesFoundWarning.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbNoDiskDrivesFoundWarning.Name = "pbNoDiskDrivesFoundWarning"
        Me.pbNoDiskDrivesFoundWarning.Size = New System.Drawing.Size(36, 34)
        Me.pbNoDiskDrivesFoundWarning.TabIndex = 63
        Me.pbNoDiskDrivesFoundWarning.TabStop = False
        '
        'lbOperatingSystems
        '
        Me.lbOperatingSystems.BackColor = System.Drawing.Color.White
        Me.lbOperatingSystems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOperatingSystems.FormattingEnabled = True
        Me.lbOperatingSystems.ItemHeight = 16
        Me.lbOperatingSystems.Location = New System.Drawing.Point(242, 184)
        Me.lbOperatingSystems.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lbOperatingSystems.Name = "lbOperatingSystems"
        Me.lbOperatingSystems.Size = New System.Drawing.Size(220, 210)
        Me.lbOperatingSystems.TabIndex = 62
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.lblMaximumDisks)
        Me.GroupBox2.Controls.Add(Me.lblMaximumCapacity)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(13, 424)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(449, 94)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detailed Platform Specifications"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(10, 30)
        Me.Label38.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(152, 16)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "Maximum Capacity (TB):"
        '
        'lblMaximumDisks
        '
        Me.lblMaximumDisks.AutoSize = True
        Me.lblMaximumDisks.BackColor = System.Drawing.Color.Transparent
        Me.lblMaximumDisks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaximumDisks.ForeColor = System.Drawing.Color.White
        Me.lblMaximumDisks.Location = New System.Drawing.Point(264, 52)
        Me.lblMaximumDisks.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblMaximumDisks.Name = "lblMaximumDisks"
        Me.lblMaximumDisks.Size = New System.Drawing.Size(15, 16)
        Me.lblMaximumDisks.TabIndex = 55
        Me.lblMaximumDisks.Text = "0"
        '
        'lblMaximumCapacity
        '
        Me.lblMaximumCapacity.AutoSize = True
        Me.lblMaximumCapacity.BackColor = System.Drawing.Color.Transparent
        Me.lblMaximumCapacity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaximumCapacity.ForeColor = System.Drawing.Color.White
        Me.lblMaximumCapacity.Location = New System.Drawing.Point(264, 30)
        Me.lblMaximumCapacity.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblMaximumCapacity.Name = "lblMaximumCapacity"
        Me.lblMaximumCapacity.Size = New System.Drawing.Size(15, 16)
        Me.lblMaximumCapacity.TabIndex = 58
        Me.lblMaximumCapacity.Text = "0"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(10, 55)
        Me.Label39.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(139, 16)
        Me.Label39.TabIndex = 56
        Me.Label39.Text = "Maximum Disks (Qty):"
        '
        'pbNoPlatformFoundWarning
        '
        Me.pbNoPlatformFoundWarning.BackColor = System.Drawing.Color.Transparent
        Me.pbNoPlatformFoundWarning.Image = CType(resources.GetObject("pbNoPlatformFoundWarning.Image"), System.Drawing.Image)
        Me.pbNoPlatformFoundWarning.Location = New System.Drawing.Point(196, 142)
        Me.pbNoPlatformFoundWarning.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbNoPlatformFoundWarning.Name = "pbNoPlatformFoundWarning"
        Me.pbNoPlatformFoundWarning.Size = New System.Drawing.Size(36, 34)
        Me.pbNoPlatformFoundWarning.TabIndex = 53
        Me.pbNoPlatformFoundWarning.TabStop = False
        Me.pbNoPlatformFoundWarning.Visible = False
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(238, 139)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(174, 41)
        Me.Label36.TabIndex = 61
        Me.Label36.Text = "Select an" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "operating system."
        '
        'pbStep3Help1
        '
        Me.pbStep3Help1.Image = CType(resources.GetObject("pbStep3Help1.Image"), System.Drawing.Image)
        Me.pbStep3Help1.Location = New System.Drawing.Point(155, 142)
        Me.pbStep3Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep3Help1.Name = "pbStep3Help1"
        Me.pbStep3Help1.Size = New System.Drawing.Size(37, 38)
        Me.pbStep3Help1.TabIndex = 45
        Me.pbStep3Help1.TabStop = False
        '
        'lbPlatforms
        '
        Me.lbPlatforms.BackColor = System.Drawing.Color.White
        Me.lbPlatforms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPlatforms.FormattingEnabled = True
        Me.lbPlatforms.ItemHeight = 16
        Me.lbPlatforms.Location = New System.Drawing.Point(14, 184)
        Me.lbPlatforms.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lbPlatforms.Name = "lbPlatforms"
        Me.lbPlatforms.Size = New System.Drawing.Size(220, 210)
        Me.lbPlatforms.TabIndex = 38
        '
        'lblStep3
        '
        Me.lblStep3.AutoSize = True
        Me.lblStep3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3.ForeColor = System.Drawing.Color.White
        Me.lblStep3.Location = New System.Drawing.Point(9, 22)
        Me.lblStep3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(48, 16)
        Me.lblStep3.TabIndex = 0
        Me.lblStep3.Text = "Step 3"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 73)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(453, 44)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "The following platforms support the capacity you requested in the previous step."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 142)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 38)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Select a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "platform."
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.gbStep4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(486, 524)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        '
        'gbStep4
        '
        Me.gbStep4.Controls.Add(Me.Label16)
        Me.gbStep4.Controls.Add(Me.gbQuantityCapacity)
        Me.gbStep4.Controls.Add(Me.Label15)
        Me.gbStep4.Controls.Add(Me.gbDriveType)
        Me.gbStep4.Controls.Add(Me.Label14)
        Me.gbStep4.Controls.Add(Me.lblStep4)
        Me.gbStep4.Location = New System.Drawing.Point(5, -3)
        Me.gbStep4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep4.Name = "gbStep4"
        Me.gbStep4.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep4.Size = New System.Drawing.Size(472, 526)
        Me.gbStep4.TabIndex = 17
        Me.gbStep4.TabStop = False
        Me.gbStep4.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(10, 298)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(199, 16)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "fewer disks with higher capacity?"
        '
        'gbQuantityCapacity
        '
        Me.gbQuantityCapacity.Controls.Add(Me.pbStep4Help2)
        Me.gbQuantityCapacity.Controls.Add(Me.rbHigherCapacityDisks)
        Me.gbQuantityCapacity.Controls.Add(Me.rbLotsofDisks)
        Me.gbQuantityCapacity.Location = New System.Drawing.Point(10, 326)
        Me.gbQuantityCapacity.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbQuantityCapacity.Name = "gbQuantityCapacity"
        Me.gbQuantityCapacity.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbQuantityCapacity.Size = New System.Drawing.Size(452, 84)
        Me.gbQuantityCapacity.TabIndex = 43
        Me.gbQuantityCapacity.TabStop = False
        '
        'pbStep4Help2
        '
        Me.pbStep4Help2.Image = CType(resources.GetObject("pbStep4Help2.Image"), System.Drawing.Image)
        Me.pbStep4Help2.Location = New System.Drawing.Point(405, 20)
        Me.pbStep4Help2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep4Help2.Name = "pbStep4Help2"
        Me.pbStep4Help2.Size = New System.Drawing.Size(37, 38)
        Me.pbStep4Help2.TabIndex = 45
        Me.pbStep4Help2.TabStop = False
        '
        'rbHigherCapacityDisks
        '
        Me.rbHigherCapacityDisks.AutoSize = True
        Me.rbHigherCapacityDisks.ForeColor = System.Drawing.Color.White
        Me.rbHigherCapacityDisks.Location = New System.Drawing.Point(10, 51)
        Me.rbHigherCapacityDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.rbHigherCapacityDisks.Name = "rbHigherCapacityDisks"
        Me.rbHigherCapacityDisks.Size = New System.Drawing.Size(155, 20)
        Me.rbHigherCapacityDisks.TabIndex = 1
        Me.rbHigherCapacityDisks.TabStop = True
        Me.rbHigherCapacityDisks.Text = "Higher Capacity Disks"
        Me.rbHigherCapacityDisks.UseVisualStyleBackColor = True
        '
        'rbLotsofDisks
        '
        Me.rbLotsofDisks.AutoSize = True
        Me.rbLotsofDisks.ForeColor = System.Drawing.Color.White
        Me.rbLotsofDisks.Location = New System.Drawing.Point(10, 20)
        Me.rbLotsofDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.rbLotsofDisks.Name = "rbLotsofDisks"
        Me.rbLotsofDisks.Size = New System.Drawing.Size(102, 20)
        Me.rbLotsofDisks.TabIndex = 0
        Me.rbLotsofDisks.TabStop = True
        Me.rbLotsofDisks.Text = "Lots of Disks"
        Me.rbLotsofDisks.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(10, 272)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(173, 16)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Do you want a lot of disks or"
        '
        'gbDriveType
        '
        Me.gbDriveType.Controls.Add(Me.pbStep4Help1)
        Me.gbDriveType.Controls.Add(Me.rbSATADisk)
        Me.gbDriveType.Controls.Add(Me.rbSASDisk)
        Me.gbDriveType.Controls.Add(Me.rbFibreChannelDisk)
        Me.gbDriveType.Location = New System.Drawing.Point(10, 111)
        Me.gbDriveType.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbDriveType.Name = "gbDriveType"
        Me.gbDriveType.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbDriveType.Size = New System.Drawing.Size(452, 109)
        Me.gbDriveType.TabIndex = 42
        Me.gbDriveType.TabStop = False
        '
        'pbStep4Help1
        '
        Me.pbStep4Help1.Image = CType(resources.GetObject("pbStep4Help1.Image"), System.Drawing.Image)
        Me.pbStep4Help1.Location = New System.Drawing.Point(405, 16)
        Me.pbStep4Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep4Help1.Name = "pbStep4Help1"
        Me.pbStep4Help1.Size = New System.Drawing.Size(37, 38)
        Me.pbStep4Help1.TabIndex = 45
        Me.pbStep4Help1.TabStop = False
        '
        'rbSATADisk
        '
        Me.rbSATADisk.AutoSize = True
        Me.rbSATADisk.ForeColor = System.Drawing.Color.White
        Me.rbSATADisk.Location = New System.Drawing.Point(10, 78)
        Me.rbSATADisk.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.rbSATADisk.Name = "rbSATADisk"
        Me.rbSATADisk.Size = New System.Drawing.Size(87, 20)
        Me.rbSATADisk.TabIndex = 2
        Me.rbSATADisk.TabStop = True
        Me.rbSATADisk.Text = "SATA Disk"
        Me.rbSATADisk.UseVisualStyleBackColor = True
        '
        'rbSASDisk
        '
        Me.rbSASDisk.AutoSize = True
        Me.rbSASDisk.ForeColor = System.Drawing.Color.White
        Me.rbSASDisk.Location = New System.Drawing.Point(10, 47)
        Me.rbSASDisk.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.rbSASDisk.Name = "rbSASDisk"
        Me.rbSASDisk.Size = New System.Drawing.Size(83, 20)
        Me.rbSASDisk.TabIndex = 1
        Me.rbSASDisk.TabStop = True
        Me.rbSASDisk.Text = "SAS Disk"
        Me.rbSASDisk.UseVisualStyleBackColor = True
        '
        'rbFibreChannelDisk
        '
        Me.rbFibreChannelDisk.AutoSize = True
        Me.rbFibreChannelDisk.ForeColor = System.Drawing.Color.White
        Me.rbFibreChannelDisk.Location = New System.Drawing.Point(10, 16)
        Me.rbFibreChannelDisk.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.rbFibreChannelDisk.Name = "rbFibreChannelDisk"
        Me.rbFibreChannelDisk.Size = New System.Drawing.Size(136, 20)
        Me.rbFibreChannelDisk.TabIndex = 0
        Me.rbFibreChannelDisk.TabStop = True
        Me.rbFibreChannelDisk.Text = "Fibre Channel Disk"
        Me.rbFibreChannelDisk.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(10, 73)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(284, 16)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "What kinds of disk storage do you want to use?"
        '
        'lblStep4
        '
        Me.lblStep4.AutoSize = True
        Me.lblStep4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep4.ForeColor = System.Drawing.Color.White
        Me.lblStep4.Location = New System.Drawing.Point(9, 22)
        Me.lblStep4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStep4.Name = "lblStep4"
        Me.lblStep4.Size = New System.Drawing.Size(48, 16)
        Me.lblStep4.TabIndex = 0
        Me.lblStep4.Text = "Step 4"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.gbStep5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(486, 524)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        '
        'gbStep5
        '
        Me.gbStep5.Controls.Add(Me.chartDriveAllocations)
        Me.gbStep5.Controls.Add(Me.pbStep5Help2)
        Me.gbStep5.Controls.Add(Me.Label37)
        Me.gbStep5.Controls.Add(Me.Label40)
        Me.gbStep5.Controls.Add(Me.Label23)
        Me.gbStep5.Controls.Add(Me.Label11)
        Me.gbStep5.Controls.Add(Me.gcStep5NetUsable2)
        Me.gbStep5.Controls.Add(Me.gcStep5Raw2)
        Me.gbStep5.Controls.Add(Me.pbStep5Help1)
        Me.gbStep5.Controls.Add(Me.Label32)
        Me.gbStep5.Controls.Add(Me.Label33)
        Me.gbStep5.Controls.Add(Me.gcStep5TotalDisks)
        Me.gbStep5.Controls.Add(Me.Label30)
        Me.gbStep5.Controls.Add(Me.Label31)
        Me.gbStep5.Controls.Add(Me.gcStep5SpareDisks)
        Me.gbStep5.Controls.Add(Me.Label13)
        Me.gbStep5.Controls.Add(Me.Label29)
        Me.gbStep5.Controls.Add(Me.gcStep5DataDisks)
        Me.gbStep5.Controls.Add(Me.Label19)
        Me.gbStep5.Controls.Add(Me.Label20)
        Me.gbStep5.Controls.Add(Me.gcStep5ParityDisks)
        Me.gbStep5.Controls.Add(Me.Label17)
        Me.gbStep5.Controls.Add(Me.gcStep5Raw)
        Me.gbStep5.Controls.Add(Me.Label10)
        Me.gbStep5.Controls.Add(Me.gcStep5NetUsable)
        Me.gbStep5.Controls.Add(Me.Label7)
        Me.gbStep5.Controls.Add(Me.lblStep5)
        Me.gbStep5.Location = New System.Drawing.Point(5, -3)
        Me.gbStep5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep5.Name = "gbStep5"
        Me.gbStep5.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep5.Size = New System.Drawing.Size(472, 526)
        Me.gbStep5.TabIndex = 18
        Me.gbStep5.TabStop = False
        Me.gbStep5.Visible = False
        '
        'chartDriveAllocations
        '
        Me.chartDriveAllocations.BackColor = System.Drawing.Color.Transparent
        Me.chartDriveAllocations.BorderLineColor = System.Drawing.Color.Transparent
        Me.chartDriveAllocations.BorderSkin.FrameBackColor = System.Drawing.Color.Transparent
        Me.chartDriveAllocations.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.LightBlue
        Me.chartDriveAllocations.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        ChartArea1.Area3DStyle.Enable3D = True
        ChartArea1.Area3DStyle.Light = Dundas.Charting.WinControl.LightStyle.Realistic
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea1.AxisX.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea1.AxisY.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        ChartArea1.Name = "Default"
        Me.chartDriveAllocations.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.Transparent
        Legend1.BorderColor = System.Drawing.Color.Transparent
        Legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend1.FontColor = System.Drawing.Color.White
        Legend1.Name = "Default"
        Legend1.ShadowColor = System.Drawing.Color.Transparent
        Legend1.ShadowOffset = 2
        Me.chartDriveAllocations.Legends.Add(Legend1)
        Me.chartDriveAllocations.Location = New System.Drawing.Point(320, 22)
        Me.chartDriveAllocations.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.chartDriveAllocations.Name = "chartDriveAllocations"
        Me.chartDriveAllocations.Palette = Dundas.Charting.WinControl.ChartColorPalette.Custom
        Me.chartDriveAllocations.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.Pink, System.Drawing.Color.CornflowerBlue, System.Drawing.Color.PaleGreen, System.Drawing.Color.PaleTurquoise}
        Series1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series1.ChartType = "Doughnut"
        Series1.Name = "Default"
        DataPoint1.AxisLabel = "Spares"
        DataPoint2.AxisLabel = "Parity"
        DataPoint3.AxisLabel = "Data"
        DataPoint4.AxisLabel = "Mirror"
        DataPoint4.Empty = True
        DataPoint4.ShowInLegend = True
        DataPoint4.ShowLabelAsValue = True
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.ShadowOffset = 2
        Series1.ShowLabelAsValue = True
        Me.chartDriveAllocations.Series.Add(Series1)
        Me.chartDriveAllocations.Size = New System.Drawing.Size(142, 346)
        Me.chartDriveAllocations.TabIndex = 67
        Me.chartDriveAllocations.Text = "Disk Allocations"
        '
        'pbStep5Help2
        '
        Me.pbStep5Help2.Image = CType(resources.GetObject("pbStep5Help2.Image"), System.Drawing.Image)
        Me.pbStep5Help2.Location = New System.Drawing.Point(390, 376)
        Me.pbStep5Help2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep5Help2.Name = "pbStep5Help2"
        Me.pbStep5Help2.Size = New System.Drawing.Size(37, 38)
        Me.pbStep5Help2.TabIndex = 61
        Me.pbStep5Help2.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(420, 430)
        Me.Label37.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(0, 16)
        Me.Label37.TabIndex = 66
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(420, 484)
        Me.Label40.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(0, 16)
        Me.Label40.TabIndex = 65
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(305, 395)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "Base 2 (TiB)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(168, 395)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 16)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "Base 10 (TB)"
        '
        'gcStep5NetUsable2
        '
        Me.gcStep5NetUsable2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5NetUsable2.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5NetUsable2.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5NetUsable2.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5NetUsable2.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5NetUsable2.BackFrame.BorderWidth = 2
        Me.gcStep5NetUsable2.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5NetUsable2.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5NetUsable2.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5NetUsable2.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5NetUsable2.BackFrame.FrameWidth = 0.0!
        Me.gcStep5NetUsable2.InternalBackgroundPaint = False
        Me.gcStep5NetUsable2.Location = New System.Drawing.Point(280, 472)
        Me.gcStep5NetUsable2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5NetUsable2.Name = "gcStep5NetUsable2"
        NumericIndicator2.BackColor = System.Drawing.Color.Transparent
        NumericIndicator2.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator2.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator2.BorderWidth = 0
        NumericIndicator2.DecimalColor = System.Drawing.Color.White
        NumericIndicator2.Decimals = 3
        NumericIndicator2.DigitColor = System.Drawing.Color.White
        NumericIndicator2.Digits = 8
        NumericIndicator2.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator2.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator2.Location.X = 0.0!
        NumericIndicator2.Location.Y = 0.0!
        NumericIndicator2.Name = "Indicator1"
        NumericIndicator2.Parent = ""
        NumericIndicator2.ShowDecimalPoint = True
        NumericIndicator2.ShowLeadingZeros = False
        NumericIndicator2.Size.Height = 99.0!
        NumericIndicator2.Size.Width = 99.0!
        NumericIndicator2.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator2.Value = 0.0R
        Me.gcStep5NetUsable2.NumericIndicators.Add(NumericIndicator2)
        Me.gcStep5NetUsable2.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5NetUsable2.TabIndex = 62
        InputValue3.Name = "Default"
        Me.gcStep5NetUsable2.Values.Add(InputValue3)
        '
        'gcStep5Raw2
        '
        Me.gcStep5Raw2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5Raw2.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5Raw2.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5Raw2.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5Raw2.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5Raw2.BackFrame.BorderWidth = 2
        Me.gcStep5Raw2.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5Raw2.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5Raw2.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5Raw2.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5Raw2.BackFrame.FrameWidth = 0.0!
        Me.gcStep5Raw2.InternalBackgroundPaint = False
        Me.gcStep5Raw2.Location = New System.Drawing.Point(280, 418)
        Me.gcStep5Raw2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5Raw2.Name = "gcStep5Raw2"
        NumericIndicator3.BackColor = System.Drawing.Color.Transparent
        NumericIndicator3.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator3.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator3.BorderWidth = 0
        NumericIndicator3.DecimalColor = System.Drawing.Color.White
        NumericIndicator3.Decimals = 3
        NumericIndicator3.DigitColor = System.Drawing.Color.White
        NumericIndicator3.Digits = 8
        NumericIndicator3.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator3.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator3.Location.X = 0.0!
        NumericIndicator3.Location.Y = 0.0!
        NumericIndicator3.Name = "Indicator1"
        NumericIndicator3.Parent = ""
        NumericIndicator3.ShowDecimalPoint = True
        NumericIndicator3.ShowLeadingZeros = False
        NumericIndicator3.Size.Height = 99.0!
        NumericIndicator3.Size.Width = 99.0!
        NumericIndicator3.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator3.Value = 0.0R
        Me.gcStep5Raw2.NumericIndicators.Add(NumericIndicator3)
        Me.gcStep5Raw2.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5Raw2.TabIndex = 61
        InputValue4.Name = "Default"
        Me.gcStep5Raw2.Values.Add(InputValue4)
        '
        'pbStep5Help1
        '
        Me.pbStep5Help1.Image = CType(resources.GetObject("pbStep5Help1.Image"), System.Drawing.Image)
        Me.pbStep5Help1.Location = New System.Drawing.Point(229, 73)
        Me.pbStep5Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep5Help1.Name = "pbStep5Help1"
        Me.pbStep5Help1.Size = New System.Drawing.Size(37, 38)
        Me.pbStep5Help1.TabIndex = 60
        Me.pbStep5Help1.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(10, 328)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 16)
        Me.Label32.TabIndex = 59
        Me.Label32.Text = "Total Disks"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(276, 328)
        Me.Label33.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 16)
        Me.Label33.TabIndex = 58
        Me.Label33.Text = "Qty"
        '
        'gcStep5TotalDisks
        '
        Me.gcStep5TotalDisks.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5TotalDisks.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5TotalDisks.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5TotalDisks.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5TotalDisks.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5TotalDisks.BackFrame.BorderWidth = 2
        Me.gcStep5TotalDisks.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5TotalDisks.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5TotalDisks.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5TotalDisks.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5TotalDisks.BackFrame.FrameWidth = 0.0!
        Me.gcStep5TotalDisks.InternalBackgroundPaint = False
        Me.gcStep5TotalDisks.Location = New System.Drawing.Point(136, 317)
        Me.gcStep5TotalDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5TotalDisks.Name = "gcStep5TotalDisks"
        NumericIndicator4.BackColor = System.Drawing.Color.Transparent
        NumericIndicator4.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator4.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator4.BorderWidth = 0
        NumericIndicator4.DecimalColor = System.Drawing.Color.Gold
        NumericIndicator4.Decimals = 0
        NumericIndicator4.DigitColor = System.Drawing.Color.Gold
        NumericIndicator4.Digits = 5
        NumericIndicator4.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator4.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator4.Location.X = 0.0!
        NumericIndicator4.Location.Y = 0.0!
        NumericIndicator4.Name = "Indicator1"
        NumericIndicator4.Parent = ""
        NumericIndicator4.ShowDecimalPoint = True
        NumericIndicator4.ShowLeadingZeros = False
        NumericIndicator4.Size.Height = 99.0!
        NumericIndicator4.Size.Width = 99.0!
        NumericIndicator4.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator4.Value = 0.0R
        Me.gcStep5TotalDisks.NumericIndicators.Add(NumericIndicator4)
        Me.gcStep5TotalDisks.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5TotalDisks.TabIndex = 57
        InputValue5.Name = "Default"
        Me.gcStep5TotalDisks.Values.Add(InputValue5)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(10, 165)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 16)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Spare Disks"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(274, 165)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 16)
        Me.Label31.TabIndex = 55
        Me.Label31.Text = "Qty"
        '
        'gcStep5SpareDisks
        '
        Me.gcStep5SpareDisks.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5SpareDisks.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5SpareDisks.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5SpareDisks.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5SpareDisks.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5SpareDisks.BackFrame.BorderWidth = 2
        Me.gcStep5SpareDisks.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5SpareDisks.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5SpareDisks.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5SpareDisks.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5SpareDisks.BackFrame.FrameWidth = 0.0!
        Me.gcStep5SpareDisks.InternalBackgroundPaint = False
        Me.gcStep5SpareDisks.Location = New System.Drawing.Point(134, 155)
        Me.gcStep5SpareDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5SpareDisks.Name = "gcStep5SpareDisks"
        NumericIndicator5.BackColor = System.Drawing.Color.Transparent
        NumericIndicator5.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator5.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator5.BorderWidth = 0
        NumericIndicator5.DecimalColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        NumericIndicator5.Decimals = 0
        NumericIndicator5.DigitColor = System.Drawing.Color.Pink
        NumericIndicator5.Digits = 5
        NumericIndicator5.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator5.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator5.Location.X = 0.0!
        NumericIndicator5.Location.Y = 0.0!
        NumericIndicator5.Name = "Indicator1"
        NumericIndicator5.Parent = ""
        NumericIndicator5.ShowDecimalPoint = True
        NumericIndicator5.ShowLeadingZeros = False
        NumericIndicator5.Size.Height = 99.0!
        NumericIndicator5.Size.Width = 99.0!
        NumericIndicator5.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator5.Value = 0.0R
        Me.gcStep5SpareDisks.NumericIndicators.Add(NumericIndicator5)
        Me.gcStep5SpareDisks.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5SpareDisks.TabIndex = 54
        InputValue6.Name = "Default"
        Me.gcStep5SpareDisks.Values.Add(InputValue6)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(10, 274)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Data Disks"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(276, 274)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 16)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Qty"
        '
        'gcStep5DataDisks
        '
        Me.gcStep5DataDisks.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5DataDisks.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5DataDisks.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5DataDisks.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5DataDisks.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5DataDisks.BackFrame.BorderWidth = 2
        Me.gcStep5DataDisks.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5DataDisks.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5DataDisks.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5DataDisks.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5DataDisks.BackFrame.FrameWidth = 0.0!
        Me.gcStep5DataDisks.InternalBackgroundPaint = False
        Me.gcStep5DataDisks.Location = New System.Drawing.Point(136, 263)
        Me.gcStep5DataDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5DataDisks.Name = "gcStep5DataDisks"
        NumericIndicator6.BackColor = System.Drawing.Color.Transparent
        NumericIndicator6.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator6.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator6.BorderWidth = 0
        NumericIndicator6.DecimalColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        NumericIndicator6.Decimals = 0
        NumericIndicator6.DigitColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        NumericIndicator6.Digits = 5
        NumericIndicator6.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator6.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator6.Location.X = 0.0!
        NumericIndicator6.Location.Y = 0.0!
        NumericIndicator6.Name = "Indicator1"
        NumericIndicator6.Parent = ""
        NumericIndicator6.ShowDecimalPoint = True
        NumericIndicator6.ShowLeadingZeros = False
        NumericIndicator6.Size.Height = 99.0!
        NumericIndicator6.Size.Width = 99.0!
        NumericIndicator6.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator6.Value = 0.0R
        Me.gcStep5DataDisks.NumericIndicators.Add(NumericIndicator6)
        Me.gcStep5DataDisks.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5DataDisks.TabIndex = 51
        InputValue7.Name = "Default"
        Me.gcStep5DataDisks.Values.Add(InputValue7)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(10, 220)
        Me.Label19.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 16)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "Parity Disks"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(276, 220)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 16)
        Me.Label20.TabIndex = 49
        Me.Label20.Text = "Qty"
        '
        'gcStep5ParityDisks
        '
        Me.gcStep5ParityDisks.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5ParityDisks.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5ParityDisks.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5ParityDisks.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5ParityDisks.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5ParityDisks.BackFrame.BorderWidth = 2
        Me.gcStep5ParityDisks.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5ParityDisks.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5ParityDisks.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5ParityDisks.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5ParityDisks.BackFrame.FrameWidth = 0.0!
        Me.gcStep5ParityDisks.InternalBackgroundPaint = False
        Me.gcStep5ParityDisks.Location = New System.Drawing.Point(136, 209)
        Me.gcStep5ParityDisks.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5ParityDisks.Name = "gcStep5ParityDisks"
        NumericIndicator7.BackColor = System.Drawing.Color.Transparent
        NumericIndicator7.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator7.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator7.BorderWidth = 0
        NumericIndicator7.DecimalColor = System.Drawing.Color.Cyan
        NumericIndicator7.Decimals = 0
        NumericIndicator7.DigitColor = System.Drawing.Color.Cyan
        NumericIndicator7.Digits = 5
        NumericIndicator7.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator7.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator7.Location.X = 0.0!
        NumericIndicator7.Location.Y = 0.0!
        NumericIndicator7.Name = "Indicator1"
        NumericIndicator7.Parent = ""
        NumericIndicator7.ShowDecimalPoint = True
        NumericIndicator7.ShowLeadingZeros = False
        NumericIndicator7.Size.Height = 99.0!
        NumericIndicator7.Size.Width = 99.0!
        NumericIndicator7.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator7.Value = 0.0R
        Me.gcStep5ParityDisks.NumericIndicators.Add(NumericIndicator7)
        Me.gcStep5ParityDisks.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5ParityDisks.TabIndex = 48
        InputValue8.Name = "Default"
        Me.gcStep5ParityDisks.Values.Add(InputValue8)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(10, 430)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 16)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Marketing Raw"
        '
        'gcStep5Raw
        '
        Me.gcStep5Raw.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5Raw.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5Raw.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5Raw.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5Raw.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5Raw.BackFrame.BorderWidth = 2
        Me.gcStep5Raw.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5Raw.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5Raw.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5Raw.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5Raw.BackFrame.FrameWidth = 0.0!
        Me.gcStep5Raw.InternalBackgroundPaint = False
        Me.gcStep5Raw.Location = New System.Drawing.Point(136, 418)
        Me.gcStep5Raw.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5Raw.Name = "gcStep5Raw"
        NumericIndicator8.BackColor = System.Drawing.Color.Transparent
        NumericIndicator8.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator8.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator8.BorderWidth = 0
        NumericIndicator8.DecimalColor = System.Drawing.Color.White
        NumericIndicator8.Decimals = 3
        NumericIndicator8.DigitColor = System.Drawing.Color.White
        NumericIndicator8.Digits = 8
        NumericIndicator8.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator8.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator8.Location.X = 0.0!
        NumericIndicator8.Location.Y = 0.0!
        NumericIndicator8.Name = "Indicator1"
        NumericIndicator8.Parent = ""
        NumericIndicator8.ShowDecimalPoint = True
        NumericIndicator8.ShowLeadingZeros = False
        NumericIndicator8.Size.Height = 99.0!
        NumericIndicator8.Size.Width = 99.0!
        NumericIndicator8.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator8.Value = 0.0R
        Me.gcStep5Raw.NumericIndicators.Add(NumericIndicator8)
        Me.gcStep5Raw.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5Raw.TabIndex = 44
        InputValue9.Name = "Default"
        Me.gcStep5Raw.Values.Add(InputValue9)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(10, 484)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Net Usable"
        '
        'gcStep5NetUsable
        '
        Me.gcStep5NetUsable.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gcStep5NetUsable.BackFrame.BackColor = System.Drawing.Color.Black
        Me.gcStep5NetUsable.BackFrame.BackGradientEndColor = System.Drawing.Color.White
        Me.gcStep5NetUsable.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5NetUsable.BackFrame.BorderColor = System.Drawing.Color.Gainsboro
        Me.gcStep5NetUsable.BackFrame.BorderWidth = 2
        Me.gcStep5NetUsable.BackFrame.FrameColor = System.Drawing.Color.DarkGray
        Me.gcStep5NetUsable.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.gcStep5NetUsable.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gcStep5NetUsable.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gcStep5NetUsable.BackFrame.FrameWidth = 0.0!
        Me.gcStep5NetUsable.InternalBackgroundPaint = False
        Me.gcStep5NetUsable.Location = New System.Drawing.Point(136, 472)
        Me.gcStep5NetUsable.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gcStep5NetUsable.Name = "gcStep5NetUsable"
        NumericIndicator9.BackColor = System.Drawing.Color.Transparent
        NumericIndicator9.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator9.BorderColor = System.Drawing.Color.Gainsboro
        NumericIndicator9.BorderWidth = 0
        NumericIndicator9.DecimalColor = System.Drawing.Color.White
        NumericIndicator9.Decimals = 3
        NumericIndicator9.DigitColor = System.Drawing.Color.White
        NumericIndicator9.Digits = 8
        NumericIndicator9.IndicatorStyle = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator9.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        NumericIndicator9.Location.X = 0.0!
        NumericIndicator9.Location.Y = 0.0!
        NumericIndicator9.Name = "Indicator1"
        NumericIndicator9.Parent = ""
        NumericIndicator9.ShowDecimalPoint = True
        NumericIndicator9.ShowLeadingZeros = False
        NumericIndicator9.Size.Height = 99.0!
        NumericIndicator9.Size.Width = 99.0!
        NumericIndicator9.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Mechanical
        NumericIndicator9.Value = 0.0R
        Me.gcStep5NetUsable.NumericIndicators.Add(NumericIndicator9)
        Me.gcStep5NetUsable.Size = New System.Drawing.Size(130, 40)
        Me.gcStep5NetUsable.TabIndex = 41
        InputValue10.Name = "Default"
        Me.gcStep5NetUsable.Values.Add(InputValue10)
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(10, 73)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 50)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Here are the results of your choices."
        '
        'lblStep5
        '
        Me.lblStep5.AutoSize = True
        Me.lblStep5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep5.ForeColor = System.Drawing.Color.White
        Me.lblStep5.Location = New System.Drawing.Point(9, 22)
        Me.lblStep5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStep5.Name = "lblStep5"
        Me.lblStep5.Size = New System.Drawing.Size(48, 16)
        Me.lblStep5.TabIndex = 0
        Me.lblStep5.Text = "Step 5"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.gbStep6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(486, 524)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        '
        'gbStep6
        '
        Me.gbStep6.Controls.Add(Me.GroupBox1)
        Me.gbStep6.Controls.Add(Me.Label12)
        Me.gbStep6.Controls.Add(Me.PictureBox1)
        Me.gbStep6.Controls.Add(Me.pbStep6Help1)
        Me.gbStep6.Controls.Add(Me.lblStep6)
        Me.gbStep6.Location = New System.Drawing.Point(5, -3)
        Me.gbStep6.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep6.Name = "gbStep6"
        Me.gbStep6.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbStep6.Size = New System.Drawing.Size(472, 526)
        Me.gbStep6.TabIndex = 19
        Me.gbStep6.TabStop = False
        Me.gbStep6.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.clCopyToMyPortfolio)
        Me.GroupBox1.Controls.Add(Me.clPasteIntoTheAdvancedCapacityVisualizer)
        Me.GroupBox1.Controls.Add(Me.clNothingDiscardResults)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.clPrintResults)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 262)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(453, 254)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        '
        'clCopyToMyPortfolio
        '
        Me.clCopyToMyPortfolio.ForeColor = System.Drawing.Color.White
        Me.clCopyToMyPortfolio.Image = CType(resources.GetObject("clCopyToMyPortfolio.Image"), System.Drawing.Image)
        Me.clCopyToMyPortfolio.Location = New System.Drawing.Point(10, 68)
        Me.clCopyToMyPortfolio.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clCopyToMyPortfolio.Name = "clCopyToMyPortfolio"
        Me.clCopyToMyPortfolio.Size = New System.Drawing.Size(164, 42)
        Me.clCopyToMyPortfolio.TabIndex = 1
        Me.clCopyToMyPortfolio.Text = "Copy to My Portfolio"
        '
        'clPasteIntoTheAdvancedCapacityVisualizer
        '
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Enabled = False
        Me.clPasteIntoTheAdvancedCapacityVisualizer.ForeColor = System.Drawing.Color.White
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Image = CType(resources.GetObject("clPasteIntoTheAdvancedCapacityVisualizer.Image"), System.Drawing.Image)
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Location = New System.Drawing.Point(10, 118)
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Name = "clPasteIntoTheAdvancedCapacityVisualizer"
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Size = New System.Drawing.Size(302, 42)
        Me.clPasteIntoTheAdvancedCapacityVisualizer.TabIndex = 2
        Me.clPasteIntoTheAdvancedCapacityVisualizer.Text = "Paste into the Advanced Capacity Visualizer"
        '
        'clNothingDiscardResults
        '
        Me.clNothingDiscardResults.ForeColor = System.Drawing.Color.White
        Me.clNothingDiscardResults.Image = CType(resources.GetObject("clNothingDiscardResults.Image"), System.Drawing.Image)
        Me.clNothingDiscardResults.Location = New System.Drawing.Point(10, 204)
        Me.clNothingDiscardResults.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clNothingDiscardResults.Name = "clNothingDiscardResults"
        Me.clNothingDiscardResults.Size = New System.Drawing.Size(194, 42)
        Me.clNothingDiscardResults.TabIndex = 5
        Me.clNothingDiscardResults.Text = "Nothing - Discard Results"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(34, 164)
        Me.Label34.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(409, 38)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "The 'Paste' feature has been intentionally disabled until the Advanced Capacity V" & _
            "isualizer is post BETA."
        '
        'clPrintResults
        '
        Me.clPrintResults.ForeColor = System.Drawing.Color.White
        Me.clPrintResults.Image = CType(resources.GetObject("clPrintResults.Image"), System.Drawing.Image)
        Me.clPrintResults.Location = New System.Drawing.Point(10, 18)
        Me.clPrintResults.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.clPrintResults.Name = "clPrintResults"
        Me.clPrintResults.Size = New System.Drawing.Size(120, 42)
        Me.clPrintResults.TabIndex = 0
        Me.clPrintResults.Text = "Print Results"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(10, 239)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(257, 16)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "What would you like to do with the results?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 73)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(122, 102)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'pbStep6Help1
        '
        Me.pbStep6Help1.Image = CType(resources.GetObject("pbStep6Help1.Image"), System.Drawing.Image)
        Me.pbStep6Help1.Location = New System.Drawing.Point(337, 239)
        Me.pbStep6Help1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbStep6Help1.Name = "pbStep6Help1"
        Me.pbStep6Help1.Size = New System.Drawing.Size(37, 38)
        Me.pbStep6Help1.TabIndex = 45
        Me.pbStep6Help1.TabStop = False
        '
        'lblStep6
        '
        Me.lblStep6.AutoSize = True
        Me.lblStep6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep6.ForeColor = System.Drawing.Color.White
        Me.lblStep6.Location = New System.Drawing.Point(9, 22)
        Me.lblStep6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblStep6.Name = "lblStep6"
        Me.lblStep6.Size = New System.Drawing.Size(48, 16)
        Me.lblStep6.TabIndex = 0
        Me.lblStep6.Text = "Step 6"
        '
        'frmCapacityWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(798, 672)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblCapacityWizardStep)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(900, 700)
        Me.MinimizeBox = False
        Me.Name = "frmCapacityWizard"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabText = "Capacity Wizard"
        Me.Text = "Capacity Wizard"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.clPreviousStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clNextStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.lblYourChoicesCheckMarkNetUsable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYourChoicesCheckMarkCapacityRequested, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYourChoicesCheckMarkDiskDriveTypeSelected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblYourChoicesCheckMarkPlatformSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbComputationalBase.ResumeLayout(False)
        Me.gbComputationalBase.PerformLayout()
        Me.layoutCompBase.ResumeLayout(False)
        Me.layoutCompBase.PerformLayout()
        CType(Me.pbComputationalBaseHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbStep1.ResumeLayout(False)
        Me.gbStep1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.pbStep1Help1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clStep1NextStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMagicWand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.gbStep2.ResumeLayout(False)
        Me.gbStep2.PerformLayout()
        CType(Me.pbStep2Help1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clCapacityDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clCapacityUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLinearCapacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCapacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.gbStep3.ResumeLayout(False)
        Me.gbStep3.PerformLayout()
        CType(Me.pbNoDiskDrivesFoundWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbNoPlatformFoundWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStep3Help1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.gbStep4.ResumeLayout(False)
        Me.gbStep4.PerformLayout()
        Me.gbQuantityCapacity.ResumeLayout(False)
        Me.gbQuantityCapacity.PerformLayout()
        CType(Me.pbStep4Help2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDriveType.ResumeLayout(False)
        Me.gbDriveType.PerformLayout()
        CType(Me.pbStep4Help1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.gbStep5.ResumeLayout(False)
        Me.gbStep5.PerformLayout()
        CType(Me.chartDriveAllocations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStep5Help2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5NetUsable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5Raw2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStep5Help1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5TotalDisks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5SpareDisks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5DataDisks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5ParityDisks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5Raw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStep5NetUsable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.gbStep6.ResumeLayout(False)
        Me.gbStep6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.clCopyToMyPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clPasteIntoTheAdvancedCapacityVisualizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clNothingDiscardResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clPrintResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStep6Help1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
