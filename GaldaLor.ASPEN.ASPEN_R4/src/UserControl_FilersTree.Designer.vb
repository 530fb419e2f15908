Partial Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_FilersTree))
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo2 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo3 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.TreeViewAdv_Storage = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.TabControlAdv1 = New Syncfusion.Windows.Forms.Tools.TabControlAdv()
        Me.TabPageAdv_TreeView = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TabPageAdv_DiskShelfView = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_DiskShelfTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskShelfTree()
        Me.TabPageAdv_Network = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TreeViewAdv_Network = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.TabPageAdv_MultiStore = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TreeViewAdv_MultiStore = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TreeViewAdv_Storage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlAdv1.SuspendLayout()
        Me.TabPageAdv_TreeView.SuspendLayout()
        Me.TabPageAdv_DiskShelfView.SuspendLayout()
        Me.TabPageAdv_Network.SuspendLayout()
        CType(Me.TreeViewAdv_Network, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAdv_MultiStore.SuspendLayout()
        CType(Me.TreeViewAdv_MultiStore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeViewAdv_Storage
        '
        Me.TreeViewAdv_Storage.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_Storage.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.TreeViewAdv_Storage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_Storage.DragOnText = False
        Me.TreeViewAdv_Storage.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Storage.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Storage.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_Storage.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_Storage.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_Storage.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_Storage.HistoryEnabled = True
        Me.TreeViewAdv_Storage.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Storage.Name = "TreeViewAdv_Storage"
        Me.TreeViewAdv_Storage.Office2007ScrollBars = True
        Me.TreeViewAdv_Storage.Size = New System.Drawing.Size(169, 310)
        Me.TreeViewAdv_Storage.TabIndex = 0
        Me.TreeViewAdv_Storage.Text = "TreeViewAdv1"
        Me.TreeViewAdv_Storage.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_Storage.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Storage.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Storage.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_Storage.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_Storage.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_Storage.ToolTipControl.Text = "toolTip"
        '
        'TabControlAdv1
        '
        Me.TabControlAdv1.ActiveTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabControlAdv1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_TreeView)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DiskShelfView)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_Network)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_MultiStore)
        Me.TabControlAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAdv1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAdv1.Name = "TabControlAdv1"
        Me.TabControlAdv1.Size = New System.Drawing.Size(172, 345)
        Me.TabControlAdv1.TabIndex = 1
        Me.TabControlAdv1.TabPanelBackColor = System.Drawing.SystemColors.Control
        Me.TabControlAdv1.TabStyle = GetType(Syncfusion.Windows.Forms.Tools.TabRendererIE7)
        '
        'TabPageAdv_TreeView
        '
        Me.TabPageAdv_TreeView.Controls.Add(Me.TreeViewAdv_Storage)
        Me.TabPageAdv_TreeView.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_TreeView.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_TreeView.Name = "TabPageAdv_TreeView"
        Me.TabPageAdv_TreeView.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_TreeView.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabPageAdv_TreeView.TabIndex = 1
        Me.TabPageAdv_TreeView.Text = "Storage"
        Me.TabPageAdv_TreeView.ThemesEnabled = False
        '
        'TabPageAdv_DiskShelfView
        '
        Me.TabPageAdv_DiskShelfView.Controls.Add(Me.UserControl_DiskShelfTree1)
        Me.TabPageAdv_DiskShelfView.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_DiskShelfView.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_DiskShelfView.Name = "TabPageAdv_DiskShelfView"
        Me.TabPageAdv_DiskShelfView.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_DiskShelfView.TabIndex = 1
        Me.TabPageAdv_DiskShelfView.Text = "Disk Shelves"
        Me.TabPageAdv_DiskShelfView.ThemesEnabled = False
        '
        'UserControl_DiskShelfTree1
        '
        Me.UserControl_DiskShelfTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_DiskShelfTree1.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_DiskShelfTree1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserControl_DiskShelfTree1.Name = "UserControl_DiskShelfTree1"
        Me.UserControl_DiskShelfTree1.Size = New System.Drawing.Size(169, 310)
        Me.UserControl_DiskShelfTree1.TabIndex = 0
        '
        'TabPageAdv_Network
        '
        Me.TabPageAdv_Network.Controls.Add(Me.TreeViewAdv_Network)
        Me.TabPageAdv_Network.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_Network.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_Network.Name = "TabPageAdv_Network"
        Me.TabPageAdv_Network.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_Network.TabIndex = 2
        Me.TabPageAdv_Network.Text = "Network"
        Me.TabPageAdv_Network.ThemesEnabled = False
        '
        'TreeViewAdv_Network
        '
        Me.TreeViewAdv_Network.AllowDrop = True
        TreeNodeAdvStyleInfo2.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_Network.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo2)})
        Me.TreeViewAdv_Network.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_Network.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Network.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Network.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_Network.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_Network.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_Network.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_Network.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Network.Name = "TreeViewAdv_Network"
        Me.TreeViewAdv_Network.Office2007ScrollBars = True
        Me.TreeViewAdv_Network.Size = New System.Drawing.Size(169, 310)
        Me.TreeViewAdv_Network.TabIndex = 0
        Me.TreeViewAdv_Network.Text = "TreeViewAdv1"
        Me.TreeViewAdv_Network.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_Network.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Network.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Network.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_Network.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_Network.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_Network.ToolTipControl.Text = "toolTip"
        '
        'TabPageAdv_MultiStore
        '
        Me.TabPageAdv_MultiStore.Controls.Add(Me.TreeViewAdv_MultiStore)
        Me.TabPageAdv_MultiStore.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_MultiStore.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_MultiStore.Name = "TabPageAdv_MultiStore"
        Me.TabPageAdv_MultiStore.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_MultiStore.TabIndex = 3
        Me.TabPageAdv_MultiStore.Text = "MultiStore"
        Me.TabPageAdv_MultiStore.ThemesEnabled = False
        '
        'TreeViewAdv_MultiStore
        '
        Me.TreeViewAdv_MultiStore.AllowDrop = True
        TreeNodeAdvStyleInfo3.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_MultiStore.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo3)})
        Me.TreeViewAdv_MultiStore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_MultiStore.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_MultiStore.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_MultiStore.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_MultiStore.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_MultiStore.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_MultiStore.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_MultiStore.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_MultiStore.Name = "TreeViewAdv_MultiStore"
        Me.TreeViewAdv_MultiStore.Office2007ScrollBars = True
        Me.TreeViewAdv_MultiStore.Size = New System.Drawing.Size(169, 310)
        Me.TreeViewAdv_MultiStore.TabIndex = 1
        Me.TreeViewAdv_MultiStore.Text = "TreeViewAdv1"
        Me.TreeViewAdv_MultiStore.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_MultiStore.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_MultiStore.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_MultiStore.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_MultiStore.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_MultiStore.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_MultiStore.ToolTipControl.Text = "toolTip"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Cog 2 16 h p.png")
        Me.ImageList1.Images.SetKeyName(1, "Server 16 h p.png")
        Me.ImageList1.Images.SetKeyName(2, "Database 16 h p.png")
        Me.ImageList1.Images.SetKeyName(3, "Hard Disk Drive 16 h p.png")
        Me.ImageList1.Images.SetKeyName(4, "Calculator 16 h p.png")
        Me.ImageList1.Images.SetKeyName(5, "TraditionalVol 16x16.png")
        Me.ImageList1.Images.SetKeyName(6, "Aggregate 16x16.png")
        Me.ImageList1.Images.SetKeyName(7, "FlexVol 16x16.png")
        Me.ImageList1.Images.SetKeyName(8, "Lun 16x16.png")
        Me.ImageList1.Images.SetKeyName(9, "Pin Black 16 h p.png")
        Me.ImageList1.Images.SetKeyName(10, "Pin Red 16 h p.png")
        Me.ImageList1.Images.SetKeyName(11, "Pin Blue 16 h p.png")
        Me.ImageList1.Images.SetKeyName(12, "Pin Green 16 h p.png")
        Me.ImageList1.Images.SetKeyName(13, "MetaLun 16x16.png")
        Me.ImageList1.Images.SetKeyName(14, "Pie Chart 3-way Split 16 h p.png")
        Me.ImageList1.Images.SetKeyName(15, "Line Graph 16 h p.png")
        Me.ImageList1.Images.SetKeyName(16, "Folder Closed Flat 16 n i32.ico")
        Me.ImageList1.Images.SetKeyName(17, "Folder Open Flat 16 n i32.ico")
        Me.ImageList1.Images.SetKeyName(18, "Triangle Blue 16 h p.png")
        Me.ImageList1.Images.SetKeyName(19, "Pencil and Document 16 h p.png")
        Me.ImageList1.Images.SetKeyName(20, "Appointment 16 h p.png")
        Me.ImageList1.Images.SetKeyName(21, "Floppy Disk Drive 16 h p.png")
        Me.ImageList1.Images.SetKeyName(22, "User Group 1 16 h p.png")
        Me.ImageList1.Images.SetKeyName(23, "Stopwatch 16 h p.png")
        Me.ImageList1.Images.SetKeyName(24, "Report - Pie Chart 16 h p.png")
        Me.ImageList1.Images.SetKeyName(25, "User Group 1 16 h p.png")
        Me.ImageList1.Images.SetKeyName(26, "World Wide Web 16 h p.png")
        Me.ImageList1.Images.SetKeyName(27, "Office Block 16 h p.png")
        Me.ImageList1.Images.SetKeyName(28, "User 3 16 h p.png")
        Me.ImageList1.Images.SetKeyName(29, "Hard Hat Male 16 h p.png")
        Me.ImageList1.Images.SetKeyName(30, "White Coat Male 16 h p.png")
        Me.ImageList1.Images.SetKeyName(31, "Spy with Hat 16 h p.png")
        Me.ImageList1.Images.SetKeyName(32, "Note 16 h p.png")
        Me.ImageList1.Images.SetKeyName(33, "CylinderQ.png")
        Me.ImageList1.Images.SetKeyName(34, "FAS2020.png")
        Me.ImageList1.Images.SetKeyName(35, "VirtualQtree16.png")
        '
        'UserControl_FilersTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControlAdv1)
        Me.Name = "UserControl_FilersTree"
        Me.Size = New System.Drawing.Size(172, 345)
        CType(Me.TreeViewAdv_Storage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlAdv1.ResumeLayout(False)
        Me.TabPageAdv_TreeView.ResumeLayout(False)
        Me.TabPageAdv_DiskShelfView.ResumeLayout(False)
        Me.TabPageAdv_Network.ResumeLayout(False)
        CType(Me.TreeViewAdv_Network, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_MultiStore.ResumeLayout(False)
        CType(Me.TreeViewAdv_MultiStore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeViewAdv_Storage As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents TabControlAdv1 As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents TabPageAdv_TreeView As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabPageAdv_DiskShelfView As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_DiskShelfTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskShelfTree
    Friend WithEvents TabPageAdv_Network As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TreeViewAdv_Network As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents TabPageAdv_MultiStore As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TreeViewAdv_MultiStore As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
