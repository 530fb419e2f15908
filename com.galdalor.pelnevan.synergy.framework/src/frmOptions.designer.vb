Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.ButtonBar1 = New ICreate.Controls.Bars.ButtonBar()
        Me.bbSave = New ICreate.Controls.Bars.ButtonBarButton()
        Me.bbCancel = New ICreate.Controls.Bars.ButtonBarButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.tabSupport = New System.Windows.Forms.TabPage()
        Me.lytSupportPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.grpSystemInformation = New System.Windows.Forms.GroupBox()
        Me.lytSystemInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSynergyVersion = New System.Windows.Forms.Label()
        Me.lblSynergyVersionValue = New System.Windows.Forms.Label()
        Me.lblOperatingSystem = New System.Windows.Forms.Label()
        Me.lblOperatingSystemValue = New System.Windows.Forms.Label()
        Me.lblScreenResolution = New System.Windows.Forms.Label()
        Me.lblVirtualMemory = New System.Windows.Forms.Label()
        Me.lblDiskSpace = New System.Windows.Forms.Label()
        Me.lblDiskSpaceValue = New System.Windows.Forms.Label()
        Me.lblVirtualMemoryValue = New System.Windows.Forms.Label()
        Me.lblScreenResolutionValue = New System.Windows.Forms.Label()
        Me.lblRuntimeVersion = New System.Windows.Forms.Label()
        Me.lblRuntimeVersionValue = New System.Windows.Forms.Label()
        Me.lblFrameworkVersion = New System.Windows.Forms.Label()
        Me.lblFrameworkVersionValue = New System.Windows.Forms.Label()
        Me.lblPhysicalMemory = New System.Windows.Forms.Label()
        Me.lblPhysicalMemoryValue = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblLanguageValue = New System.Windows.Forms.Label()
        Me.grpUserInformation = New System.Windows.Forms.GroupBox()
        Me.lytUserInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEntitlementsValue = New System.Windows.Forms.Label()
        Me.lblEntitlements = New System.Windows.Forms.Label()
        Me.lblLoginName = New System.Windows.Forms.Label()
        Me.lblLoginNameValue = New System.Windows.Forms.Label()
        Me.lblContextDetected = New System.Windows.Forms.Label()
        Me.lblContextDetectedValue = New System.Windows.Forms.Label()
        Me.lblEnvironmentData = New System.Windows.Forms.Label()
        Me.txtEnvironmentDataValue = New System.Windows.Forms.TextBox()
        Me.grpSupportOptions = New System.Windows.Forms.GroupBox()
        Me.lytSupportOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.btnReqEnt = New System.Windows.Forms.Button()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.btnOnlineSupport = New System.Windows.Forms.Button()
        Me.tabMetrics = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.lblMetricCoreFrameworkTotalLaunches = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.tabFormulaTweaks = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pbComputationalBaseHelp = New System.Windows.Forms.PictureBox()
        Me.rbBase10 = New System.Windows.Forms.RadioButton()
        Me.rbBase2 = New System.Windows.Forms.RadioButton()
        Me.tabLocalization = New System.Windows.Forms.TabPage()
        Me.gbLanguage = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblLocalizationLanguageSample = New System.Windows.Forms.Label()
        Me.cbLocalizationLanguage = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabNetwork = New System.Windows.Forms.TabPage()
        Me.grpAuthentication = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.cbSaveCredentials = New System.Windows.Forms.CheckBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.tabAutoComplete = New System.Windows.Forms.TabPage()
        Me.cbUseAutoComplete = New System.Windows.Forms.CheckBox()
        Me.gbSuffixes = New System.Windows.Forms.GroupBox()
        Me.pbNumericalSuffix = New System.Windows.Forms.PictureBox()
        Me.cbUseAutoCompleteNumericalSuffix = New System.Windows.Forms.CheckBox()
        Me.tbAutoCompleteNumericalSuffix = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.gbBaseNames = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblAutoCompleteBaseNameMetaLUNExample = New System.Windows.Forms.Label()
        Me.lblAutoCompleteBaseNameLUNExample = New System.Windows.Forms.Label()
        Me.lblAutoCompleteBaseNameFlexVolExample = New System.Windows.Forms.Label()
        Me.lblAutoCompleteBaseNameAggregateExample = New System.Windows.Forms.Label()
        Me.lblAutoCompleteBaseNameTradVolExample = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbAutoCompleteBaseNameMetaLUN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbAutoCompleteBaseNameLUN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbAutoCompleteBaseNameFlexVol = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbAutoCompleteBaseNameAggregate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbAutoCompleteBaseNameTradVol = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabFileResources = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblAutoSaveTimeInterval = New System.Windows.Forms.Label()
        Me.NumericUpDown_AutoSaveValue = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbMyPortfolioBackupDirectory = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.clSetMyPortfolioDefault = New ICreate.Controls.Bars.CommandLink()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.tbMyPortfolioDefault = New System.Windows.Forms.TextBox()
        Me.tbApplicationPath = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.tabStartup = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cbShowNews = New System.Windows.Forms.CheckBox()
        Me.cbShowTips = New System.Windows.Forms.CheckBox()
        Me.tcOptions = New System.Windows.Forms.TabControl()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSupport.SuspendLayout()
        Me.lytSupportPanel.SuspendLayout()
        Me.grpSystemInformation.SuspendLayout()
        Me.lytSystemInformation.SuspendLayout()
        Me.grpUserInformation.SuspendLayout()
        Me.lytUserInformation.SuspendLayout()
        Me.grpSupportOptions.SuspendLayout()
        Me.lytSupportOptions.SuspendLayout()
        Me.tabMetrics.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.tabFormulaTweaks.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbComputationalBaseHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLocalization.SuspendLayout()
        Me.gbLanguage.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.grpAuthentication.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAutoComplete.SuspendLayout()
        Me.gbSuffixes.SuspendLayout()
        CType(Me.pbNumericalSuffix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBaseNames.SuspendLayout()
        Me.tabFileResources.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown_AutoSaveValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clSetMyPortfolioDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStartup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBar1
        '
        Me.ButtonBar1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.ButtonBar1.Animate = True
        Me.ButtonBar1.ButtonBarPosition = ICreate.Controls.Bars.ButtonBarPosition.Top
        Me.ButtonBar1.CheckedForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonBar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonBar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBar1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.ButtonBar1.Location = New System.Drawing.Point(0, 603)
        Me.ButtonBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBar1.MenuPosition = ICreate.Controls.Bars.Position.Right
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.NumberOfDesignTimeItems = 2
        Me.ButtonBar1.Size = New System.Drawing.Size(735, 59)
        Me.ButtonBar1.Style = ICreate.Controls.Bars.ButtonBarStyle.Corporate
        Me.ButtonBar1.TabIndex = 9
        Me.ButtonBar1.Text = "ButtonBar1"
        '
        'bbSave
        '
        Me.bbSave.Image = CType(resources.GetObject("bbSave.Image"), System.Drawing.Image)
        Me.bbSave.Index = 0
        Me.bbSave.MenuText = "Save All"
        Me.bbSave.Name = "bbSave"
        Me.bbSave.Parent = Me.ButtonBar1
        Me.bbSave.Tag = Nothing
        Me.bbSave.Text = "Save All"
        '
        'bbCancel
        '
        Me.bbCancel.Image = CType(resources.GetObject("bbCancel.Image"), System.Drawing.Image)
        Me.bbCancel.Index = 1
        Me.bbCancel.MenuText = "Cancel"
        Me.bbCancel.Name = "bbCancel"
        Me.bbCancel.Parent = Me.ButtonBar1
        Me.bbCancel.Tag = Nothing
        Me.bbCancel.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(92, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "sample"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(95, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Language"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(6, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(276, 25)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Feature Not Implemented"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(92, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "sample"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(95, 24)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Language"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBox5)
        Me.GroupBox7.Controls.Add(Me.PictureBox6)
        Me.GroupBox7.Controls.Add(Me.CheckBox2)
        Me.GroupBox7.Controls.Add(Me.CheckBox3)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(388, 168)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Startup Behavior"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 29)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(24, 99)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox6.TabIndex = 3
        Me.PictureBox6.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(87, 115)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(176, 17)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Show News on Synergy Startup"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(87, 45)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "Show Tips on Synergy Startup"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.ComboBox3)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(388, 144)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Language"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(6, 116)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(276, 25)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Feature Not Implemented"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(92, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "sample"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(95, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Language"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(17, 16)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(278, 17)
        Me.CheckBox4.TabIndex = 13
        Me.CheckBox4.Text = "Use Auto Complete to generate names for containers."
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CheckBox5)
        Me.GroupBox9.Controls.Add(Me.TextBox1)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 39)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(491, 55)
        Me.GroupBox9.TabIndex = 27
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Suffixes"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(305, 28)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox5.TabIndex = 12
        Me.CheckBox5.Text = "Use Numerical Suffix"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(111, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(184, 20)
        Me.TextBox1.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Numerical Suffix"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.GroupBox10.Controls.Add(Me.Label29)
        Me.GroupBox10.Controls.Add(Me.Label30)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.Label32)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.TextBox2)
        Me.GroupBox10.Controls.Add(Me.Label34)
        Me.GroupBox10.Controls.Add(Me.TextBox3)
        Me.GroupBox10.Controls.Add(Me.Label35)
        Me.GroupBox10.Controls.Add(Me.TextBox4)
        Me.GroupBox10.Controls.Add(Me.Label36)
        Me.GroupBox10.Controls.Add(Me.TextBox5)
        Me.GroupBox10.Controls.Add(Me.Label37)
        Me.GroupBox10.Controls.Add(Me.TextBox6)
        Me.GroupBox10.Controls.Add(Me.Label38)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(491, 206)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Base Names"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(301, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(151, 15)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Example"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(301, 161)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "example"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(301, 135)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "example"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(301, 109)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "example"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(301, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 13)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "example"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(301, 57)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(46, 13)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "example"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(111, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(184, 15)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Base Name"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(111, 158)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(184, 20)
        Me.TextBox2.TabIndex = 19
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 161)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 13)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "MetaLUNs"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(111, 132)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(184, 20)
        Me.TextBox3.TabIndex = 17
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 135)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 16
        Me.Label35.Text = "LUNs"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(111, 106)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(184, 20)
        Me.TextBox4.TabIndex = 15
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 109)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 13)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "FlexVols"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(111, 80)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(184, 20)
        Me.TextBox5.TabIndex = 13
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 83)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(61, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Aggregates"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(111, 54)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(184, 20)
        Me.TextBox6.TabIndex = 11
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 57)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(99, 13)
        Me.Label38.TabIndex = 10
        Me.Label38.Text = "Traditional Volumes"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.RadioButton1)
        Me.GroupBox11.Controls.Add(Me.RadioButton2)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(388, 144)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Computational Base"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 51)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(98, 17)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Base 10 (SNIA)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(15, 28)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(103, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Base 2 (GaldaLor)"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label39)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(388, 144)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "User Context Detection"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(6, 116)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(276, 25)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Feature Not Implemented"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label40)
        Me.GroupBox13.Controls.Add(Me.Label41)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(616, 60)
        Me.GroupBox13.TabIndex = 9
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Application Context"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(121, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 13)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "value set at run time"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(21, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 13)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Context Detected:"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(616, 60)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Application Version"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(121, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 13)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "Unknown"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(21, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 13)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Application Version:"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label44)
        Me.GroupBox15.Controls.Add(Me.Label45)
        Me.GroupBox15.Controls.Add(Me.PictureBox7)
        Me.GroupBox15.Controls.Add(Me.PictureBox8)
        Me.GroupBox15.Controls.Add(Me.TextBox7)
        Me.GroupBox15.Controls.Add(Me.TextBox8)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Controls.Add(Me.Label47)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 138)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(616, 163)
        Me.GroupBox15.TabIndex = 7
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Application File System Resources"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(195, 95)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(63, 13)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = "(Read Only)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Red
        Me.Label45.Location = New System.Drawing.Point(180, 31)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(63, 13)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "(Read Only)"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(24, 19)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox7.TabIndex = 4
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(24, 83)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox8.TabIndex = 4
        Me.PictureBox8.TabStop = False
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(90, 111)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(509, 20)
        Me.TextBox7.TabIndex = 6
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(90, 47)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(509, 20)
        Me.TextBox8.TabIndex = 6
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(87, 95)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(102, 13)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "My Portfolio Default:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(87, 31)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(87, 13)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "Application Path:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(195, 95)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "(Read Only)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(180, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "(Read Only)"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(24, 83)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(87, 95)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "My Portfolio Default:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(87, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Application Path:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(185, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 13)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "Unknown"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(24, 31)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(100, 13)
        Me.Label58.TabIndex = 5
        Me.Label58.Text = "Application Version:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(446, 640)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(88, 13)
        Me.Label60.TabIndex = 31
        Me.Label60.Text = "Result Messages"
        '
        'tabSupport
        '
        Me.tabSupport.Controls.Add(Me.lytSupportPanel)
        Me.tabSupport.Location = New System.Drawing.Point(4, 25)
        Me.tabSupport.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabSupport.Name = "tabSupport"
        Me.tabSupport.Size = New System.Drawing.Size(727, 574)
        Me.tabSupport.TabIndex = 5
        Me.tabSupport.Text = "Support"
        Me.tabSupport.UseVisualStyleBackColor = True
        '
        'lytSupportPanel
        '
        Me.lytSupportPanel.ColumnCount = 3
        Me.lytSupportPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytSupportPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.lytSupportPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.lytSupportPanel.Controls.Add(Me.grpSystemInformation, 0, 1)
        Me.lytSupportPanel.Controls.Add(Me.grpUserInformation, 0, 3)
        Me.lytSupportPanel.Controls.Add(Me.grpSupportOptions, 2, 1)
        Me.lytSupportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lytSupportPanel.Location = New System.Drawing.Point(0, 0)
        Me.lytSupportPanel.Name = "lytSupportPanel"
        Me.lytSupportPanel.RowCount = 5
        Me.lytSupportPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.lytSupportPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.lytSupportPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.lytSupportPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytSupportPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.lytSupportPanel.Size = New System.Drawing.Size(727, 574)
        Me.lytSupportPanel.TabIndex = 0
        '
        'grpSystemInformation
        '
        Me.grpSystemInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSystemInformation.AutoSize = True
        Me.grpSystemInformation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSystemInformation.Controls.Add(Me.lytSystemInformation)
        Me.grpSystemInformation.Location = New System.Drawing.Point(3, 13)
        Me.grpSystemInformation.Name = "grpSystemInformation"
        Me.grpSystemInformation.Size = New System.Drawing.Size(561, 294)
        Me.grpSystemInformation.TabIndex = 0
        Me.grpSystemInformation.TabStop = False
        Me.grpSystemInformation.Text = "System Information"
        '
        'lytSystemInformation
        '
        Me.lytSystemInformation.AutoSize = True
        Me.lytSystemInformation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lytSystemInformation.ColumnCount = 3
        Me.lytSystemInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.lytSystemInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.lytSystemInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytSystemInformation.Controls.Add(Me.lblSynergyVersion, 0, 0)
        Me.lytSystemInformation.Controls.Add(Me.lblSynergyVersionValue, 2, 0)
        Me.lytSystemInformation.Controls.Add(Me.lblOperatingSystem, 0, 2)
        Me.lytSystemInformation.Controls.Add(Me.lblOperatingSystemValue, 2, 2)
        Me.lytSystemInformation.Controls.Add(Me.lblScreenResolution, 0, 5)
        Me.lytSystemInformation.Controls.Add(Me.lblVirtualMemory, 0, 7)
        Me.lytSystemInformation.Controls.Add(Me.lblDiskSpace, 0, 8)
        Me.lytSystemInformation.Controls.Add(Me.lblDiskSpaceValue, 2, 8)
        Me.lytSystemInformation.Controls.Add(Me.lblVirtualMemoryValue, 2, 7)
        Me.lytSystemInformation.Controls.Add(Me.lblScreenResolutionValue, 2, 5)
        Me.lytSystemInformation.Controls.Add(Me.lblRuntimeVersion, 0, 3)
        Me.lytSystemInformation.Controls.Add(Me.lblRuntimeVersionValue, 2, 3)
        Me.lytSystemInformation.Controls.Add(Me.lblFrameworkVersion, 0, 1)
        Me.lytSystemInformation.Controls.Add(Me.lblFrameworkVersionValue, 2, 1)
        Me.lytSystemInformation.Controls.Add(Me.lblPhysicalMemory, 0, 6)
        Me.lytSystemInformation.Controls.Add(Me.lblPhysicalMemoryValue, 2, 6)
        Me.lytSystemInformation.Controls.Add(Me.lblLanguage, 0, 4)
        Me.lytSystemInformation.Controls.Add(Me.lblLanguageValue, 2, 4)
        Me.lytSystemInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lytSystemInformation.Location = New System.Drawing.Point(3, 18)
        Me.lytSystemInformation.Name = "lytSystemInformation"
        Me.lytSystemInformation.RowCount = 9
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytSystemInformation.Size = New System.Drawing.Size(555, 273)
        Me.lytSystemInformation.TabIndex = 0
        '
        'lblSynergyVersion
        '
        Me.lblSynergyVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSynergyVersion.AutoSize = True
        Me.lblSynergyVersion.Location = New System.Drawing.Point(3, 6)
        Me.lblSynergyVersion.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblSynergyVersion.Name = "lblSynergyVersion"
        Me.lblSynergyVersion.Size = New System.Drawing.Size(191, 16)
        Me.lblSynergyVersion.TabIndex = 0
        Me.lblSynergyVersion.Text = "Synergy Version:"
        Me.lblSynergyVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSynergyVersionValue
        '
        Me.lblSynergyVersionValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSynergyVersionValue.AutoSize = True
        Me.lblSynergyVersionValue.Location = New System.Drawing.Point(220, 0)
        Me.lblSynergyVersionValue.Name = "lblSynergyVersionValue"
        Me.lblSynergyVersionValue.Size = New System.Drawing.Size(332, 25)
        Me.lblSynergyVersionValue.TabIndex = 1
        Me.lblSynergyVersionValue.Text = "Unknown"
        Me.lblSynergyVersionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOperatingSystem
        '
        Me.lblOperatingSystem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOperatingSystem.AutoSize = True
        Me.lblOperatingSystem.Location = New System.Drawing.Point(3, 56)
        Me.lblOperatingSystem.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblOperatingSystem.Name = "lblOperatingSystem"
        Me.lblOperatingSystem.Size = New System.Drawing.Size(191, 16)
        Me.lblOperatingSystem.TabIndex = 4
        Me.lblOperatingSystem.Text = "Operating System:"
        Me.lblOperatingSystem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOperatingSystemValue
        '
        Me.lblOperatingSystemValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOperatingSystemValue.AutoSize = True
        Me.lblOperatingSystemValue.Location = New System.Drawing.Point(220, 50)
        Me.lblOperatingSystemValue.Name = "lblOperatingSystemValue"
        Me.lblOperatingSystemValue.Size = New System.Drawing.Size(332, 25)
        Me.lblOperatingSystemValue.TabIndex = 5
        Me.lblOperatingSystemValue.Text = "Unknown"
        Me.lblOperatingSystemValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScreenResolution
        '
        Me.lblScreenResolution.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScreenResolution.AutoSize = True
        Me.lblScreenResolution.Location = New System.Drawing.Point(3, 131)
        Me.lblScreenResolution.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblScreenResolution.Name = "lblScreenResolution"
        Me.lblScreenResolution.Size = New System.Drawing.Size(191, 16)
        Me.lblScreenResolution.TabIndex = 10
        Me.lblScreenResolution.Text = "Screen Resolution:"
        Me.lblScreenResolution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVirtualMemory
        '
        Me.lblVirtualMemory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVirtualMemory.AutoSize = True
        Me.lblVirtualMemory.Location = New System.Drawing.Point(3, 181)
        Me.lblVirtualMemory.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblVirtualMemory.Name = "lblVirtualMemory"
        Me.lblVirtualMemory.Size = New System.Drawing.Size(191, 16)
        Me.lblVirtualMemory.TabIndex = 14
        Me.lblVirtualMemory.Text = "Virtual Memory (Total / Free):"
        Me.lblVirtualMemory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDiskSpace
        '
        Me.lblDiskSpace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiskSpace.AutoSize = True
        Me.lblDiskSpace.Location = New System.Drawing.Point(3, 206)
        Me.lblDiskSpace.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblDiskSpace.Name = "lblDiskSpace"
        Me.lblDiskSpace.Size = New System.Drawing.Size(191, 64)
        Me.lblDiskSpace.TabIndex = 16
        Me.lblDiskSpace.Text = "Disk Space (Total / Free):"
        Me.lblDiskSpace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDiskSpaceValue
        '
        Me.lblDiskSpaceValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiskSpaceValue.AutoSize = True
        Me.lblDiskSpaceValue.Location = New System.Drawing.Point(220, 200)
        Me.lblDiskSpaceValue.Name = "lblDiskSpaceValue"
        Me.lblDiskSpaceValue.Size = New System.Drawing.Size(332, 73)
        Me.lblDiskSpaceValue.TabIndex = 17
        Me.lblDiskSpaceValue.Text = "Unknown"
        Me.lblDiskSpaceValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVirtualMemoryValue
        '
        Me.lblVirtualMemoryValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVirtualMemoryValue.AutoSize = True
        Me.lblVirtualMemoryValue.Location = New System.Drawing.Point(220, 175)
        Me.lblVirtualMemoryValue.Name = "lblVirtualMemoryValue"
        Me.lblVirtualMemoryValue.Size = New System.Drawing.Size(332, 25)
        Me.lblVirtualMemoryValue.TabIndex = 15
        Me.lblVirtualMemoryValue.Text = "Unknown"
        Me.lblVirtualMemoryValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScreenResolutionValue
        '
        Me.lblScreenResolutionValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScreenResolutionValue.AutoSize = True
        Me.lblScreenResolutionValue.Location = New System.Drawing.Point(220, 125)
        Me.lblScreenResolutionValue.Name = "lblScreenResolutionValue"
        Me.lblScreenResolutionValue.Size = New System.Drawing.Size(332, 25)
        Me.lblScreenResolutionValue.TabIndex = 11
        Me.lblScreenResolutionValue.Text = "Unknown"
        Me.lblScreenResolutionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRuntimeVersion
        '
        Me.lblRuntimeVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRuntimeVersion.AutoSize = True
        Me.lblRuntimeVersion.Location = New System.Drawing.Point(3, 81)
        Me.lblRuntimeVersion.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblRuntimeVersion.Name = "lblRuntimeVersion"
        Me.lblRuntimeVersion.Size = New System.Drawing.Size(191, 16)
        Me.lblRuntimeVersion.TabIndex = 6
        Me.lblRuntimeVersion.Text = ".NET Runtime Version:"
        Me.lblRuntimeVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRuntimeVersionValue
        '
        Me.lblRuntimeVersionValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRuntimeVersionValue.AutoSize = True
        Me.lblRuntimeVersionValue.Location = New System.Drawing.Point(220, 75)
        Me.lblRuntimeVersionValue.Name = "lblRuntimeVersionValue"
        Me.lblRuntimeVersionValue.Size = New System.Drawing.Size(332, 25)
        Me.lblRuntimeVersionValue.TabIndex = 7
        Me.lblRuntimeVersionValue.Text = "Unknown"
        Me.lblRuntimeVersionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrameworkVersion
        '
        Me.lblFrameworkVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFrameworkVersion.AutoSize = True
        Me.lblFrameworkVersion.Location = New System.Drawing.Point(3, 31)
        Me.lblFrameworkVersion.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblFrameworkVersion.Name = "lblFrameworkVersion"
        Me.lblFrameworkVersion.Size = New System.Drawing.Size(191, 16)
        Me.lblFrameworkVersion.TabIndex = 2
        Me.lblFrameworkVersion.Text = "Synergy Framework Version:"
        Me.lblFrameworkVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrameworkVersionValue
        '
        Me.lblFrameworkVersionValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFrameworkVersionValue.AutoSize = True
        Me.lblFrameworkVersionValue.Location = New System.Drawing.Point(220, 25)
        Me.lblFrameworkVersionValue.Name = "lblFrameworkVersionValue"
        Me.lblFrameworkVersionValue.Size = New System.Drawing.Size(332, 25)
        Me.lblFrameworkVersionValue.TabIndex = 3
        Me.lblFrameworkVersionValue.Text = "Unknown"
        Me.lblFrameworkVersionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhysicalMemory
        '
        Me.lblPhysicalMemory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhysicalMemory.AutoSize = True
        Me.lblPhysicalMemory.Location = New System.Drawing.Point(3, 156)
        Me.lblPhysicalMemory.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblPhysicalMemory.Name = "lblPhysicalMemory"
        Me.lblPhysicalMemory.Size = New System.Drawing.Size(191, 16)
        Me.lblPhysicalMemory.TabIndex = 12
        Me.lblPhysicalMemory.Text = "Physical Memory (Total / Free):"
        Me.lblPhysicalMemory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhysicalMemoryValue
        '
        Me.lblPhysicalMemoryValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhysicalMemoryValue.AutoSize = True
        Me.lblPhysicalMemoryValue.Location = New System.Drawing.Point(220, 150)
        Me.lblPhysicalMemoryValue.Name = "lblPhysicalMemoryValue"
        Me.lblPhysicalMemoryValue.Size = New System.Drawing.Size(332, 25)
        Me.lblPhysicalMemoryValue.TabIndex = 13
        Me.lblPhysicalMemoryValue.Text = "Unknown"
        Me.lblPhysicalMemoryValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLanguage
        '
        Me.lblLanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(3, 106)
        Me.lblLanguage.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(191, 16)
        Me.lblLanguage.TabIndex = 8
        Me.lblLanguage.Text = "OS Language:"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLanguageValue
        '
        Me.lblLanguageValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLanguageValue.AutoSize = True
        Me.lblLanguageValue.Location = New System.Drawing.Point(220, 100)
        Me.lblLanguageValue.Name = "lblLanguageValue"
        Me.lblLanguageValue.Size = New System.Drawing.Size(332, 25)
        Me.lblLanguageValue.TabIndex = 9
        Me.lblLanguageValue.Text = "Unknown"
        Me.lblLanguageValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpUserInformation
        '
        Me.grpUserInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lytSupportPanel.SetColumnSpan(Me.grpUserInformation, 3)
        Me.grpUserInformation.Controls.Add(Me.lytUserInformation)
        Me.grpUserInformation.Location = New System.Drawing.Point(3, 324)
        Me.grpUserInformation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpUserInformation.Name = "grpUserInformation"
        Me.grpUserInformation.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpUserInformation.Size = New System.Drawing.Size(721, 236)
        Me.grpUserInformation.TabIndex = 2
        Me.grpUserInformation.TabStop = False
        Me.grpUserInformation.Text = "User Information"
        '
        'lytUserInformation
        '
        Me.lytUserInformation.ColumnCount = 3
        Me.lytUserInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.lytUserInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.lytUserInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytUserInformation.Controls.Add(Me.lblEntitlementsValue, 2, 2)
        Me.lytUserInformation.Controls.Add(Me.lblEntitlements, 0, 2)
        Me.lytUserInformation.Controls.Add(Me.lblLoginName, 0, 0)
        Me.lytUserInformation.Controls.Add(Me.lblLoginNameValue, 2, 0)
        Me.lytUserInformation.Controls.Add(Me.lblContextDetected, 0, 1)
        Me.lytUserInformation.Controls.Add(Me.lblContextDetectedValue, 2, 1)
        Me.lytUserInformation.Controls.Add(Me.lblEnvironmentData, 0, 3)
        Me.lytUserInformation.Controls.Add(Me.txtEnvironmentDataValue, 2, 3)
        Me.lytUserInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lytUserInformation.Location = New System.Drawing.Point(3, 19)
        Me.lytUserInformation.Name = "lytUserInformation"
        Me.lytUserInformation.RowCount = 4
        Me.lytUserInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytUserInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytUserInformation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.lytUserInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytUserInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.lytUserInformation.Size = New System.Drawing.Size(715, 213)
        Me.lytUserInformation.TabIndex = 0
        '
        'lblEntitlementsValue
        '
        Me.lblEntitlementsValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEntitlementsValue.AutoSize = True
        Me.lblEntitlementsValue.Location = New System.Drawing.Point(143, 50)
        Me.lblEntitlementsValue.Name = "lblEntitlementsValue"
        Me.lblEntitlementsValue.Size = New System.Drawing.Size(569, 25)
        Me.lblEntitlementsValue.TabIndex = 5
        Me.lblEntitlementsValue.Text = "Unknown"
        Me.lblEntitlementsValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEntitlements
        '
        Me.lblEntitlements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEntitlements.AutoSize = True
        Me.lblEntitlements.Location = New System.Drawing.Point(3, 56)
        Me.lblEntitlements.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblEntitlements.Name = "lblEntitlements"
        Me.lblEntitlements.Size = New System.Drawing.Size(114, 16)
        Me.lblEntitlements.TabIndex = 4
        Me.lblEntitlements.Text = "Entitlements:"
        Me.lblEntitlements.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoginName
        '
        Me.lblLoginName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoginName.AutoSize = True
        Me.lblLoginName.Location = New System.Drawing.Point(3, 6)
        Me.lblLoginName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblLoginName.Name = "lblLoginName"
        Me.lblLoginName.Size = New System.Drawing.Size(114, 16)
        Me.lblLoginName.TabIndex = 0
        Me.lblLoginName.Text = "Login Name:"
        Me.lblLoginName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoginNameValue
        '
        Me.lblLoginNameValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoginNameValue.AutoSize = True
        Me.lblLoginNameValue.Location = New System.Drawing.Point(143, 0)
        Me.lblLoginNameValue.Name = "lblLoginNameValue"
        Me.lblLoginNameValue.Size = New System.Drawing.Size(569, 25)
        Me.lblLoginNameValue.TabIndex = 1
        Me.lblLoginNameValue.Text = "Unknown"
        Me.lblLoginNameValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContextDetected
        '
        Me.lblContextDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContextDetected.AutoSize = True
        Me.lblContextDetected.Location = New System.Drawing.Point(3, 31)
        Me.lblContextDetected.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblContextDetected.Name = "lblContextDetected"
        Me.lblContextDetected.Size = New System.Drawing.Size(114, 16)
        Me.lblContextDetected.TabIndex = 2
        Me.lblContextDetected.Text = "Context Detected:"
        Me.lblContextDetected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContextDetectedValue
        '
        Me.lblContextDetectedValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContextDetectedValue.AutoSize = True
        Me.lblContextDetectedValue.Location = New System.Drawing.Point(143, 25)
        Me.lblContextDetectedValue.Name = "lblContextDetectedValue"
        Me.lblContextDetectedValue.Size = New System.Drawing.Size(569, 25)
        Me.lblContextDetectedValue.TabIndex = 3
        Me.lblContextDetectedValue.Text = "Unknown"
        Me.lblContextDetectedValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEnvironmentData
        '
        Me.lblEnvironmentData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEnvironmentData.AutoSize = True
        Me.lblEnvironmentData.Location = New System.Drawing.Point(3, 81)
        Me.lblEnvironmentData.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblEnvironmentData.Name = "lblEnvironmentData"
        Me.lblEnvironmentData.Size = New System.Drawing.Size(114, 129)
        Me.lblEnvironmentData.TabIndex = 6
        Me.lblEnvironmentData.Text = "Environment Data:"
        Me.lblEnvironmentData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEnvironmentDataValue
        '
        Me.txtEnvironmentDataValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEnvironmentDataValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnvironmentDataValue.Location = New System.Drawing.Point(143, 78)
        Me.txtEnvironmentDataValue.Multiline = True
        Me.txtEnvironmentDataValue.Name = "txtEnvironmentDataValue"
        Me.txtEnvironmentDataValue.ReadOnly = True
        Me.txtEnvironmentDataValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEnvironmentDataValue.Size = New System.Drawing.Size(569, 132)
        Me.txtEnvironmentDataValue.TabIndex = 7
        '
        'grpSupportOptions
        '
        Me.grpSupportOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSupportOptions.AutoSize = True
        Me.grpSupportOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSupportOptions.Controls.Add(Me.lytSupportOptions)
        Me.grpSupportOptions.Location = New System.Drawing.Point(580, 13)
        Me.grpSupportOptions.Name = "grpSupportOptions"
        Me.grpSupportOptions.Size = New System.Drawing.Size(144, 294)
        Me.grpSupportOptions.TabIndex = 1
        Me.grpSupportOptions.TabStop = False
        Me.grpSupportOptions.Text = "Support Options"
        '
        'lytSupportOptions
        '
        Me.lytSupportOptions.AutoSize = True
        Me.lytSupportOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lytSupportOptions.ColumnCount = 1
        Me.lytSupportOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lytSupportOptions.Controls.Add(Me.btnReqEnt, 0, 4)
        Me.lytSupportOptions.Controls.Add(Me.btnCopyToClipboard, 0, 0)
        Me.lytSupportOptions.Controls.Add(Me.btnOnlineSupport, 0, 2)
        Me.lytSupportOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lytSupportOptions.Location = New System.Drawing.Point(3, 18)
        Me.lytSupportOptions.Name = "lytSupportOptions"
        Me.lytSupportOptions.RowCount = 5
        Me.lytSupportOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.lytSupportOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.lytSupportOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.lytSupportOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.lytSupportOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.lytSupportOptions.Size = New System.Drawing.Size(138, 273)
        Me.lytSupportOptions.TabIndex = 0
        '
        'btnReqEnt
        '
        Me.btnReqEnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReqEnt.AutoSize = True
        Me.btnReqEnt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReqEnt.Image = CType(resources.GetObject("btnReqEnt.Image"), System.Drawing.Image)
        Me.btnReqEnt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReqEnt.Location = New System.Drawing.Point(3, 193)
        Me.btnReqEnt.Name = "btnReqEnt"
        Me.btnReqEnt.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.btnReqEnt.Size = New System.Drawing.Size(132, 77)
        Me.btnReqEnt.TabIndex = 2
        Me.btnReqEnt.Text = "Request additional entitlements"
        Me.btnReqEnt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReqEnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReqEnt.UseVisualStyleBackColor = False
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyToClipboard.AutoSize = True
        Me.btnCopyToClipboard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCopyToClipboard.Image = CType(resources.GetObject("btnCopyToClipboard.Image"), System.Drawing.Image)
        Me.btnCopyToClipboard.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(3, 3)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(132, 74)
        Me.btnCopyToClipboard.TabIndex = 0
        Me.btnCopyToClipboard.Text = "Copy All Info" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Clipboard"
        Me.btnCopyToClipboard.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopyToClipboard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCopyToClipboard.UseVisualStyleBackColor = False
        '
        'btnOnlineSupport
        '
        Me.btnOnlineSupport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOnlineSupport.AutoSize = True
        Me.btnOnlineSupport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOnlineSupport.Image = CType(resources.GetObject("btnOnlineSupport.Image"), System.Drawing.Image)
        Me.btnOnlineSupport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOnlineSupport.Location = New System.Drawing.Point(3, 98)
        Me.btnOnlineSupport.Name = "btnOnlineSupport"
        Me.btnOnlineSupport.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.btnOnlineSupport.Size = New System.Drawing.Size(132, 74)
        Me.btnOnlineSupport.TabIndex = 1
        Me.btnOnlineSupport.Text = "GaldaLor Synergy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Online Support"
        Me.btnOnlineSupport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOnlineSupport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOnlineSupport.UseVisualStyleBackColor = False
        '
        'tabMetrics
        '
        Me.tabMetrics.Controls.Add(Me.GroupBox17)
        Me.tabMetrics.Location = New System.Drawing.Point(4, 25)
        Me.tabMetrics.Name = "tabMetrics"
        Me.tabMetrics.Size = New System.Drawing.Size(727, 574)
        Me.tabMetrics.TabIndex = 7
        Me.tabMetrics.Text = "Metrics"
        Me.tabMetrics.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.lblMetricCoreFrameworkTotalLaunches)
        Me.GroupBox17.Controls.Add(Me.Label61)
        Me.GroupBox17.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox17.Size = New System.Drawing.Size(709, 80)
        Me.GroupBox17.TabIndex = 9
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Core Framework"
        '
        'lblMetricCoreFrameworkTotalLaunches
        '
        Me.lblMetricCoreFrameworkTotalLaunches.AutoSize = True
        Me.lblMetricCoreFrameworkTotalLaunches.Location = New System.Drawing.Point(267, 31)
        Me.lblMetricCoreFrameworkTotalLaunches.Name = "lblMetricCoreFrameworkTotalLaunches"
        Me.lblMetricCoreFrameworkTotalLaunches.Size = New System.Drawing.Size(61, 16)
        Me.lblMetricCoreFrameworkTotalLaunches.TabIndex = 8
        Me.lblMetricCoreFrameworkTotalLaunches.Text = "Unknown"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(24, 31)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(168, 16)
        Me.Label61.TabIndex = 5
        Me.Label61.Text = "Total Application Launches:"
        '
        'tabFormulaTweaks
        '
        Me.tabFormulaTweaks.Controls.Add(Me.GroupBox2)
        Me.tabFormulaTweaks.Location = New System.Drawing.Point(4, 25)
        Me.tabFormulaTweaks.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabFormulaTweaks.Name = "tabFormulaTweaks"
        Me.tabFormulaTweaks.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabFormulaTweaks.Size = New System.Drawing.Size(727, 574)
        Me.tabFormulaTweaks.TabIndex = 2
        Me.tabFormulaTweaks.Text = "Formula Tweaks"
        Me.tabFormulaTweaks.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbComputationalBaseHelp)
        Me.GroupBox2.Controls.Add(Me.rbBase10)
        Me.GroupBox2.Controls.Add(Me.rbBase2)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(709, 177)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default Computational Base"
        '
        'pbComputationalBaseHelp
        '
        Me.pbComputationalBaseHelp.Image = CType(resources.GetObject("pbComputationalBaseHelp.Image"), System.Drawing.Image)
        Me.pbComputationalBaseHelp.Location = New System.Drawing.Point(271, 20)
        Me.pbComputationalBaseHelp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbComputationalBaseHelp.Name = "pbComputationalBaseHelp"
        Me.pbComputationalBaseHelp.Size = New System.Drawing.Size(29, 34)
        Me.pbComputationalBaseHelp.TabIndex = 47
        Me.pbComputationalBaseHelp.TabStop = False
        '
        'rbBase10
        '
        Me.rbBase10.AutoSize = True
        Me.rbBase10.Location = New System.Drawing.Point(17, 63)
        Me.rbBase10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbBase10.Name = "rbBase10"
        Me.rbBase10.Size = New System.Drawing.Size(98, 17)
        Me.rbBase10.TabIndex = 4
        Me.rbBase10.TabStop = True
        Me.rbBase10.Text = "Base 10 (SNIA)"
        Me.rbBase10.UseVisualStyleBackColor = True
        '
        'rbBase2
        '
        Me.rbBase2.AutoSize = True
        Me.rbBase2.Checked = True
        Me.rbBase2.Location = New System.Drawing.Point(17, 34)
        Me.rbBase2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbBase2.Name = "rbBase2"
        Me.rbBase2.Size = New System.Drawing.Size(103, 17)
        Me.rbBase2.TabIndex = 3
        Me.rbBase2.TabStop = True
        Me.rbBase2.Text = "Base 2 (GaldaLor)"
        Me.rbBase2.UseVisualStyleBackColor = True
        '
        'tabLocalization
        '
        Me.tabLocalization.Controls.Add(Me.gbLanguage)
        Me.tabLocalization.Location = New System.Drawing.Point(4, 25)
        Me.tabLocalization.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabLocalization.Name = "tabLocalization"
        Me.tabLocalization.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabLocalization.Size = New System.Drawing.Size(727, 574)
        Me.tabLocalization.TabIndex = 0
        Me.tabLocalization.Text = "Localization"
        Me.tabLocalization.UseVisualStyleBackColor = True
        '
        'gbLanguage
        '
        Me.gbLanguage.Controls.Add(Me.Label10)
        Me.gbLanguage.Controls.Add(Me.lblLocalizationLanguageSample)
        Me.gbLanguage.Controls.Add(Me.cbLocalizationLanguage)
        Me.gbLanguage.Controls.Add(Me.Label1)
        Me.gbLanguage.Location = New System.Drawing.Point(9, 7)
        Me.gbLanguage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbLanguage.Name = "gbLanguage"
        Me.gbLanguage.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbLanguage.Size = New System.Drawing.Size(709, 177)
        Me.gbLanguage.TabIndex = 0
        Me.gbLanguage.TabStop = False
        Me.gbLanguage.Text = "Language"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(7, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(276, 25)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Feature Not Implemented"
        '
        'lblLocalizationLanguageSample
        '
        Me.lblLocalizationLanguageSample.AutoSize = True
        Me.lblLocalizationLanguageSample.Location = New System.Drawing.Point(107, 79)
        Me.lblLocalizationLanguageSample.Name = "lblLocalizationLanguageSample"
        Me.lblLocalizationLanguageSample.Size = New System.Drawing.Size(50, 16)
        Me.lblLocalizationLanguageSample.TabIndex = 4
        Me.lblLocalizationLanguageSample.Text = "sample"
        '
        'cbLocalizationLanguage
        '
        Me.cbLocalizationLanguage.FormattingEnabled = True
        Me.cbLocalizationLanguage.Location = New System.Drawing.Point(111, 30)
        Me.cbLocalizationLanguage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbLocalizationLanguage.Name = "cbLocalizationLanguage"
        Me.cbLocalizationLanguage.Size = New System.Drawing.Size(214, 24)
        Me.cbLocalizationLanguage.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Language"
        '
        'tabNetwork
        '
        Me.tabNetwork.Controls.Add(Me.grpAuthentication)
        Me.tabNetwork.Location = New System.Drawing.Point(4, 25)
        Me.tabNetwork.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabNetwork.Size = New System.Drawing.Size(727, 574)
        Me.tabNetwork.TabIndex = 1
        Me.tabNetwork.Text = "Network"
        Me.tabNetwork.UseVisualStyleBackColor = True
        '
        'grpAuthentication
        '
        Me.grpAuthentication.Controls.Add(Me.txtPassword)
        Me.grpAuthentication.Controls.Add(Me.txtUsername)
        Me.grpAuthentication.Controls.Add(Me.lblPassword)
        Me.grpAuthentication.Controls.Add(Me.lblUsername)
        Me.grpAuthentication.Controls.Add(Me.cbSaveCredentials)
        Me.grpAuthentication.Controls.Add(Me.PictureBox11)
        Me.grpAuthentication.Location = New System.Drawing.Point(8, 17)
        Me.grpAuthentication.Name = "grpAuthentication"
        Me.grpAuthentication.Size = New System.Drawing.Size(709, 211)
        Me.grpAuthentication.TabIndex = 1
        Me.grpAuthentication.TabStop = False
        Me.grpAuthentication.Text = "Authentication"
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(263, 138)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(150, 22)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Location = New System.Drawing.Point(263, 100)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(150, 22)
        Me.txtUsername.TabIndex = 2
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Enabled = False
        Me.lblPassword.Location = New System.Drawing.Point(129, 141)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(69, 16)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "Password:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Enabled = False
        Me.lblUsername.Location = New System.Drawing.Point(129, 103)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(71, 16)
        Me.lblUsername.TabIndex = 1
        Me.lblUsername.Text = "Username:"
        '
        'cbSaveCredentials
        '
        Me.cbSaveCredentials.AutoSize = True
        Me.cbSaveCredentials.Location = New System.Drawing.Point(86, 65)
        Me.cbSaveCredentials.Name = "cbSaveCredentials"
        Me.cbSaveCredentials.Size = New System.Drawing.Size(257, 17)
        Me.cbSaveCredentials.TabIndex = 0
        Me.cbSaveCredentials.Text = "Store my GaldaLor NOW username and password."
        Me.cbSaveCredentials.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.Key
        Me.PictureBox11.Location = New System.Drawing.Point(7, 27)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.TabIndex = 0
        Me.PictureBox11.TabStop = False
        '
        'tabAutoComplete
        '
        Me.tabAutoComplete.Controls.Add(Me.cbUseAutoComplete)
        Me.tabAutoComplete.Controls.Add(Me.gbSuffixes)
        Me.tabAutoComplete.Controls.Add(Me.gbBaseNames)
        Me.tabAutoComplete.Location = New System.Drawing.Point(4, 25)
        Me.tabAutoComplete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabAutoComplete.Name = "tabAutoComplete"
        Me.tabAutoComplete.Size = New System.Drawing.Size(727, 574)
        Me.tabAutoComplete.TabIndex = 4
        Me.tabAutoComplete.Text = "Auto Complete"
        Me.tabAutoComplete.UseVisualStyleBackColor = True
        '
        'cbUseAutoComplete
        '
        Me.cbUseAutoComplete.AutoSize = True
        Me.cbUseAutoComplete.Location = New System.Drawing.Point(20, 20)
        Me.cbUseAutoComplete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbUseAutoComplete.Name = "cbUseAutoComplete"
        Me.cbUseAutoComplete.Size = New System.Drawing.Size(278, 17)
        Me.cbUseAutoComplete.TabIndex = 13
        Me.cbUseAutoComplete.Text = "Use Auto Complete to generate names for containers."
        Me.cbUseAutoComplete.UseVisualStyleBackColor = True
        '
        'gbSuffixes
        '
        Me.gbSuffixes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSuffixes.Controls.Add(Me.pbNumericalSuffix)
        Me.gbSuffixes.Controls.Add(Me.cbUseAutoCompleteNumericalSuffix)
        Me.gbSuffixes.Controls.Add(Me.tbAutoCompleteNumericalSuffix)
        Me.gbSuffixes.Controls.Add(Me.Label27)
        Me.gbSuffixes.Location = New System.Drawing.Point(9, 48)
        Me.gbSuffixes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbSuffixes.Name = "gbSuffixes"
        Me.gbSuffixes.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbSuffixes.Size = New System.Drawing.Size(709, 68)
        Me.gbSuffixes.TabIndex = 27
        Me.gbSuffixes.TabStop = False
        Me.gbSuffixes.Text = "Suffixes"
        '
        'pbNumericalSuffix
        '
        Me.pbNumericalSuffix.Image = CType(resources.GetObject("pbNumericalSuffix.Image"), System.Drawing.Image)
        Me.pbNumericalSuffix.Location = New System.Drawing.Point(397, 42)
        Me.pbNumericalSuffix.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbNumericalSuffix.Name = "pbNumericalSuffix"
        Me.pbNumericalSuffix.Size = New System.Drawing.Size(19, 20)
        Me.pbNumericalSuffix.TabIndex = 13
        Me.pbNumericalSuffix.TabStop = False
        '
        'cbUseAutoCompleteNumericalSuffix
        '
        Me.cbUseAutoCompleteNumericalSuffix.AutoSize = True
        Me.cbUseAutoCompleteNumericalSuffix.Location = New System.Drawing.Point(451, 32)
        Me.cbUseAutoCompleteNumericalSuffix.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbUseAutoCompleteNumericalSuffix.Name = "cbUseAutoCompleteNumericalSuffix"
        Me.cbUseAutoCompleteNumericalSuffix.Size = New System.Drawing.Size(124, 17)
        Me.cbUseAutoCompleteNumericalSuffix.TabIndex = 12
        Me.cbUseAutoCompleteNumericalSuffix.Text = "Use Numerical Suffix"
        Me.cbUseAutoCompleteNumericalSuffix.UseVisualStyleBackColor = True
        '
        'tbAutoCompleteNumericalSuffix
        '
        Me.tbAutoCompleteNumericalSuffix.Location = New System.Drawing.Point(208, 30)
        Me.tbAutoCompleteNumericalSuffix.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteNumericalSuffix.Name = "tbAutoCompleteNumericalSuffix"
        Me.tbAutoCompleteNumericalSuffix.ReadOnly = True
        Me.tbAutoCompleteNumericalSuffix.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteNumericalSuffix.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 33)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 16)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Numerical Suffix"
        '
        'gbBaseNames
        '
        Me.gbBaseNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBaseNames.Controls.Add(Me.Label15)
        Me.gbBaseNames.Controls.Add(Me.lblAutoCompleteBaseNameMetaLUNExample)
        Me.gbBaseNames.Controls.Add(Me.lblAutoCompleteBaseNameLUNExample)
        Me.gbBaseNames.Controls.Add(Me.lblAutoCompleteBaseNameFlexVolExample)
        Me.gbBaseNames.Controls.Add(Me.lblAutoCompleteBaseNameAggregateExample)
        Me.gbBaseNames.Controls.Add(Me.lblAutoCompleteBaseNameTradVolExample)
        Me.gbBaseNames.Controls.Add(Me.Label9)
        Me.gbBaseNames.Controls.Add(Me.tbAutoCompleteBaseNameMetaLUN)
        Me.gbBaseNames.Controls.Add(Me.Label8)
        Me.gbBaseNames.Controls.Add(Me.tbAutoCompleteBaseNameLUN)
        Me.gbBaseNames.Controls.Add(Me.Label7)
        Me.gbBaseNames.Controls.Add(Me.tbAutoCompleteBaseNameFlexVol)
        Me.gbBaseNames.Controls.Add(Me.Label6)
        Me.gbBaseNames.Controls.Add(Me.tbAutoCompleteBaseNameAggregate)
        Me.gbBaseNames.Controls.Add(Me.Label5)
        Me.gbBaseNames.Controls.Add(Me.tbAutoCompleteBaseNameTradVol)
        Me.gbBaseNames.Controls.Add(Me.Label4)
        Me.gbBaseNames.Location = New System.Drawing.Point(9, 123)
        Me.gbBaseNames.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBaseNames.Name = "gbBaseNames"
        Me.gbBaseNames.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbBaseNames.Size = New System.Drawing.Size(709, 254)
        Me.gbBaseNames.TabIndex = 10
        Me.gbBaseNames.TabStop = False
        Me.gbBaseNames.Text = "Base Names"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(393, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 18)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Example"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAutoCompleteBaseNameMetaLUNExample
        '
        Me.lblAutoCompleteBaseNameMetaLUNExample.AutoSize = True
        Me.lblAutoCompleteBaseNameMetaLUNExample.Location = New System.Drawing.Point(393, 198)
        Me.lblAutoCompleteBaseNameMetaLUNExample.Name = "lblAutoCompleteBaseNameMetaLUNExample"
        Me.lblAutoCompleteBaseNameMetaLUNExample.Size = New System.Drawing.Size(57, 16)
        Me.lblAutoCompleteBaseNameMetaLUNExample.TabIndex = 25
        Me.lblAutoCompleteBaseNameMetaLUNExample.Text = "example"
        '
        'lblAutoCompleteBaseNameLUNExample
        '
        Me.lblAutoCompleteBaseNameLUNExample.AutoSize = True
        Me.lblAutoCompleteBaseNameLUNExample.Location = New System.Drawing.Point(393, 166)
        Me.lblAutoCompleteBaseNameLUNExample.Name = "lblAutoCompleteBaseNameLUNExample"
        Me.lblAutoCompleteBaseNameLUNExample.Size = New System.Drawing.Size(57, 16)
        Me.lblAutoCompleteBaseNameLUNExample.TabIndex = 24
        Me.lblAutoCompleteBaseNameLUNExample.Text = "example"
        '
        'lblAutoCompleteBaseNameFlexVolExample
        '
        Me.lblAutoCompleteBaseNameFlexVolExample.AutoSize = True
        Me.lblAutoCompleteBaseNameFlexVolExample.Location = New System.Drawing.Point(393, 134)
        Me.lblAutoCompleteBaseNameFlexVolExample.Name = "lblAutoCompleteBaseNameFlexVolExample"
        Me.lblAutoCompleteBaseNameFlexVolExample.Size = New System.Drawing.Size(57, 16)
        Me.lblAutoCompleteBaseNameFlexVolExample.TabIndex = 23
        Me.lblAutoCompleteBaseNameFlexVolExample.Text = "example"
        '
        'lblAutoCompleteBaseNameAggregateExample
        '
        Me.lblAutoCompleteBaseNameAggregateExample.AutoSize = True
        Me.lblAutoCompleteBaseNameAggregateExample.Location = New System.Drawing.Point(393, 102)
        Me.lblAutoCompleteBaseNameAggregateExample.Name = "lblAutoCompleteBaseNameAggregateExample"
        Me.lblAutoCompleteBaseNameAggregateExample.Size = New System.Drawing.Size(57, 16)
        Me.lblAutoCompleteBaseNameAggregateExample.TabIndex = 22
        Me.lblAutoCompleteBaseNameAggregateExample.Text = "example"
        '
        'lblAutoCompleteBaseNameTradVolExample
        '
        Me.lblAutoCompleteBaseNameTradVolExample.AutoSize = True
        Me.lblAutoCompleteBaseNameTradVolExample.Location = New System.Drawing.Point(393, 70)
        Me.lblAutoCompleteBaseNameTradVolExample.Name = "lblAutoCompleteBaseNameTradVolExample"
        Me.lblAutoCompleteBaseNameTradVolExample.Size = New System.Drawing.Size(57, 16)
        Me.lblAutoCompleteBaseNameTradVolExample.TabIndex = 21
        Me.lblAutoCompleteBaseNameTradVolExample.Text = "example"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(208, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 18)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Base Name"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbAutoCompleteBaseNameMetaLUN
        '
        Me.tbAutoCompleteBaseNameMetaLUN.Location = New System.Drawing.Point(208, 195)
        Me.tbAutoCompleteBaseNameMetaLUN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteBaseNameMetaLUN.Name = "tbAutoCompleteBaseNameMetaLUN"
        Me.tbAutoCompleteBaseNameMetaLUN.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteBaseNameMetaLUN.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "MetaLUNs"
        '
        'tbAutoCompleteBaseNameLUN
        '
        Me.tbAutoCompleteBaseNameLUN.Location = New System.Drawing.Point(208, 163)
        Me.tbAutoCompleteBaseNameLUN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteBaseNameLUN.Name = "tbAutoCompleteBaseNameLUN"
        Me.tbAutoCompleteBaseNameLUN.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteBaseNameLUN.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "LUNs"
        '
        'tbAutoCompleteBaseNameFlexVol
        '
        Me.tbAutoCompleteBaseNameFlexVol.Location = New System.Drawing.Point(208, 131)
        Me.tbAutoCompleteBaseNameFlexVol.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteBaseNameFlexVol.Name = "tbAutoCompleteBaseNameFlexVol"
        Me.tbAutoCompleteBaseNameFlexVol.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteBaseNameFlexVol.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "FlexVols"
        '
        'tbAutoCompleteBaseNameAggregate
        '
        Me.tbAutoCompleteBaseNameAggregate.Location = New System.Drawing.Point(208, 99)
        Me.tbAutoCompleteBaseNameAggregate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteBaseNameAggregate.Name = "tbAutoCompleteBaseNameAggregate"
        Me.tbAutoCompleteBaseNameAggregate.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteBaseNameAggregate.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Aggregates"
        '
        'tbAutoCompleteBaseNameTradVol
        '
        Me.tbAutoCompleteBaseNameTradVol.Location = New System.Drawing.Point(208, 67)
        Me.tbAutoCompleteBaseNameTradVol.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbAutoCompleteBaseNameTradVol.Name = "tbAutoCompleteBaseNameTradVol"
        Me.tbAutoCompleteBaseNameTradVol.Size = New System.Drawing.Size(170, 22)
        Me.tbAutoCompleteBaseNameTradVol.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Traditional Volumes"
        '
        'tabFileResources
        '
        Me.tabFileResources.Controls.Add(Me.GroupBox4)
        Me.tabFileResources.Location = New System.Drawing.Point(4, 25)
        Me.tabFileResources.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabFileResources.Name = "tabFileResources"
        Me.tabFileResources.Size = New System.Drawing.Size(727, 574)
        Me.tabFileResources.TabIndex = 6
        Me.tabFileResources.Text = "File Resources"
        Me.tabFileResources.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.lblAutoSaveTimeInterval)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_AutoSaveValue)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.tbMyPortfolioBackupDirectory)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.clSetMyPortfolioDefault)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.PictureBox10)
        Me.GroupBox4.Controls.Add(Me.tbMyPortfolioDefault)
        Me.GroupBox4.Controls.Add(Me.tbApplicationPath)
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(709, 303)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Application File System Resources"
        '
        'lblAutoSaveTimeInterval
        '
        Me.lblAutoSaveTimeInterval.AutoSize = True
        Me.lblAutoSaveTimeInterval.Location = New System.Drawing.Point(82, 272)
        Me.lblAutoSaveTimeInterval.Name = "lblAutoSaveTimeInterval"
        Me.lblAutoSaveTimeInterval.Size = New System.Drawing.Size(216, 16)
        Me.lblAutoSaveTimeInterval.TabIndex = 10
        Me.lblAutoSaveTimeInterval.Text = "Auto Save Backup File (in Minutes):"
        '
        'NumericUpDown_AutoSaveValue
        '
        Me.NumericUpDown_AutoSaveValue.Location = New System.Drawing.Point(304, 270)
        Me.NumericUpDown_AutoSaveValue.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown_AutoSaveValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_AutoSaveValue.Name = "NumericUpDown_AutoSaveValue"
        Me.NumericUpDown_AutoSaveValue.Size = New System.Drawing.Size(43, 22)
        Me.NumericUpDown_AutoSaveValue.TabIndex = 9
        Me.NumericUpDown_AutoSaveValue.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(583, 196)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 16)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "(Read Only)"
        '
        'tbMyPortfolioBackupDirectory
        '
        Me.tbMyPortfolioBackupDirectory.Location = New System.Drawing.Point(85, 218)
        Me.tbMyPortfolioBackupDirectory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbMyPortfolioBackupDirectory.Name = "tbMyPortfolioBackupDirectory"
        Me.tbMyPortfolioBackupDirectory.ReadOnly = True
        Me.tbMyPortfolioBackupDirectory.Size = New System.Drawing.Size(575, 22)
        Me.tbMyPortfolioBackupDirectory.TabIndex = 10
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(82, 196)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(158, 16)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "'My Portfolio' Backup File:"
        '
        'clSetMyPortfolioDefault
        '
        Me.clSetMyPortfolioDefault.Image = CType(resources.GetObject("clSetMyPortfolioDefault.Image"), System.Drawing.Image)
        Me.clSetMyPortfolioDefault.Location = New System.Drawing.Point(665, 128)
        Me.clSetMyPortfolioDefault.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clSetMyPortfolioDefault.Name = "clSetMyPortfolioDefault"
        Me.clSetMyPortfolioDefault.Size = New System.Drawing.Size(42, 42)
        Me.clSetMyPortfolioDefault.TabIndex = 8
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(583, 37)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 16)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "(Read Only)"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(7, 27)
        Me.PictureBox10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(56, 59)
        Me.PictureBox10.TabIndex = 4
        Me.PictureBox10.TabStop = False
        '
        'tbMyPortfolioDefault
        '
        Me.tbMyPortfolioDefault.Location = New System.Drawing.Point(85, 139)
        Me.tbMyPortfolioDefault.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbMyPortfolioDefault.Name = "tbMyPortfolioDefault"
        Me.tbMyPortfolioDefault.ReadOnly = True
        Me.tbMyPortfolioDefault.Size = New System.Drawing.Size(575, 22)
        Me.tbMyPortfolioDefault.TabIndex = 6
        '
        'tbApplicationPath
        '
        Me.tbApplicationPath.Location = New System.Drawing.Point(85, 60)
        Me.tbApplicationPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbApplicationPath.Name = "tbApplicationPath"
        Me.tbApplicationPath.ReadOnly = True
        Me.tbApplicationPath.Size = New System.Drawing.Size(575, 22)
        Me.tbApplicationPath.TabIndex = 6
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(82, 117)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(154, 16)
        Me.Label50.TabIndex = 5
        Me.Label50.Text = "'My Portfolio' Default File:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(82, 38)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(198, 16)
        Me.Label51.TabIndex = 5
        Me.Label51.Text = "Application Installation Directory:"
        '
        'tabStartup
        '
        Me.tabStartup.Controls.Add(Me.GroupBox1)
        Me.tabStartup.Location = New System.Drawing.Point(4, 25)
        Me.tabStartup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabStartup.Name = "tabStartup"
        Me.tabStartup.Size = New System.Drawing.Size(727, 574)
        Me.tabStartup.TabIndex = 3
        Me.tabStartup.Text = "Startup"
        Me.tabStartup.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.cbShowNews)
        Me.GroupBox1.Controls.Add(Me.cbShowTips)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(709, 219)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Startup Behavior"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(28, 36)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(56, 59)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(28, 122)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 59)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'cbShowNews
        '
        Me.cbShowNews.AutoSize = True
        Me.cbShowNews.Location = New System.Drawing.Point(101, 142)
        Me.cbShowNews.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbShowNews.Name = "cbShowNews"
        Me.cbShowNews.Size = New System.Drawing.Size(83, 17)
        Me.cbShowNews.TabIndex = 2
        Me.cbShowNews.Text = "Show News"
        Me.cbShowNews.UseVisualStyleBackColor = True
        '
        'cbShowTips
        '
        Me.cbShowTips.AutoSize = True
        Me.cbShowTips.Location = New System.Drawing.Point(101, 55)
        Me.cbShowTips.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbShowTips.Name = "cbShowTips"
        Me.cbShowTips.Size = New System.Drawing.Size(112, 17)
        Me.cbShowTips.TabIndex = 1
        Me.cbShowTips.Text = "Show Home Page"
        Me.cbShowTips.UseVisualStyleBackColor = True
        '
        'tcOptions
        '
        Me.tcOptions.Controls.Add(Me.tabStartup)
        Me.tcOptions.Controls.Add(Me.tabFileResources)
        Me.tcOptions.Controls.Add(Me.tabAutoComplete)
        Me.tcOptions.Controls.Add(Me.tabNetwork)
        Me.tcOptions.Controls.Add(Me.tabLocalization)
        Me.tcOptions.Controls.Add(Me.tabFormulaTweaks)
        Me.tcOptions.Controls.Add(Me.tabMetrics)
        Me.tcOptions.Controls.Add(Me.tabSupport)
        Me.tcOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcOptions.Location = New System.Drawing.Point(0, 0)
        Me.tcOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.SelectedIndex = 0
        Me.tcOptions.Size = New System.Drawing.Size(735, 603)
        Me.tcOptions.TabIndex = 0
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 662)
        Me.Controls.Add(Me.tcOptions)
        Me.Controls.Add(Me.ButtonBar1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSupport.ResumeLayout(False)
        Me.lytSupportPanel.ResumeLayout(False)
        Me.lytSupportPanel.PerformLayout()
        Me.grpSystemInformation.ResumeLayout(False)
        Me.grpSystemInformation.PerformLayout()
        Me.lytSystemInformation.ResumeLayout(False)
        Me.lytSystemInformation.PerformLayout()
        Me.grpUserInformation.ResumeLayout(False)
        Me.lytUserInformation.ResumeLayout(False)
        Me.lytUserInformation.PerformLayout()
        Me.grpSupportOptions.ResumeLayout(False)
        Me.grpSupportOptions.PerformLayout()
        Me.lytSupportOptions.ResumeLayout(False)
        Me.lytSupportOptions.PerformLayout()
        Me.tabMetrics.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.tabFormulaTweaks.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbComputationalBaseHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLocalization.ResumeLayout(False)
        Me.gbLanguage.ResumeLayout(False)
        Me.gbLanguage.PerformLayout()
        Me.tabNetwork.ResumeLayout(False)
        Me.grpAuthentication.ResumeLayout(False)
        Me.grpAuthentication.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAutoComplete.ResumeLayout(False)
        Me.tabAutoComplete.PerformLayout()
        Me.gbSuffixes.ResumeLayout(False)
        Me.gbSuffixes.PerformLayout()
        CType(Me.pbNumericalSuffix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBaseNames.ResumeLayout(False)
        Me.gbBaseNames.PerformLayout()
        Me.tabFileResources.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown_AutoSaveValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clSetMyPortfolioDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStartup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
