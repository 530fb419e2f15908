Imports System.ComponentModel
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.AsupWrangler

Partial Public Class frmCUA
    Inherits SynergyForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCUA))
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.CUAStatus = New System.Windows.Forms.StatusStrip()
        Me.mainTabControl = New System.Windows.Forms.TabControl()
        Me.importTab = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Autosupportdisabledtext = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.AsupSearchControl1 = New com.galdalor.pelnevan.synergy.AsupWrangler.AsupSearchControl()
        Me.asupProgressBar = New System.Windows.Forms.ProgressBar()
        Me.progressLabel = New System.Windows.Forms.Label()
        Me.sectionProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Open_CUA_Templates = New System.Windows.Forms.LinkLabel()
        Me.openButton = New System.Windows.Forms.Button()
        Me.reviewTab = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.systemID = New System.Windows.Forms.TextBox()
        Me.release = New System.Windows.Forms.TextBox()
        Me.serialNumber = New System.Windows.Forms.TextBox()
        Me.systemModel = New System.Windows.Forms.TextBox()
        Me.systemName = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.systemTree = New System.Windows.Forms.TreeView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.configTab = New System.Windows.Forms.TabControl()
        Me.slots = New System.Windows.Forms.TabPage()
        Me.slotText = New System.Windows.Forms.TextBox()
        Me.adapters = New System.Windows.Forms.TabPage()
        Me.adapterText = New System.Windows.Forms.TextBox()
        Me.ports = New System.Windows.Forms.TabPage()
        Me.portText = New System.Windows.Forms.TextBox()
        Me.loops = New System.Windows.Forms.TabPage()
        Me.loopText = New System.Windows.Forms.TextBox()
        Me.shelves = New System.Windows.Forms.TabPage()
        Me.shelfText = New System.Windows.Forms.TextBox()
        Me.disks = New System.Windows.Forms.TabPage()
        Me.disksText = New System.Windows.Forms.TextBox()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.partnerTree = New System.Windows.Forms.TreeView()
        Me.storageGroup = New System.Windows.Forms.GroupBox()
        Me.freePorts = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.unidentifiedDrives = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.usedPorts = New System.Windows.Forms.TextBox()
        Me.availableSlots = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.installedPorts = New System.Windows.Forms.TextBox()
        Me.l_unidentifiedDrives = New System.Windows.Forms.Label()
        Me.freeSlots = New System.Windows.Forms.TextBox()
        Me.tb_expansionDrives = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.usedSlots = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tb_currentDriveCount = New System.Windows.Forms.TextBox()
        Me.numberofshelves = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tb_maxDriveCount = New System.Windows.Forms.TextBox()
        Me.tb_expansionTB = New System.Windows.Forms.TextBox()
        Me.Numberofloops = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tb_currentRawTB = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tb_maxRawTB = New System.Windows.Forms.TextBox()
        Me.adviseTab = New System.Windows.Forms.TabPage()
        Me.multipathGroup = New System.Windows.Forms.GroupBox()
        Me.mpNo = New System.Windows.Forms.RadioButton()
        Me.mpYes = New System.Windows.Forms.RadioButton()
        Me.EmailFeedback = New System.Windows.Forms.LinkLabel()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.powerCordGroup = New System.Windows.Forms.GroupBox()
        Me.thirdPartyPower = New System.Windows.Forms.ComboBox()
        Me.thirdPartyCabinet = New System.Windows.Forms.RadioButton()
        Me.GaldaLorCabinet = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.outputButton = New System.Windows.Forms.Button()
        Me.quoteGrid = New System.Windows.Forms.DataGridView()
        Me.quoteQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quotePartNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quoteDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Advise = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Clear = New System.Windows.Forms.Button()
        Me.upgradeGrid = New System.Windows.Forms.DataGridView()
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.driveType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.capacity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Speed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existingLoop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisttoNextShelf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemQuantity = New System.Windows.Forms.NumericUpDown()
        Me.DisttoNextShelfComboBox1 = New System.Windows.Forms.ComboBox()
        Me.loopCombo = New System.Windows.Forms.ComboBox()
        Me.Remove = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.capacityCombo = New System.Windows.Forms.ComboBox()
        Me.addButton = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.driveTypeCombo = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.diskShelfCombo = New System.Windows.Forms.ComboBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.AsupSearchResults1 = New com.galdalor.pelnevan.synergy.AsupWrangler.AsupSearchResults()
        Me.AsupSectionLoader1 = New com.galdalor.pelnevan.synergy.AsupWrangler.LoadsAsupSectionsFromIntranetRepository(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.mainTabControl.SuspendLayout()
        Me.importTab.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.reviewTab.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.configTab.SuspendLayout()
        Me.slots.SuspendLayout()
        Me.adapters.SuspendLayout()
        Me.ports.SuspendLayout()
        Me.loops.SuspendLayout()
        Me.shelves.SuspendLayout()
        Me.disks.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.storageGroup.SuspendLayout()
        Me.adviseTab.SuspendLayout()
        Me.multipathGroup.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.powerCordGroup.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.quoteGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.upgradeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AsupSearchResults1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "OpenFileDialog1"
        '
        'CUAStatus
        '
        Me.CUAStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.SetColumnSpan(Me.CUAStatus, 3)
        Me.CUAStatus.Dock = System.Windows.Forms.DockStyle.None
        Me.CUAStatus.Location = New System.Drawing.Point(0, 723)
        Me.CUAStatus.Name = "CUAStatus"
        Me.CUAStatus.Size = New System.Drawing.Size(821, 22)
        Me.CUAStatus.TabIndex = 1
        Me.CUAStatus.Text = "CUA Status"
        '
        'mainTabControl
        '
        Me.mainTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.SetColumnSpan(Me.mainTabControl, 3)
        Me.mainTabControl.Controls.Add(Me.importTab)
        Me.mainTabControl.Controls.Add(Me.reviewTab)
        Me.mainTabControl.Controls.Add(Me.adviseTab)
        Me.mainTabControl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mainTabControl.Location = New System.Drawing.Point(3, 68)
        Me.mainTabControl.MinimumSize = New System.Drawing.Size(815, 652)
        Me.mainTabControl.Name = "mainTabControl"
        ' The tab images the pages name (blank placeholders): Mono's TabPage.ImageKey needs the list.
        Me.mainTabControl.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.mainTabControl.ImageList.Images.Add("Import.png", New System.Drawing.Bitmap(16, 16))
        Me.mainTabControl.ImageList.Images.Add("Review.png", New System.Drawing.Bitmap(16, 16))
        Me.mainTabControl.ImageList.Images.Add("Advise.png", New System.Drawing.Bitmap(16, 16))
        Me.mainTabControl.SelectedIndex = 0
        Me.mainTabControl.Size = New System.Drawing.Size(815, 652)
        Me.mainTabControl.TabIndex = 0
        '
        'importTab
        '
        Me.importTab.BackColor = System.Drawing.Color.Transparent
        Me.importTab.Controls.Add(Me.TableLayoutPanel1)
        Me.importTab.ImageKey = "Import.png"
        Me.importTab.Location = New System.Drawing.Point(4, 24)
        Me.importTab.Name = "importTab"
        Me.importTab.Padding = New System.Windows.Forms.Padding(3)
        Me.importTab.Size = New System.Drawing.Size(807, 624)
        Me.importTab.TabIndex = 2
        Me.importTab.Text = "Import"
        Me.importTab.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Autosupportdisabledtext, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Open_CUA_Templates, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.openButton, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(801, 618)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Autosupportdisabledtext
        '
        Me.Autosupportdisabledtext.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Autosupportdisabledtext, 2)
        Me.Autosupportdisabledtext.Location = New System.Drawing.Point(3, 577)
        Me.Autosupportdisabledtext.Multiline = True
        Me.Autosupportdisabledtext.Name = "Autosupportdisabledtext"
        Me.Autosupportdisabledtext.ReadOnly = True
        Me.Autosupportdisabledtext.Size = New System.Drawing.Size(795, 38)
        Me.Autosupportdisabledtext.TabIndex = 3
        Me.Autosupportdisabledtext.Text = "Warning: AutoSupport functionality disabled due to issue with connectivity to central database. GaldaLor internal VPN connectivity required. Please import sysconfig -a via text file."
        Me.Autosupportdisabledtext.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox6, 2)
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox6.Controls.Add(Me.sectionProgressBar)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 40)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(795, 528)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Open sysconfig from Autosupport"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.AsupSearchControl1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.asupProgressBar, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.progressLabel, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(789, 508)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'AsupSearchControl1
        '
        Me.AsupSearchControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AsupSearchControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AsupSearchControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsupSearchControl1.Location = New System.Drawing.Point(3, 3)
        Me.AsupSearchControl1.Name = "AsupSearchControl1"
        Me.AsupSearchControl1.SearchEnabled = False
        Me.AsupSearchControl1.Size = New System.Drawing.Size(783, 453)
        Me.AsupSearchControl1.TabIndex = 0
        '
        'asupProgressBar
        '
        Me.asupProgressBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.asupProgressBar.Location = New System.Drawing.Point(3, 492)
        Me.asupProgressBar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.asupProgressBar.Name = "asupProgressBar"
        Me.asupProgressBar.Size = New System.Drawing.Size(783, 10)
        Me.asupProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.asupProgressBar.TabIndex = 2
        Me.asupProgressBar.Visible = False
        '
        'progressLabel
        '
        Me.progressLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progressLabel.AutoSize = True
        Me.progressLabel.Location = New System.Drawing.Point(3, 465)
        Me.progressLabel.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.progressLabel.Name = "progressLabel"
        Me.progressLabel.Size = New System.Drawing.Size(783, 15)
        Me.progressLabel.TabIndex = 1
        Me.progressLabel.Text = "progressLabel"
        Me.progressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.progressLabel.Visible = False
        '
        'sectionProgressBar
        '
        Me.sectionProgressBar.Location = New System.Drawing.Point(6, 328)
        Me.sectionProgressBar.Name = "sectionProgressBar"
        Me.sectionProgressBar.Size = New System.Drawing.Size(678, 10)
        Me.sectionProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.sectionProgressBar.TabIndex = 2
        Me.sectionProgressBar.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(0, 15)
        Me.Label27.TabIndex = 1
        '
        'Open_CUA_Templates
        '
        Me.Open_CUA_Templates.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Open_CUA_Templates.AutoSize = True
        Me.Open_CUA_Templates.Location = New System.Drawing.Point(664, 0)
        Me.Open_CUA_Templates.Name = "Open_CUA_Templates"
        Me.Open_CUA_Templates.Size = New System.Drawing.Size(134, 34)
        Me.Open_CUA_Templates.TabIndex = 1
        Me.Open_CUA_Templates.TabStop = True
        Me.Open_CUA_Templates.Text = "Open Email Templates"
        Me.Open_CUA_Templates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'openButton
        '
        Me.openButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.openButton.Location = New System.Drawing.Point(3, 3)
        Me.openButton.Name = "openButton"
        Me.openButton.Size = New System.Drawing.Size(204, 28)
        Me.openButton.TabIndex = 0
        Me.openButton.Text = "Open Sysconfig from file"
        Me.openButton.UseVisualStyleBackColor = True
        '
        'reviewTab
        '
        Me.reviewTab.Controls.Add(Me.TableLayoutPanel2)
        Me.reviewTab.ImageKey = "Review.png"
        Me.reviewTab.Location = New System.Drawing.Point(4, 24)
        Me.reviewTab.Name = "reviewTab"
        Me.reviewTab.Padding = New System.Windows.Forms.Padding(3)
        Me.reviewTab.Size = New System.Drawing.Size(807, 624)
        Me.reviewTab.TabIndex = 0
        Me.reviewTab.Text = "Review"
        Me.reviewTab.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.52465!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.47535!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.storageGroup, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.943!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 73.05699!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(791, 579)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.systemID)
        Me.GroupBox1.Controls.Add(Me.release)
        Me.GroupBox1.Controls.Add(Me.serialNumber)
        Me.GroupBox1.Controls.Add(Me.systemModel)
        Me.GroupBox1.Controls.Add(Me.systemName)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(274, 149)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "System"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "System ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Release"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Serial Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "System Model"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "System Name"
        '
        'systemID
        '
        Me.systemID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemID.Location = New System.Drawing.Point(143, 98)
        Me.systemID.Name = "systemID"
        Me.systemID.Size = New System.Drawing.Size(124, 20)
        Me.systemID.TabIndex = 10
        Me.systemID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'release
        '
        Me.release.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.release.Location = New System.Drawing.Point(143, 123)
        Me.release.Name = "release"
        Me.release.Size = New System.Drawing.Size(124, 20)
        Me.release.TabIndex = 3
        Me.release.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'serialNumber
        '
        Me.serialNumber.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.serialNumber.Location = New System.Drawing.Point(143, 73)
        Me.serialNumber.Name = "serialNumber"
        Me.serialNumber.Size = New System.Drawing.Size(124, 20)
        Me.serialNumber.TabIndex = 2
        Me.serialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'systemModel
        '
        Me.systemModel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemModel.Location = New System.Drawing.Point(143, 48)
        Me.systemModel.Name = "systemModel"
        Me.systemModel.Size = New System.Drawing.Size(124, 20)
        Me.systemModel.TabIndex = 1
        Me.systemModel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'systemName
        '
        Me.systemName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemName.Location = New System.Drawing.Point(143, 23)
        Me.systemName.Name = "systemName"
        Me.systemName.Size = New System.Drawing.Size(124, 20)
        Me.systemName.TabIndex = 0
        Me.systemName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(283, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TableLayoutPanel2.SetRowSpan(Me.TabControl1, 2)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(405, 571)
        Me.TabControl1.TabIndex = 21
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.systemTree)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(397, 543)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Summary"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'systemTree
        '
        Me.systemTree.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemTree.Location = New System.Drawing.Point(0, 3)
        Me.systemTree.Name = "systemTree"
        Me.systemTree.ShowNodeToolTips = True
        Me.systemTree.Size = New System.Drawing.Size(400, 537)
        Me.systemTree.TabIndex = 13
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.configTab)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(397, 543)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Detailed View"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'configTab
        '
        Me.configTab.Controls.Add(Me.slots)
        Me.configTab.Controls.Add(Me.adapters)
        Me.configTab.Controls.Add(Me.ports)
        Me.configTab.Controls.Add(Me.loops)
        Me.configTab.Controls.Add(Me.shelves)
        Me.configTab.Controls.Add(Me.disks)
        Me.configTab.Location = New System.Drawing.Point(0, -1)
        Me.configTab.Name = "configTab"
        Me.configTab.SelectedIndex = 0
        Me.configTab.Size = New System.Drawing.Size(494, 710)
        Me.configTab.TabIndex = 11
        '
        'slots
        '
        Me.slots.Controls.Add(Me.slotText)
        Me.slots.Location = New System.Drawing.Point(4, 24)
        Me.slots.Name = "slots"
        Me.slots.Padding = New System.Windows.Forms.Padding(3)
        Me.slots.Size = New System.Drawing.Size(486, 682)
        Me.slots.TabIndex = 0
        Me.slots.Text = "Slots"
        Me.slots.UseVisualStyleBackColor = True
        '
        'slotText
        '
        Me.slotText.Location = New System.Drawing.Point(0, 0)
        Me.slotText.Multiline = True
        Me.slotText.Name = "slotText"
        Me.slotText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.slotText.Size = New System.Drawing.Size(484, 609)
        Me.slotText.TabIndex = 0
        '
        'adapters
        '
        Me.adapters.Controls.Add(Me.adapterText)
        Me.adapters.Location = New System.Drawing.Point(4, 24)
        Me.adapters.Name = "adapters"
        Me.adapters.Size = New System.Drawing.Size(486, 682)
        Me.adapters.TabIndex = 5
        Me.adapters.Text = "Adapters"
        Me.adapters.UseVisualStyleBackColor = True
        '
        'adapterText
        '
        Me.adapterText.Location = New System.Drawing.Point(-2, 0)
        Me.adapterText.Multiline = True
        Me.adapterText.Name = "adapterText"
        Me.adapterText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.adapterText.Size = New System.Drawing.Size(483, 609)
        Me.adapterText.TabIndex = 1
        '
        'ports
        '
        Me.ports.Controls.Add(Me.portText)
        Me.ports.Location = New System.Drawing.Point(4, 24)
        Me.ports.Name = "ports"
        Me.ports.Padding = New System.Windows.Forms.Padding(3)
        Me.ports.Size = New System.Drawing.Size(486, 682)
        Me.ports.TabIndex = 1
        Me.ports.Text = "Ports"
        Me.ports.UseVisualStyleBackColor = True
        '
        'portText
        '
        Me.portText.Location = New System.Drawing.Point(0, 0)
        Me.portText.Multiline = True
        Me.portText.Name = "portText"
        Me.portText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.portText.Size = New System.Drawing.Size(481, 678)
        Me.portText.TabIndex = 1
        '
        'loops
        '
        Me.loops.Controls.Add(Me.loopText)
        Me.loops.Location = New System.Drawing.Point(4, 24)
        Me.loops.Name = "loops"
        Me.loops.Size = New System.Drawing.Size(486, 682)
        Me.loops.TabIndex = 2
        Me.loops.Text = "Loops"
        Me.loops.UseVisualStyleBackColor = True
        '
        'loopText
        '
        Me.loopText.Location = New System.Drawing.Point(0, 0)
        Me.loopText.Multiline = True
        Me.loopText.Name = "loopText"
        Me.loopText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.loopText.Size = New System.Drawing.Size(480, 677)
        Me.loopText.TabIndex = 1
        '
        'shelves
        '
        Me.shelves.Controls.Add(Me.shelfText)
        Me.shelves.Location = New System.Drawing.Point(4, 24)
        Me.shelves.Name = "shelves"
        Me.shelves.Size = New System.Drawing.Size(486, 682)
        Me.shelves.TabIndex = 4
        Me.shelves.Text = "Shelves"
        Me.shelves.UseVisualStyleBackColor = True
        '
        'shelfText
        '
        Me.shelfText.Location = New System.Drawing.Point(0, 0)
        Me.shelfText.Multiline = True
        Me.shelfText.Name = "shelfText"
        Me.shelfText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.shelfText.Size = New System.Drawing.Size(480, 678)
        Me.shelfText.TabIndex = 2
        '
        'disks
        '
        Me.disks.Controls.Add(Me.disksText)
        Me.disks.Location = New System.Drawing.Point(4, 24)
        Me.disks.Name = "disks"
        Me.disks.Size = New System.Drawing.Size(486, 682)
        Me.disks.TabIndex = 3
        Me.disks.Text = "Disks"
        Me.disks.UseVisualStyleBackColor = True
        '
        'disksText
        '
        Me.disksText.Location = New System.Drawing.Point(0, 0)
        Me.disksText.Multiline = True
        Me.disksText.Name = "disksText"
        Me.disksText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.disksText.Size = New System.Drawing.Size(481, 678)
        Me.disksText.TabIndex = 1
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.RichTextBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(397, 543)
        Me.TabPage13.TabIndex = 3
        Me.TabPage13.Text = "Sysconfig -a"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(494, 629)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.partnerTree)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(397, 543)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Partner"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'partnerTree
        '
        Me.partnerTree.BackColor = System.Drawing.Color.Gainsboro
        Me.partnerTree.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.partnerTree.Location = New System.Drawing.Point(0, 0)
        Me.partnerTree.Name = "partnerTree"
        Me.partnerTree.ShowNodeToolTips = True
        Me.partnerTree.Size = New System.Drawing.Size(494, 629)
        Me.partnerTree.TabIndex = 14
        '
        'storageGroup
        '
        Me.storageGroup.Controls.Add(Me.freePorts)
        Me.storageGroup.Controls.Add(Me.Label16)
        Me.storageGroup.Controls.Add(Me.Label13)
        Me.storageGroup.Controls.Add(Me.unidentifiedDrives)
        Me.storageGroup.Controls.Add(Me.Label12)
        Me.storageGroup.Controls.Add(Me.Label15)
        Me.storageGroup.Controls.Add(Me.usedPorts)
        Me.storageGroup.Controls.Add(Me.availableSlots)
        Me.storageGroup.Controls.Add(Me.Label10)
        Me.storageGroup.Controls.Add(Me.installedPorts)
        Me.storageGroup.Controls.Add(Me.l_unidentifiedDrives)
        Me.storageGroup.Controls.Add(Me.freeSlots)
        Me.storageGroup.Controls.Add(Me.tb_expansionDrives)
        Me.storageGroup.Controls.Add(Me.Label8)
        Me.storageGroup.Controls.Add(Me.Label21)
        Me.storageGroup.Controls.Add(Me.usedSlots)
        Me.storageGroup.Controls.Add(Me.Label22)
        Me.storageGroup.Controls.Add(Me.Label11)
        Me.storageGroup.Controls.Add(Me.tb_currentDriveCount)
        Me.storageGroup.Controls.Add(Me.numberofshelves)
        Me.storageGroup.Controls.Add(Me.Label23)
        Me.storageGroup.Controls.Add(Me.tb_maxDriveCount)
        Me.storageGroup.Controls.Add(Me.tb_expansionTB)
        Me.storageGroup.Controls.Add(Me.Numberofloops)
        Me.storageGroup.Controls.Add(Me.Label9)
        Me.storageGroup.Controls.Add(Me.Label18)
        Me.storageGroup.Controls.Add(Me.Label19)
        Me.storageGroup.Controls.Add(Me.tb_currentRawTB)
        Me.storageGroup.Controls.Add(Me.Label20)
        Me.storageGroup.Controls.Add(Me.tb_maxRawTB)
        Me.storageGroup.Location = New System.Drawing.Point(3, 158)
        Me.storageGroup.Name = "storageGroup"
        Me.storageGroup.Size = New System.Drawing.Size(271, 411)
        Me.storageGroup.TabIndex = 19
        Me.storageGroup.TabStop = False
        Me.storageGroup.Text = "Storage"
        '
        'freePorts
        '
        Me.freePorts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.freePorts.ForeColor = System.Drawing.Color.DarkGreen
        Me.freePorts.Location = New System.Drawing.Point(210, 382)
        Me.freePorts.Name = "freePorts"
        Me.freePorts.Size = New System.Drawing.Size(51, 20)
        Me.freePorts.TabIndex = 18
        Me.freePorts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 309)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 15)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Slots free"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 361)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "HBA ports used"
        '
        'unidentifiedDrives
        '
        Me.unidentifiedDrives.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unidentifiedDrives.ForeColor = System.Drawing.Color.Black
        Me.unidentifiedDrives.Location = New System.Drawing.Point(210, 174)
        Me.unidentifiedDrives.Name = "unidentifiedDrives"
        Me.unidentifiedDrives.Size = New System.Drawing.Size(51, 20)
        Me.unidentifiedDrives.TabIndex = 26
        Me.unidentifiedDrives.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.unidentifiedDrives.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 387)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "HBA ports free"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 257)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 15)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Slots available"
        '
        'usedPorts
        '
        Me.usedPorts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.usedPorts.ForeColor = System.Drawing.Color.IndianRed
        Me.usedPorts.Location = New System.Drawing.Point(210, 356)
        Me.usedPorts.Name = "usedPorts"
        Me.usedPorts.Size = New System.Drawing.Size(51, 20)
        Me.usedPorts.TabIndex = 15
        Me.usedPorts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'availableSlots
        '
        Me.availableSlots.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.availableSlots.Location = New System.Drawing.Point(210, 252)
        Me.availableSlots.Name = "availableSlots"
        Me.availableSlots.Size = New System.Drawing.Size(51, 20)
        Me.availableSlots.TabIndex = 10
        Me.availableSlots.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 335)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 15)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "HBA ports installed"
        '
        'installedPorts
        '
        Me.installedPorts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.installedPorts.Location = New System.Drawing.Point(210, 330)
        Me.installedPorts.Name = "installedPorts"
        Me.installedPorts.Size = New System.Drawing.Size(51, 20)
        Me.installedPorts.TabIndex = 14
        Me.installedPorts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'l_unidentifiedDrives
        '
        Me.l_unidentifiedDrives.AutoSize = True
        Me.l_unidentifiedDrives.Location = New System.Drawing.Point(20, 179)
        Me.l_unidentifiedDrives.Name = "l_unidentifiedDrives"
        Me.l_unidentifiedDrives.Size = New System.Drawing.Size(111, 15)
        Me.l_unidentifiedDrives.TabIndex = 25
        Me.l_unidentifiedDrives.Text = "Unidentified Drives"
        Me.l_unidentifiedDrives.Visible = False
        '
        'freeSlots
        '
        Me.freeSlots.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.freeSlots.Location = New System.Drawing.Point(210, 304)
        Me.freeSlots.Name = "freeSlots"
        Me.freeSlots.Size = New System.Drawing.Size(51, 20)
        Me.freeSlots.TabIndex = 9
        Me.freeSlots.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_expansionDrives
        '
        Me.tb_expansionDrives.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_expansionDrives.ForeColor = System.Drawing.Color.Black
        Me.tb_expansionDrives.Location = New System.Drawing.Point(210, 148)
        Me.tb_expansionDrives.Name = "tb_expansionDrives"
        Me.tb_expansionDrives.Size = New System.Drawing.Size(51, 20)
        Me.tb_expansionDrives.TabIndex = 24
        Me.tb_expansionDrives.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tb_expansionDrives.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 283)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 15)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Slots used"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 127)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 15)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Installed Drives"
        '
        'usedSlots
        '
        Me.usedSlots.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.usedSlots.Location = New System.Drawing.Point(210, 278)
        Me.usedSlots.Name = "usedSlots"
        Me.usedSlots.Size = New System.Drawing.Size(51, 20)
        Me.usedSlots.TabIndex = 8
        Me.usedSlots.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 153)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 15)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Possible Expansion"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 205)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Number of shelves"
        '
        'tb_currentDriveCount
        '
        Me.tb_currentDriveCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_currentDriveCount.ForeColor = System.Drawing.Color.Black
        Me.tb_currentDriveCount.Location = New System.Drawing.Point(210, 122)
        Me.tb_currentDriveCount.Name = "tb_currentDriveCount"
        Me.tb_currentDriveCount.Size = New System.Drawing.Size(51, 20)
        Me.tb_currentDriveCount.TabIndex = 21
        Me.tb_currentDriveCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numberofshelves
        '
        Me.numberofshelves.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numberofshelves.Location = New System.Drawing.Point(210, 200)
        Me.numberofshelves.Name = "numberofshelves"
        Me.numberofshelves.Size = New System.Drawing.Size(51, 20)
        Me.numberofshelves.TabIndex = 9
        Me.numberofshelves.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(20, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 15)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Max Drives"
        '
        'tb_maxDriveCount
        '
        Me.tb_maxDriveCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_maxDriveCount.Location = New System.Drawing.Point(210, 96)
        Me.tb_maxDriveCount.Name = "tb_maxDriveCount"
        Me.tb_maxDriveCount.Size = New System.Drawing.Size(51, 20)
        Me.tb_maxDriveCount.TabIndex = 20
        Me.tb_maxDriveCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tb_maxDriveCount.Visible = False
        '
        'tb_expansionTB
        '
        Me.tb_expansionTB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_expansionTB.ForeColor = System.Drawing.Color.Black
        Me.tb_expansionTB.Location = New System.Drawing.Point(210, 70)
        Me.tb_expansionTB.Name = "tb_expansionTB"
        Me.tb_expansionTB.Size = New System.Drawing.Size(51, 20)
        Me.tb_expansionTB.TabIndex = 18
        Me.tb_expansionTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tb_expansionTB.Visible = False
        '
        'Numberofloops
        '
        Me.Numberofloops.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Numberofloops.Location = New System.Drawing.Point(210, 226)
        Me.Numberofloops.Name = "Numberofloops"
        Me.Numberofloops.Size = New System.Drawing.Size(51, 20)
        Me.Numberofloops.TabIndex = 8
        Me.Numberofloops.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Number of loops"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(158, 15)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Installed Raw Capacity (TB)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(20, 75)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(143, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Possible Expansion (TB)"
        '
        'tb_currentRawTB
        '
        Me.tb_currentRawTB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_currentRawTB.ForeColor = System.Drawing.Color.Black
        Me.tb_currentRawTB.Location = New System.Drawing.Point(210, 44)
        Me.tb_currentRawTB.Name = "tb_currentRawTB"
        Me.tb_currentRawTB.Size = New System.Drawing.Size(51, 20)
        Me.tb_currentRawTB.TabIndex = 15
        Me.tb_currentRawTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(132, 15)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Max Raw Capacity (TB)"
        '
        'tb_maxRawTB
        '
        Me.tb_maxRawTB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_maxRawTB.Location = New System.Drawing.Point(210, 18)
        Me.tb_maxRawTB.Name = "tb_maxRawTB"
        Me.tb_maxRawTB.Size = New System.Drawing.Size(51, 20)
        Me.tb_maxRawTB.TabIndex = 14
        Me.tb_maxRawTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tb_maxRawTB.Visible = False
        '
        'adviseTab
        '
        Me.adviseTab.Controls.Add(Me.multipathGroup)
        Me.adviseTab.Controls.Add(Me.EmailFeedback)
        Me.adviseTab.Controls.Add(Me.GroupBox11)
        Me.adviseTab.Controls.Add(Me.GroupBox10)
        Me.adviseTab.Controls.Add(Me.GroupBox4)
        Me.adviseTab.ImageKey = "Advise.png"
        Me.adviseTab.Location = New System.Drawing.Point(4, 24)
        Me.adviseTab.Name = "adviseTab"
        Me.adviseTab.Padding = New System.Windows.Forms.Padding(3)
        Me.adviseTab.Size = New System.Drawing.Size(807, 624)
        Me.adviseTab.TabIndex = 1
        Me.adviseTab.Text = "Advise"
        Me.adviseTab.UseVisualStyleBackColor = True
        '
        'multipathGroup
        '
        Me.multipathGroup.Controls.Add(Me.mpNo)
        Me.multipathGroup.Controls.Add(Me.mpYes)
        Me.multipathGroup.Location = New System.Drawing.Point(478, 233)
        Me.multipathGroup.Name = "multipathGroup"
        Me.multipathGroup.Size = New System.Drawing.Size(166, 71)
        Me.multipathGroup.TabIndex = 38
        Me.multipathGroup.TabStop = False
        Me.multipathGroup.Text = "Multipath Cabling"
        '
        'mpNo
        '
        Me.mpNo.AutoSize = True
        Me.mpNo.Location = New System.Drawing.Point(81, 21)
        Me.mpNo.Name = "mpNo"
        Me.mpNo.Size = New System.Drawing.Size(41, 19)
        Me.mpNo.TabIndex = 1
        Me.mpNo.Text = "No"
        Me.mpNo.UseVisualStyleBackColor = True
        '
        'mpYes
        '
        Me.mpYes.AutoSize = True
        Me.mpYes.Checked = True
        Me.mpYes.Location = New System.Drawing.Point(13, 21)
        Me.mpYes.Name = "mpYes"
        Me.mpYes.Size = New System.Drawing.Size(46, 19)
        Me.mpYes.TabIndex = 0
        Me.mpYes.TabStop = True
        Me.mpYes.Text = "Yes"
        Me.mpYes.UseVisualStyleBackColor = True
        '
        'EmailFeedback
        '
        Me.EmailFeedback.AutoSize = True
        Me.EmailFeedback.Location = New System.Drawing.Point(693, 550)
        Me.EmailFeedback.Name = "EmailFeedback"
        Me.EmailFeedback.Size = New System.Drawing.Size(92, 15)
        Me.EmailFeedback.TabIndex = 1
        Me.EmailFeedback.TabStop = True
        Me.EmailFeedback.Text = "Email feedback"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.powerCordGroup)
        Me.GroupBox11.Controls.Add(Me.thirdPartyCabinet)
        Me.GroupBox11.Controls.Add(Me.GaldaLorCabinet)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 233)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(464, 71)
        Me.GroupBox11.TabIndex = 15
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Cabinet"
        '
        'powerCordGroup
        '
        Me.powerCordGroup.Controls.Add(Me.thirdPartyPower)
        Me.powerCordGroup.Location = New System.Drawing.Point(268, 11)
        Me.powerCordGroup.Name = "powerCordGroup"
        Me.powerCordGroup.Size = New System.Drawing.Size(188, 52)
        Me.powerCordGroup.TabIndex = 15
        Me.powerCordGroup.TabStop = False
        Me.powerCordGroup.Text = "Power Cord"
        Me.powerCordGroup.Visible = False
        '
        'thirdPartyPower
        '
        Me.thirdPartyPower.FormattingEnabled = True
        Me.thirdPartyPower.Items.AddRange(New Object() {"IEC Power Cord", "European Power Cord", "UK Power Cord", "Japanese Power Cord", "US Power Cord", "Australian Power Cord"})
        Me.thirdPartyPower.Location = New System.Drawing.Point(10, 20)
        Me.thirdPartyPower.Name = "thirdPartyPower"
        Me.thirdPartyPower.Size = New System.Drawing.Size(172, 23)
        Me.thirdPartyPower.TabIndex = 0
        Me.thirdPartyPower.Text = "IEC Power Cord"
        '
        'thirdPartyCabinet
        '
        Me.thirdPartyCabinet.AutoSize = True
        Me.thirdPartyCabinet.Location = New System.Drawing.Point(137, 21)
        Me.thirdPartyCabinet.Name = "thirdPartyCabinet"
        Me.thirdPartyCabinet.Size = New System.Drawing.Size(129, 19)
        Me.thirdPartyCabinet.TabIndex = 1
        Me.thirdPartyCabinet.Text = "Third Party Cabinet"
        Me.thirdPartyCabinet.UseVisualStyleBackColor = True
        '
        'GaldaLorCabinet
        '
        Me.GaldaLorCabinet.AutoSize = True
        Me.GaldaLorCabinet.Checked = True
        Me.GaldaLorCabinet.Location = New System.Drawing.Point(7, 21)
        Me.GaldaLorCabinet.Name = "GaldaLorCabinet"
        Me.GaldaLorCabinet.Size = New System.Drawing.Size(111, 19)
        Me.GaldaLorCabinet.TabIndex = 0
        Me.GaldaLorCabinet.TabStop = True
        Me.GaldaLorCabinet.Text = "GaldaLor Cabinet"
        Me.GaldaLorCabinet.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.outputButton)
        Me.GroupBox10.Controls.Add(Me.quoteGrid)
        Me.GroupBox10.Controls.Add(Me.Advise)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 310)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(777, 227)
        Me.GroupBox10.TabIndex = 37
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Parts Required"
        '
        'outputButton
        '
        Me.outputButton.BackColor = System.Drawing.Color.Transparent
        Me.outputButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.outputButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.outputButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.outputButton.Location = New System.Drawing.Point(609, 199)
        Me.outputButton.Name = "outputButton"
        Me.outputButton.Size = New System.Drawing.Size(78, 22)
        Me.outputButton.TabIndex = 36
        Me.outputButton.Text = "Export"
        Me.outputButton.UseVisualStyleBackColor = False
        '
        'quoteGrid
        '
        Me.quoteGrid.AllowUserToAddRows = False
        Me.quoteGrid.AllowUserToDeleteRows = False
        Me.quoteGrid.AllowUserToResizeColumns = False
        Me.quoteGrid.AllowUserToResizeRows = False
        Me.quoteGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.quoteGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.quoteQuantity, Me.quotePartNumber, Me.quoteDescription})
        Me.quoteGrid.Location = New System.Drawing.Point(6, 20)
        Me.quoteGrid.Name = "quoteGrid"
        Me.quoteGrid.RowHeadersVisible = False
        Me.quoteGrid.Size = New System.Drawing.Size(765, 173)
        Me.quoteGrid.TabIndex = 35
        '
        'quoteQuantity
        '
        Me.quoteQuantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.quoteQuantity.HeaderText = "Quantity"
        Me.quoteQuantity.Name = "quoteQuantity"
        Me.quoteQuantity.ReadOnly = True
        Me.quoteQuantity.Width = 76
        '
        'quotePartNumber
        '
        Me.quotePartNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.quotePartNumber.HeaderText = "Part Number"
        Me.quotePartNumber.Name = "quotePartNumber"
        Me.quotePartNumber.ReadOnly = True
        '
        'quoteDescription
        '
        Me.quoteDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.quoteDescription.HeaderText = "Description"
        Me.quoteDescription.Name = "quoteDescription"
        Me.quoteDescription.ReadOnly = True
        Me.quoteDescription.Width = 355
        '
        'Advise
        '
        Me.Advise.BackColor = System.Drawing.Color.Transparent
        Me.Advise.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Advise.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Advise.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Advise.Location = New System.Drawing.Point(693, 199)
        Me.Advise.Name = "Advise"
        Me.Advise.Size = New System.Drawing.Size(78, 22)
        Me.Advise.TabIndex = 33
        Me.Advise.Text = "Advise"
        Me.Advise.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Clear)
        Me.GroupBox4.Controls.Add(Me.upgradeGrid)
        Me.GroupBox4.Controls.Add(Me.itemQuantity)
        Me.GroupBox4.Controls.Add(Me.DisttoNextShelfComboBox1)
        Me.GroupBox4.Controls.Add(Me.loopCombo)
        Me.GroupBox4.Controls.Add(Me.Remove)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.capacityCombo)
        Me.GroupBox4.Controls.Add(Me.addButton)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.driveTypeCombo)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.diskShelfCombo)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(777, 221)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Shelf Selection"
        '
        'Clear
        '
        Me.Clear.Location = New System.Drawing.Point(693, 189)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(78, 22)
        Me.Clear.TabIndex = 11
        Me.Clear.Text = "Clear"
        Me.Clear.UseVisualStyleBackColor = True
        '
        'upgradeGrid
        '
        Me.upgradeGrid.AllowUserToAddRows = False
        Me.upgradeGrid.AllowUserToDeleteRows = False
        Me.upgradeGrid.AllowUserToResizeColumns = False
        Me.upgradeGrid.AllowUserToResizeRows = False
        Me.upgradeGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.upgradeGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Quantity, Me.driveType, Me.capacity, Me.Speed, Me.existingLoop, Me.DisttoNextShelf})
        Me.upgradeGrid.Location = New System.Drawing.Point(229, 20)
        Me.upgradeGrid.Name = "upgradeGrid"
        Me.upgradeGrid.RowHeadersVisible = False
        Me.upgradeGrid.Size = New System.Drawing.Size(542, 162)
        Me.upgradeGrid.TabIndex = 35
        '
        'Quantity
        '
        Me.Quantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Quantity.HeaderText = "Quantity"
        Me.Quantity.Name = "Quantity"
        '
        'driveType
        '
        Me.driveType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.driveType.HeaderText = "Drive Type"
        Me.driveType.Name = "driveType"
        Me.driveType.ReadOnly = True
        '
        'capacity
        '
        Me.capacity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.capacity.HeaderText = "Capacity (GB)"
        Me.capacity.Name = "capacity"
        Me.capacity.ReadOnly = True
        '
        'Speed
        '
        Me.Speed.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Speed.HeaderText = "Speed (K rpm)"
        Me.Speed.Name = "Speed"
        Me.Speed.ReadOnly = True
        '
        'existingLoop
        '
        Me.existingLoop.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.existingLoop.HeaderText = "Loop"
        Me.existingLoop.Name = "existingLoop"
        Me.existingLoop.ReadOnly = True
        '
        'DisttoNextShelf
        '
        Me.DisttoNextShelf.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DisttoNextShelf.HeaderText = "Distance to shelf"
        Me.DisttoNextShelf.Name = "DisttoNextShelf"
        Me.DisttoNextShelf.ReadOnly = True
        '
        'itemQuantity
        '
        Me.itemQuantity.Location = New System.Drawing.Point(141, 28)
        Me.itemQuantity.Name = "itemQuantity"
        Me.itemQuantity.Size = New System.Drawing.Size(79, 21)
        Me.itemQuantity.TabIndex = 12
        Me.itemQuantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DisttoNextShelfComboBox1
        '
        Me.DisttoNextShelfComboBox1.FormattingEnabled = True
        Me.DisttoNextShelfComboBox1.Items.AddRange(New Object() {"Adjacent", "3m"})
        Me.DisttoNextShelfComboBox1.Location = New System.Drawing.Point(141, 142)
        Me.DisttoNextShelfComboBox1.Name = "DisttoNextShelfComboBox1"
        Me.DisttoNextShelfComboBox1.Size = New System.Drawing.Size(79, 23)
        Me.DisttoNextShelfComboBox1.TabIndex = 2
        Me.DisttoNextShelfComboBox1.Text = "Adjacent"
        '
        'loopCombo
        '
        Me.loopCombo.FormattingEnabled = True
        Me.loopCombo.Items.AddRange(New Object() {"Existing", "New"})
        Me.loopCombo.Location = New System.Drawing.Point(106, 113)
        Me.loopCombo.Name = "loopCombo"
        Me.loopCombo.Size = New System.Drawing.Size(114, 23)
        Me.loopCombo.TabIndex = 2
        Me.loopCombo.Text = "Existing"
        '
        'Remove
        '
        Me.Remove.Location = New System.Drawing.Point(609, 189)
        Me.Remove.Name = "Remove"
        Me.Remove.Size = New System.Drawing.Size(78, 22)
        Me.Remove.TabIndex = 11
        Me.Remove.Text = "Remove"
        Me.Remove.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Distance to shelf"
        '
        'capacityCombo
        '
        Me.capacityCombo.FormattingEnabled = True
        Me.capacityCombo.Location = New System.Drawing.Point(106, 83)
        Me.capacityCombo.Name = "capacityCombo"
        Me.capacityCombo.Size = New System.Drawing.Size(114, 23)
        Me.capacityCombo.TabIndex = 10
        '
        'addButton
        '
        Me.addButton.Location = New System.Drawing.Point(142, 188)
        Me.addButton.Name = "addButton"
        Me.addButton.Size = New System.Drawing.Size(78, 22)
        Me.addButton.TabIndex = 11
        Me.addButton.Text = "Add"
        Me.addButton.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 116)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 15)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Loop"
        '
        'driveTypeCombo
        '
        Me.driveTypeCombo.FormattingEnabled = True
        Me.driveTypeCombo.Location = New System.Drawing.Point(106, 54)
        Me.driveTypeCombo.Name = "driveTypeCombo"
        Me.driveTypeCombo.Size = New System.Drawing.Size(114, 23)
        Me.driveTypeCombo.TabIndex = 9
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 15)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Capacity"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 15)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Drive Type"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 15)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Quantity"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(364, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Shelves or Disks"
        Me.Label7.Visible = False
        '
        'diskShelfCombo
        '
        Me.diskShelfCombo.FormattingEnabled = True
        Me.diskShelfCombo.Items.AddRange(New Object() {"Shelves"})
        Me.diskShelfCombo.Location = New System.Drawing.Point(483, 108)
        Me.diskShelfCombo.Name = "diskShelfCombo"
        Me.diskShelfCombo.Size = New System.Drawing.Size(114, 23)
        Me.diskShelfCombo.TabIndex = 0
        Me.diskShelfCombo.Text = "Shelves"
        Me.diskShelfCombo.Visible = False
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "AsupSection"
        Me.BindingSource1.DataSource = Me.AsupSearchResults1
        '
        'AsupSearchResults1
        '
        Me.AsupSearchResults1.DataSetName = "AsupSearchResults"
        Me.AsupSearchResults1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AsupSectionLoader1
        '
        Me.AsupSectionLoader1.TellsMeWhetherToCancel = Nothing
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(321, 59)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(324, 3)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(217, 59)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(541, 3)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(277, 59)
        Me.PictureBox3.TabIndex = 28
        Me.PictureBox3.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.mainTabControl, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.CUAStatus, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(821, 745)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'frmCUA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScrollMinSize = New System.Drawing.Size(821, 745)
        Me.ClientSize = New System.Drawing.Size(821, 745)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DefaultFloatingSize = New System.Drawing.Size(821, 745)
        Me.MaximizeBox = False
        Me.Name = "frmCUA"
        Me.TabText = "CUA"
        Me.Text = "CUA"
        Me.mainTabControl.ResumeLayout(False)
        Me.importTab.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.reviewTab.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.configTab.ResumeLayout(False)
        Me.slots.ResumeLayout(False)
        Me.slots.PerformLayout()
        Me.adapters.ResumeLayout(False)
        Me.adapters.PerformLayout()
        Me.ports.ResumeLayout(False)
        Me.ports.PerformLayout()
        Me.loops.ResumeLayout(False)
        Me.loops.PerformLayout()
        Me.shelves.ResumeLayout(False)
        Me.shelves.PerformLayout()
        Me.disks.ResumeLayout(False)
        Me.disks.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.storageGroup.ResumeLayout(False)
        Me.storageGroup.PerformLayout()
        Me.adviseTab.ResumeLayout(False)
        Me.adviseTab.PerformLayout()
        Me.multipathGroup.ResumeLayout(False)
        Me.multipathGroup.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.powerCordGroup.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.quoteGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.upgradeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AsupSearchResults1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
