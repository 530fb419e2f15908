<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_FilerPortsTree
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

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
        Dim treeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.TreeViewAdv1 = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeViewAdv1
        '
        Me.TreeViewAdv1.AccelerateScrolling = Syncfusion.Windows.Forms.AccelerateScrollingBehavior.Forcefully
        Me.TreeViewAdv1.AllowDrop = True
        Me.TreeViewAdv1.AllowKeyboardSearch = False
        treeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv1.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", treeNodeAdvStyleInfo1)})
        Me.TreeViewAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv1.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv1.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv1.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv1.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv1.HelpTextControl.Text = "help text"
        Me.TreeViewAdv1.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv1.Name = "TreeViewAdv1"
        Me.TreeViewAdv1.Size = New System.Drawing.Size(132, 173)
        Me.TreeViewAdv1.TabIndex = 0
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
        'UserControl_FilerPortsTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeViewAdv1)
        Me.Name = "UserControl_FilerPortsTree"
        Me.Size = New System.Drawing.Size(132, 173)
        CType(Me.TreeViewAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeViewAdv1 As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
