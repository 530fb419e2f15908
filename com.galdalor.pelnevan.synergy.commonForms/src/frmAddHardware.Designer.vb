<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddHardware
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddHardware))
    Me.tbHardwareName = New System.Windows.Forms.TextBox()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.tbOriginalHardwareName = New System.Windows.Forms.TextBox()
    Me.pbPlatformImage = New System.Windows.Forms.PictureBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.lblMaximumCapacity = New System.Windows.Forms.Label()
    Me.lblVendor = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.lblModel = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblPartNumbera = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.lblMaximumDriveCount = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.lblMaximumExternalDiskShelves = New System.Windows.Forms.Label()
    Me.lblMaximumDisks = New System.Windows.Forms.Label()
    Me.lblMaximumSATADisks = New System.Windows.Forms.Label()
    Me.gbPlatformModel = New System.Windows.Forms.GroupBox()
    Me.cbPlatform = New System.Windows.Forms.ComboBox()
    Me.gbVendor = New System.Windows.Forms.GroupBox()
    Me.cbVendor = New System.Windows.Forms.ComboBox()
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.ButtonBar1 = New ICreate.Controls.Bars.ButtonBar()
    Me.bbSave = New ICreate.Controls.Bars.ButtonBarButton()
    Me.bbCancel = New ICreate.Controls.Bars.ButtonBarButton()
    Me.gbOperatingSystem = New System.Windows.Forms.GroupBox()
    Me.cbOperatingSystem = New System.Windows.Forms.ComboBox()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.GroupBox3.SuspendLayout()
    CType(Me.pbPlatformImage, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbPlatformModel.SuspendLayout()
    Me.gbVendor.SuspendLayout()
    CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbOperatingSystem.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'tbHardwareName
    '
    Me.tbHardwareName.Enabled = False
    Me.tbHardwareName.Location = New System.Drawing.Point(202, 19)
    Me.tbHardwareName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.tbHardwareName.Name = "tbHardwareName"
    Me.tbHardwareName.Size = New System.Drawing.Size(248, 22)
    Me.tbHardwareName.TabIndex = 0
    Me.tbHardwareName.Visible = False
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.tbOriginalHardwareName)
    Me.GroupBox3.Controls.Add(Me.pbPlatformImage)
    Me.GroupBox3.Controls.Add(Me.Label10)
    Me.GroupBox3.Controls.Add(Me.lblMaximumCapacity)
    Me.GroupBox3.Controls.Add(Me.lblVendor)
    Me.GroupBox3.Controls.Add(Me.Label1)
    Me.GroupBox3.Controls.Add(Me.Label9)
    Me.GroupBox3.Controls.Add(Me.tbHardwareName)
    Me.GroupBox3.Controls.Add(Me.lblModel)
    Me.GroupBox3.Controls.Add(Me.Label2)
    Me.GroupBox3.Controls.Add(Me.lblPartNumbera)
    Me.GroupBox3.Controls.Add(Me.Label3)
    Me.GroupBox3.Controls.Add(Me.Label4)
    Me.GroupBox3.Controls.Add(Me.lblMaximumDriveCount)
    Me.GroupBox3.Controls.Add(Me.Label5)
    Me.GroupBox3.Controls.Add(Me.lblMaximumExternalDiskShelves)
    Me.GroupBox3.Controls.Add(Me.lblMaximumDisks)
    Me.GroupBox3.Controls.Add(Me.lblMaximumSATADisks)
    Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.GroupBox3.Location = New System.Drawing.Point(96, 235)
    Me.GroupBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.GroupBox3.Size = New System.Drawing.Size(462, 240)
    Me.GroupBox3.TabIndex = 3
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Detailed Specifications"
    '
    'tbOriginalHardwareName
    '
    Me.tbOriginalHardwareName.Enabled = False
    Me.tbOriginalHardwareName.Location = New System.Drawing.Point(202, 63)
    Me.tbOriginalHardwareName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.tbOriginalHardwareName.Name = "tbOriginalHardwareName"
    Me.tbOriginalHardwareName.Size = New System.Drawing.Size(248, 22)
    Me.tbOriginalHardwareName.TabIndex = 41
    Me.tbOriginalHardwareName.Visible = False
    '
    'pbPlatformImage
    '
    Me.pbPlatformImage.Image = CType(resources.GetObject("pbPlatformImage.Image"), System.Drawing.Image)
    Me.pbPlatformImage.Location = New System.Drawing.Point(378, 163)
    Me.pbPlatformImage.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.pbPlatformImage.Name = "pbPlatformImage"
    Me.pbPlatformImage.Size = New System.Drawing.Size(72, 66)
    Me.pbPlatformImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.pbPlatformImage.TabIndex = 40
    Me.pbPlatformImage.TabStop = False
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(32, 92)
    Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(64, 16)
    Me.Label10.TabIndex = 35
    Me.Label10.Text = "All Disks:"
    '
    'lblMaximumCapacity
    '
    Me.lblMaximumCapacity.AutoSize = True
    Me.lblMaximumCapacity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblMaximumCapacity.ForeColor = System.Drawing.Color.Black
    Me.lblMaximumCapacity.Location = New System.Drawing.Point(199, 92)
    Me.lblMaximumCapacity.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblMaximumCapacity.Name = "lblMaximumCapacity"
    Me.lblMaximumCapacity.Size = New System.Drawing.Size(15, 16)
    Me.lblMaximumCapacity.TabIndex = 36
    Me.lblMaximumCapacity.Text = "0"
    '
    'lblVendor
    '
    Me.lblVendor.AutoSize = True
    Me.lblVendor.Location = New System.Drawing.Point(10, 22)
    Me.lblVendor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblVendor.Name = "lblVendor"
    Me.lblVendor.Size = New System.Drawing.Size(92, 16)
    Me.lblVendor.TabIndex = 34
    Me.lblVendor.Text = "Vendor.Model:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(32, 140)
    Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(64, 16)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "All Disks:"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(10, 70)
    Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(152, 16)
    Me.Label9.TabIndex = 37
    Me.Label9.Text = "Maximum Capacity (TB):"
    '
    'lblModel
    '
    Me.lblModel.AutoSize = True
    Me.lblModel.Location = New System.Drawing.Point(199, 46)
    Me.lblModel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblModel.Name = "lblModel"
    Me.lblModel.Size = New System.Drawing.Size(15, 16)
    Me.lblModel.TabIndex = 33
    Me.lblModel.Text = "0"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(32, 163)
    Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(137, 16)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "Maximum Drive count:"
    '
    'lblPartNumbera
    '
    Me.lblPartNumbera.AutoSize = True
    Me.lblPartNumbera.Location = New System.Drawing.Point(32, 46)
    Me.lblPartNumbera.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPartNumbera.Name = "lblPartNumbera"
    Me.lblPartNumbera.Size = New System.Drawing.Size(47, 16)
    Me.lblPartNumbera.TabIndex = 32
    Me.lblPartNumbera.Text = "Model:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(32, 187)
    Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(168, 16)
    Me.Label3.TabIndex = 8
    Me.Label3.Text = "Max External Disk Shelves:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(32, 210)
    Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(83, 16)
    Me.Label4.TabIndex = 9
    Me.Label4.Text = "SATA Disks:"
    Me.Label4.Visible = False
    '
    'lblMaximumDriveCount
    '
    Me.lblMaximumDriveCount.AutoSize = True
    Me.lblMaximumDriveCount.Location = New System.Drawing.Point(199, 163)
    Me.lblMaximumDriveCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblMaximumDriveCount.Name = "lblMaximumDriveCount"
    Me.lblMaximumDriveCount.Size = New System.Drawing.Size(15, 16)
    Me.lblMaximumDriveCount.TabIndex = 10
    Me.lblMaximumDriveCount.Text = "0"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(10, 116)
    Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(139, 16)
    Me.Label5.TabIndex = 14
    Me.Label5.Text = "Maximum Disks (Qty):"
    '
    'lblMaximumExternalDiskShelves
    '
    Me.lblMaximumExternalDiskShelves.AutoSize = True
    Me.lblMaximumExternalDiskShelves.Location = New System.Drawing.Point(199, 187)
    Me.lblMaximumExternalDiskShelves.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblMaximumExternalDiskShelves.Name = "lblMaximumExternalDiskShelves"
    Me.lblMaximumExternalDiskShelves.Size = New System.Drawing.Size(15, 16)
    Me.lblMaximumExternalDiskShelves.TabIndex = 11
    Me.lblMaximumExternalDiskShelves.Text = "0"
    '
    'lblMaximumDisks
    '
    Me.lblMaximumDisks.AutoSize = True
    Me.lblMaximumDisks.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblMaximumDisks.ForeColor = System.Drawing.Color.Black
    Me.lblMaximumDisks.Location = New System.Drawing.Point(199, 140)
    Me.lblMaximumDisks.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblMaximumDisks.Name = "lblMaximumDisks"
    Me.lblMaximumDisks.Size = New System.Drawing.Size(15, 16)
    Me.lblMaximumDisks.TabIndex = 13
    Me.lblMaximumDisks.Text = "0"
    '
    'lblMaximumSATADisks
    '
    Me.lblMaximumSATADisks.AutoSize = True
    Me.lblMaximumSATADisks.Location = New System.Drawing.Point(199, 210)
    Me.lblMaximumSATADisks.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblMaximumSATADisks.Name = "lblMaximumSATADisks"
    Me.lblMaximumSATADisks.Size = New System.Drawing.Size(15, 16)
    Me.lblMaximumSATADisks.TabIndex = 12
    Me.lblMaximumSATADisks.Text = "0"
    Me.lblMaximumSATADisks.Visible = False
    '
    'gbPlatformModel
    '
    Me.gbPlatformModel.Controls.Add(Me.cbPlatform)
    Me.gbPlatformModel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.gbPlatformModel.Location = New System.Drawing.Point(96, 161)
    Me.gbPlatformModel.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbPlatformModel.Name = "gbPlatformModel"
    Me.gbPlatformModel.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbPlatformModel.Size = New System.Drawing.Size(462, 66)
    Me.gbPlatformModel.TabIndex = 2
    Me.gbPlatformModel.TabStop = False
    Me.gbPlatformModel.Text = "Platform Model"
    '
    'cbPlatform
    '
    Me.cbPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbPlatform.FormattingEnabled = True
    Me.cbPlatform.Location = New System.Drawing.Point(10, 26)
    Me.cbPlatform.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.cbPlatform.Name = "cbPlatform"
    Me.cbPlatform.Size = New System.Drawing.Size(442, 24)
    Me.cbPlatform.Sorted = True
    Me.cbPlatform.TabIndex = 0
    '
    'gbVendor
    '
    Me.gbVendor.Controls.Add(Me.cbVendor)
    Me.gbVendor.ForeColor = System.Drawing.SystemColors.ControlText
    Me.gbVendor.Location = New System.Drawing.Point(96, 13)
    Me.gbVendor.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbVendor.Name = "gbVendor"
    Me.gbVendor.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbVendor.Size = New System.Drawing.Size(462, 66)
    Me.gbVendor.TabIndex = 1
    Me.gbVendor.TabStop = False
    Me.gbVendor.Text = "Vendor"
    '
    'cbVendor
    '
    Me.cbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbVendor.FormattingEnabled = True
    Me.cbVendor.Location = New System.Drawing.Point(10, 26)
    Me.cbVendor.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.cbVendor.Name = "cbVendor"
    Me.cbVendor.Size = New System.Drawing.Size(442, 24)
    Me.cbVendor.TabIndex = 0
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "Server 48 h p.png")
    Me.ImageList1.Images.SetKeyName(1, "EMC_CLARiiON_CX700.gif")
    Me.ImageList1.Images.SetKeyName(2, "EMC_CLARiiON_CX3-10.gif")
    Me.ImageList1.Images.SetKeyName(3, "EMC_CLARiiON_CX3-20.gif")
    Me.ImageList1.Images.SetKeyName(4, "EMC_CLARiiON_CX3-40.gif")
    Me.ImageList1.Images.SetKeyName(5, "EMC_CLARiiON_CX3-80.gif")
    Me.ImageList1.Images.SetKeyName(6, "EMC_CLARiiON_CX300.gif")
    Me.ImageList1.Images.SetKeyName(7, "EMC_CLARiiON_CX500.gif")
    '
    'ButtonBar1
    '
    Me.ButtonBar1.ButtonBarPosition = ICreate.Controls.Bars.ButtonBarPosition.Bottom
    Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ButtonBar1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ButtonBar1.Location = New System.Drawing.Point(0, 482)
    Me.ButtonBar1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.ButtonBar1.MenuPosition = ICreate.Controls.Bars.Position.Bottom
    Me.ButtonBar1.Name = "ButtonBar1"
    Me.ButtonBar1.NumberOfDesignTimeItems = 2
    Me.ButtonBar1.Size = New System.Drawing.Size(565, 37)
    Me.ButtonBar1.TabIndex = 46
    Me.ButtonBar1.Text = "ButtonBar1"
    '
    'bbSave
    '
    Me.bbSave.Image = CType(resources.GetObject("bbSave.Image"), System.Drawing.Image)
    Me.bbSave.Index = 0
    Me.bbSave.MenuText = "Add Platform"
    Me.bbSave.Name = "bbSave"
    Me.bbSave.Parent = Me.ButtonBar1
    Me.bbSave.Tag = Nothing
    Me.bbSave.Text = "Add Platform"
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
    'gbOperatingSystem
    '
    Me.gbOperatingSystem.Controls.Add(Me.cbOperatingSystem)
    Me.gbOperatingSystem.ForeColor = System.Drawing.SystemColors.ControlText
    Me.gbOperatingSystem.Location = New System.Drawing.Point(96, 87)
    Me.gbOperatingSystem.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbOperatingSystem.Name = "gbOperatingSystem"
    Me.gbOperatingSystem.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.gbOperatingSystem.Size = New System.Drawing.Size(462, 66)
    Me.gbOperatingSystem.TabIndex = 3
    Me.gbOperatingSystem.TabStop = False
    Me.gbOperatingSystem.Text = "Operating System"
    '
    'cbOperatingSystem
    '
    Me.cbOperatingSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbOperatingSystem.FormattingEnabled = True
    Me.cbOperatingSystem.Location = New System.Drawing.Point(10, 26)
    Me.cbOperatingSystem.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.cbOperatingSystem.Name = "cbOperatingSystem"
    Me.cbOperatingSystem.Size = New System.Drawing.Size(442, 24)
    Me.cbOperatingSystem.Sorted = True
    Me.cbOperatingSystem.TabIndex = 0
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(14, 13)
    Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(72, 66)
    Me.PictureBox1.TabIndex = 4
    Me.PictureBox1.TabStop = False
    '
    'frmAddHardware
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(565, 519)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.gbOperatingSystem)
    Me.Controls.Add(Me.ButtonBar1)
    Me.Controls.Add(Me.gbVendor)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.gbPlatformModel)
    Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmAddHardware"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Add Platform"
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    CType(Me.pbPlatformImage, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbPlatformModel.ResumeLayout(False)
    Me.gbVendor.ResumeLayout(False)
    CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbOperatingSystem.ResumeLayout(False)
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblMaximumCapacity As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPartNumbera As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMaximumDriveCount As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMaximumExternalDiskShelves As System.Windows.Forms.Label
    Friend WithEvents lblMaximumDisks As System.Windows.Forms.Label
    Friend WithEvents lblMaximumSATADisks As System.Windows.Forms.Label
    Friend WithEvents gbVendor As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pbPlatformImage As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonBar1 As ICreate.Controls.Bars.ButtonBar
    Friend WithEvents bbSave As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents bbCancel As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents gbOperatingSystem As System.Windows.Forms.GroupBox
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Public WithEvents tbHardwareName As System.Windows.Forms.TextBox
  Public WithEvents tbOriginalHardwareName As System.Windows.Forms.TextBox
  Public WithEvents cbPlatform As System.Windows.Forms.ComboBox
  Public WithEvents cbVendor As System.Windows.Forms.ComboBox
  Public WithEvents cbOperatingSystem As System.Windows.Forms.ComboBox
  Public WithEvents gbPlatformModel As System.Windows.Forms.GroupBox
  Public WithEvents lblVendor As System.Windows.Forms.Label
  Public WithEvents lblModel As System.Windows.Forms.Label

End Class
