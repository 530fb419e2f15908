<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_SANTree
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Dim TreeNodeAdvStyleInfo2 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_SANTree))
        Me.TreeViewAdv1 = New Syncfusion.Windows.Forms.Tools.TreeViewAdv
        Me.TabControlAdv1 = New Syncfusion.Windows.Forms.Tools.TabControlAdv
        Me.TabPageAdv_Hosts = New Syncfusion.Windows.Forms.Tools.TabPageAdv
        Me.TreeViewAdv_Hosts = New Syncfusion.Windows.Forms.Tools.TreeViewAdv
        Me.TabPageAdv_Switches = New Syncfusion.Windows.Forms.Tools.TabPageAdv
        Me.UserControl_FCSwtichTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FCSwtichTree
        Me.TabPageAdv_Zoning = New Syncfusion.Windows.Forms.Tools.TabPageAdv
        Me.UserControl_ZoningTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_ZoningTree
        Me.TabPageAdv_FilerPorts = New Syncfusion.Windows.Forms.Tools.TabPageAdv
        Me.UserControl_FilerPortsTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FilerPortsTree
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlAdv1.SuspendLayout()
        Me.TabPageAdv_Hosts.SuspendLayout()
        CType(Me.TreeViewAdv_Hosts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAdv_Switches.SuspendLayout()
        Me.TabPageAdv_Zoning.SuspendLayout()
        Me.TabPageAdv_FilerPorts.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewAdv1
        '
        Me.TreeViewAdv1.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv1.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.TreeViewAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv1.DragOnText = False
        '
        '
        '
        Me.TreeViewAdv1.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv1.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv1.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv1.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv1.HelpTextControl.Text = "help text"
        Me.TreeViewAdv1.HistoryEnabled = True
        Me.TreeViewAdv1.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.Name = "TreeViewAdv1"
        Me.TreeViewAdv1.Size = New System.Drawing.Size(169, 310)
        Me.TreeViewAdv1.Text = "TreeViewAdv1"
        '
        '
        '
        Me.TreeViewAdv1.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv1.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv1.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv1.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv1.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv1.ToolTipControl.Text = "toolTip"
        '
        'TabControlAdv1
        '
        Me.TabControlAdv1.ActiveTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabControlAdv1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_Hosts)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_Switches)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_Zoning)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_FilerPorts)
        Me.TabControlAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAdv1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAdv1.Name = "TabControlAdv1"
        Me.TabControlAdv1.Size = New System.Drawing.Size(172, 345)
        Me.TabControlAdv1.TabIndex = 0
        Me.TabControlAdv1.TabPanelBackColor = System.Drawing.SystemColors.Control
        Me.TabControlAdv1.TabStyle = GetType(Syncfusion.Windows.Forms.Tools.TabRendererIE7)
        '
        'TabPageAdv_Hosts
        '
        Me.TabPageAdv_Hosts.Controls.Add(Me.TreeViewAdv_Hosts)
        Me.TabPageAdv_Hosts.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_Hosts.Name = "TabPageAdv_Hosts"
        Me.TabPageAdv_Hosts.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_Hosts.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabPageAdv_Hosts.TabIndex = 1
        Me.TabPageAdv_Hosts.Text = "Hosts"
        Me.TabPageAdv_Hosts.ThemesEnabled = False
        '
        'TreeViewAdv_Hosts
        '
        Me.TreeViewAdv_Hosts.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo2.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_Hosts.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo2)})
        Me.TreeViewAdv_Hosts.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_Hosts.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Hosts.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Hosts.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_Hosts.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_Hosts.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_Hosts.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_Hosts.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Hosts.Name = "TreeViewAdv_Hosts"
        Me.TreeViewAdv_Hosts.Size = New System.Drawing.Size(169, 310)
        Me.TreeViewAdv_Hosts.TabIndex = 0
        Me.TreeViewAdv_Hosts.Text = "TreeViewAdv3"
        '
        '
        '
        Me.TreeViewAdv_Hosts.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_Hosts.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_Hosts.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_Hosts.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_Hosts.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_Hosts.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_Hosts.ToolTipControl.Text = "toolTip"
        '
        'TabPageAdv_Switches
        '
        Me.TabPageAdv_Switches.AllowDrop = True
        Me.TabPageAdv_Switches.Controls.Add(Me.UserControl_FCSwtichTree1)
        Me.TabPageAdv_Switches.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_Switches.Name = "TabPageAdv_Switches"
        Me.TabPageAdv_Switches.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_Switches.TabIndex = 1
        Me.TabPageAdv_Switches.Text = "Switches"
        Me.TabPageAdv_Switches.ThemesEnabled = False
        '
        'UserControl_FCSwtichTree1
        '
        Me.UserControl_FCSwtichTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_FCSwtichTree1.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_FCSwtichTree1.Name = "UserControl_FCSwtichTree1"
        Me.UserControl_FCSwtichTree1.Size = New System.Drawing.Size(169, 310)
        Me.UserControl_FCSwtichTree1.TabIndex = 0
        '
        'TabPageAdv_Zoning
        '
        Me.TabPageAdv_Zoning.Controls.Add(Me.UserControl_ZoningTree1)
        Me.TabPageAdv_Zoning.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_Zoning.Name = "TabPageAdv_Zoning"
        Me.TabPageAdv_Zoning.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_Zoning.TabIndex = 2
        Me.TabPageAdv_Zoning.Text = "Zoning"
        Me.TabPageAdv_Zoning.ThemesEnabled = False
        '
        'UserControl_ZoningTree1
        '
        Me.UserControl_ZoningTree1.AllowDrop = True
        Me.UserControl_ZoningTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_ZoningTree1.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_ZoningTree1.Name = "UserControl_ZoningTree1"
        Me.UserControl_ZoningTree1.Size = New System.Drawing.Size(169, 310)
        Me.UserControl_ZoningTree1.TabIndex = 0
        '
        'TabPageAdv_FilerPorts
        '
        Me.TabPageAdv_FilerPorts.Controls.Add(Me.UserControl_FilerPortsTree1)
        Me.TabPageAdv_FilerPorts.Location = New System.Drawing.Point(1, 2)
        Me.TabPageAdv_FilerPorts.Name = "TabPageAdv_FilerPorts"
        Me.TabPageAdv_FilerPorts.Size = New System.Drawing.Size(169, 310)
        Me.TabPageAdv_FilerPorts.TabIndex = 3
        Me.TabPageAdv_FilerPorts.Text = "Controller Ports"
        Me.TabPageAdv_FilerPorts.ThemesEnabled = False
        '
        'UserControl_FilerPortsTree1
        '
        Me.UserControl_FilerPortsTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_FilerPortsTree1.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_FilerPortsTree1.Name = "UserControl_FilerPortsTree1"
        Me.UserControl_FilerPortsTree1.Size = New System.Drawing.Size(169, 310)
        Me.UserControl_FilerPortsTree1.TabIndex = 0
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
        '
        'UserControl_SANTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControlAdv1)
        Me.Name = "UserControl_SANTree"
        Me.Size = New System.Drawing.Size(172, 345)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlAdv1.ResumeLayout(False)
        Me.TabPageAdv_Hosts.ResumeLayout(False)
        CType(Me.TreeViewAdv_Hosts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_Switches.ResumeLayout(False)
        Me.TabPageAdv_Zoning.ResumeLayout(False)
        Me.TabPageAdv_FilerPorts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents TreeViewAdv1 As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents TabControlAdv1 As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents TabPageAdv_Hosts As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabPageAdv_Switches As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TreeViewAdv_Hosts As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents TabPageAdv_Zoning As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UserControl_FCSwtichTree1 As UserControl_FCSwtichTree
    Friend WithEvents UserControl_ZoningTree1 As UserControl_ZoningTree
    Friend WithEvents TabPageAdv_FilerPorts As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_FilerPortsTree1 As UserControl_FilerPortsTree

End Class
