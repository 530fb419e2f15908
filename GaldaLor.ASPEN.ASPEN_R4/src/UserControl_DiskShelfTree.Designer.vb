<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_DiskShelfTree
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_DiskShelfTree))
        Me.TreeViewAdv1 = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeViewAdv1
        '
        Me.TreeViewAdv1.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv1.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.TreeViewAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv1.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv1.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv1.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv1.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv1.HelpTextControl.Text = "help text"
        Me.TreeViewAdv1.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.Name = "TreeViewAdv1"
        Me.TreeViewAdv1.Size = New System.Drawing.Size(178, 295)
        Me.TreeViewAdv1.TabIndex = 0
        Me.TreeViewAdv1.Text = "TreeViewAdv1"
        Me.TreeViewAdv1.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv1.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv1.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv1.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv1.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv1.ToolTipControl.Text = "toolTip"
        '
        'ToolTip1
        '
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
        '
        'UserControl_DiskShelfTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeViewAdv1)
        Me.Name = "UserControl_DiskShelfTree"
        Me.Size = New System.Drawing.Size(178, 295)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeViewAdv1 As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList


End Class
