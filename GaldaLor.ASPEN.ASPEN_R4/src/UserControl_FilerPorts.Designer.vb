<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_FilerPorts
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Controllers = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.GroupBox_FCPorts = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ButtonAdv_PrimaryRemove = New Syncfusion.Windows.Forms.ButtonAdv
        Me.GroupBox1.SuspendLayout()
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_FCPorts.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox_Controllers)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(768, 70)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controller(s)"
        '
        'ComboBox_Controllers
        '
        Me.ComboBox_Controllers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controllers.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Controllers.IgnoreThemeBackground = True
        Me.ComboBox_Controllers.Location = New System.Drawing.Point(10, 25)
        Me.ComboBox_Controllers.Name = "ComboBox_Controllers"
        Me.ComboBox_Controllers.Size = New System.Drawing.Size(308, 23)
        Me.ComboBox_Controllers.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Controllers.SuppressDropDownEvent = False
        Me.ComboBox_Controllers.TabIndex = 0
        '
        'GroupBox_FCPorts
        '
        Me.GroupBox_FCPorts.Controls.Add(Me.DataGridView1)
        Me.GroupBox_FCPorts.Controls.Add(Me.ButtonAdv_PrimaryRemove)
        Me.GroupBox_FCPorts.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_FCPorts.Location = New System.Drawing.Point(3, 80)
        Me.GroupBox_FCPorts.Name = "GroupBox_FCPorts"
        Me.GroupBox_FCPorts.Size = New System.Drawing.Size(768, 406)
        Me.GroupBox_FCPorts.TabIndex = 20
        Me.GroupBox_FCPorts.TabStop = False
        Me.GroupBox_FCPorts.Text = "FC/SAS Ports"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 18)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 5
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(762, 385)
        Me.DataGridView1.TabIndex = 2
        '
        'ButtonAdv_PrimaryRemove
        '
        Me.ButtonAdv_PrimaryRemove.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PrimaryRemove.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.None
        Me.ButtonAdv_PrimaryRemove.ButtonType = Syncfusion.Windows.Forms.Tools.ButtonTypes.Custom
        Me.ButtonAdv_PrimaryRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PrimaryRemove.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PrimaryRemove.ImageIndex = 0
        Me.ButtonAdv_PrimaryRemove.Location = New System.Drawing.Point(322, 122)
        Me.ButtonAdv_PrimaryRemove.Name = "ButtonAdv_PrimaryRemove"
        Me.ButtonAdv_PrimaryRemove.Size = New System.Drawing.Size(58, 29)
        Me.ButtonAdv_PrimaryRemove.TabIndex = 9
        Me.ButtonAdv_PrimaryRemove.Visible = False
        '
        'UserControl_FilerPorts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_FCPorts)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_FilerPorts"
        Me.Size = New System.Drawing.Size(791, 508)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_FCPorts.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Controllers As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents GroupBox_FCPorts As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAdv_PrimaryRemove As Syncfusion.Windows.Forms.ButtonAdv

End Class
