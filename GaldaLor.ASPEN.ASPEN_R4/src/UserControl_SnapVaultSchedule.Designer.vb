<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_SnapVaultSchedule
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAdv_SrcVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_SrcController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox_SnapVaultSchedule = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Transfer = New System.Windows.Forms.CheckBox()
        Me.TextBox_SnapName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_SnapVaultSnapshotSchedule = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SnapVaultSnapCount = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_SnapVaultSchedule.SuspendLayout()
        CType(Me.NumericUpDown_SnapVaultSnapCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBoxAdv_SrcVolume)
        Me.GroupBox1.Controls.Add(Me.ComboBoxAdv_SrcController)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(406, 115)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Source"
        '
        'ComboBoxAdv_SrcVolume
        '
        Me.ComboBoxAdv_SrcVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcVolume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcVolume.IgnoreThemeBackground = true
        Me.ComboBoxAdv_SrcVolume.Location = New System.Drawing.Point(115, 63)
        Me.ComboBoxAdv_SrcVolume.Name = "ComboBoxAdv_SrcVolume"
        Me.ComboBoxAdv_SrcVolume.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcVolume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2003
        Me.ComboBoxAdv_SrcVolume.SuppressDropDownEvent = false
        Me.ComboBoxAdv_SrcVolume.TabIndex = 9
        '
        'ComboBoxAdv_SrcController
        '
        Me.ComboBoxAdv_SrcController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcController.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcController.IgnoreThemeBackground = true
        Me.ComboBoxAdv_SrcController.Location = New System.Drawing.Point(115, 27)
        Me.ComboBoxAdv_SrcController.Name = "ComboBoxAdv_SrcController"
        Me.ComboBoxAdv_SrcController.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcController.Style = Syncfusion.Windows.Forms.VisualStyle.Office2003
        Me.ComboBoxAdv_SrcController.SuppressDropDownEvent = false
        Me.ComboBoxAdv_SrcController.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'GroupBox_SnapVaultSchedule
        '
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.CheckBox_Transfer)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.TextBox_SnapName)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.Label2)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.TextBox_SnapVaultSnapshotSchedule)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.Label15)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.Label16)
        Me.GroupBox_SnapVaultSchedule.Controls.Add(Me.NumericUpDown_SnapVaultSnapCount)
        Me.GroupBox_SnapVaultSchedule.Location = New System.Drawing.Point(3, 129)
        Me.GroupBox_SnapVaultSchedule.Name = "GroupBox_SnapVaultSchedule"
        Me.GroupBox_SnapVaultSchedule.Size = New System.Drawing.Size(406, 139)
        Me.GroupBox_SnapVaultSchedule.TabIndex = 37
        Me.GroupBox_SnapVaultSchedule.TabStop = False
        Me.GroupBox_SnapVaultSchedule.Text = "SnapVault Snapshot Schedule"
        '
        'CheckBox_Transfer
        '
        Me.CheckBox_Transfer.AutoSize = True
        Me.CheckBox_Transfer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_Transfer.Location = New System.Drawing.Point(12, 111)
        Me.CheckBox_Transfer.Name = "CheckBox_Transfer"
        Me.CheckBox_Transfer.Size = New System.Drawing.Size(154, 20)
        Me.CheckBox_Transfer.TabIndex = 38
        Me.CheckBox_Transfer.Text = "Transfer Schedule (-x)"
        Me.CheckBox_Transfer.UseVisualStyleBackColor = True
        '
        'TextBox_SnapName
        '
        Me.TextBox_SnapName.Location = New System.Drawing.Point(119, 30)
        Me.TextBox_SnapName.Name = "TextBox_SnapName"
        Me.TextBox_SnapName.Size = New System.Drawing.Size(279, 22)
        Me.TextBox_SnapName.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "SnapShot Name"
        '
        'TextBox_SnapVaultSnapshotSchedule
        '
        Me.TextBox_SnapVaultSnapshotSchedule.Location = New System.Drawing.Point(217, 65)
        Me.TextBox_SnapVaultSnapshotSchedule.Name = "TextBox_SnapVaultSnapshotSchedule"
        Me.TextBox_SnapVaultSnapshotSchedule.Size = New System.Drawing.Size(181, 22)
        Me.TextBox_SnapVaultSnapshotSchedule.TabIndex = 35
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(188, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "@"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(7, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 16)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Schedule"
        '
        'NumericUpDown_SnapVaultSnapCount
        '
        Me.NumericUpDown_SnapVaultSnapCount.Location = New System.Drawing.Point(119, 65)
        Me.NumericUpDown_SnapVaultSnapCount.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_SnapVaultSnapCount.Name = "NumericUpDown_SnapVaultSnapCount"
        Me.NumericUpDown_SnapVaultSnapCount.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapVaultSnapCount.TabIndex = 26
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 326)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(734, 270)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SnapVault Snapshot Explorer"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = false
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 18)
        Me.DataGridView1.MultiSelect = false
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = true
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(728, 249)
        Me.DataGridView1.TabIndex = 0
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(227, 275)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 40
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(322, 275)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 39
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(646, 599)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(87, 29)
        Me.Button_Delete.TabIndex = 41
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'UserControl_SnapVaultSchedule
        '
        Me.AllowDrop = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox_SnapVaultSchedule)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_SnapVaultSchedule"
        Me.Size = New System.Drawing.Size(1060, 658)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox_SnapVaultSchedule.ResumeLayout(false)
        Me.GroupBox_SnapVaultSchedule.PerformLayout
        CType(Me.NumericUpDown_SnapVaultSnapCount, System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox2.ResumeLayout(false)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAdv_SrcVolume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_SrcController As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_SnapVaultSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_SnapVaultSnapshotSchedule As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_SnapVaultSnapCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SnapName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Transfer As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
