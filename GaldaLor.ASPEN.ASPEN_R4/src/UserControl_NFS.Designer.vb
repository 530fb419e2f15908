<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_NFS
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox_Volume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.ComboBox_Qtree = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.ComboBox_Controller = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.TextBox_Export = New System.Windows.Forms.TextBox
        Me.Button_Save = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox_FullPath = New System.Windows.Forms.TextBox
        Me.TextBox_OtherPath = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button_DeleteExport = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.ComboBox_Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox_Qtree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox_Controller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Volume)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Qtree)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox2.Controls.Add(Me.Button_Clear)
        Me.GroupBox2.Controls.Add(Me.TextBox_Export)
        Me.GroupBox2.Controls.Add(Me.Button_Save)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox_FullPath)
        Me.GroupBox2.Controls.Add(Me.TextBox_OtherPath)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(630, 243)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Naming"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(127, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(219, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "ex: root=host1:host2:host3,ro=host4"
        '
        'ComboBox_Volume
        '
        Me.ComboBox_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Volume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Volume.IgnoreThemeBackground = True
        Me.ComboBox_Volume.Location = New System.Drawing.Point(131, 45)
        Me.ComboBox_Volume.Name = "ComboBox_Volume"
        Me.ComboBox_Volume.Size = New System.Drawing.Size(189, 23)
        Me.ComboBox_Volume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2003
        Me.ComboBox_Volume.SuppressDropDownEvent = False
        Me.ComboBox_Volume.TabIndex = 41
        '
        'ComboBox_Qtree
        '
        Me.ComboBox_Qtree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Qtree.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Qtree.IgnoreThemeBackground = True
        Me.ComboBox_Qtree.Location = New System.Drawing.Point(131, 75)
        Me.ComboBox_Qtree.Name = "ComboBox_Qtree"
        Me.ComboBox_Qtree.Size = New System.Drawing.Size(189, 23)
        Me.ComboBox_Qtree.Style = Syncfusion.Windows.Forms.VisualStyle.Office2003
        Me.ComboBox_Qtree.SuppressDropDownEvent = False
        Me.ComboBox_Qtree.TabIndex = 40
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Controller.IgnoreThemeBackground = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(131, 15)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(189, 23)
        Me.ComboBox_Controller.Style = Syncfusion.Windows.Forms.VisualStyle.Office2003
        Me.ComboBox_Controller.SuppressDropDownEvent = False
        Me.ComboBox_Controller.TabIndex = 39
        '
        'Button_Clear
        '
        Me.Button_Clear.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_Clear.Location = New System.Drawing.Point(441, 199)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 38
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'TextBox_Export
        '
        Me.TextBox_Export.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_Export.Location = New System.Drawing.Point(131, 157)
        Me.TextBox_Export.Name = "TextBox_Export"
        Me.TextBox_Export.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_Export.TabIndex = 12
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_Save.Location = New System.Drawing.Point(535, 199)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 37
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(7, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Export String"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(7, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Full Path"
        '
        'TextBox_FullPath
        '
        Me.TextBox_FullPath.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_FullPath.Enabled = False
        Me.TextBox_FullPath.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_FullPath.Location = New System.Drawing.Point(131, 131)
        Me.TextBox_FullPath.Name = "TextBox_FullPath"
        Me.TextBox_FullPath.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_FullPath.TabIndex = 10
        '
        'TextBox_OtherPath
        '
        Me.TextBox_OtherPath.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_OtherPath.Location = New System.Drawing.Point(131, 105)
        Me.TextBox_OtherPath.Name = "TextBox_OtherPath"
        Me.TextBox_OtherPath.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_OtherPath.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(7, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Other Path"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_DeleteExport)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 257)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 251)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exports"
        '
        'Button_DeleteExport
        '
        Me.Button_DeleteExport.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_DeleteExport.Location = New System.Drawing.Point(534, 217)
        Me.Button_DeleteExport.Name = "Button_DeleteExport"
        Me.Button_DeleteExport.Size = New System.Drawing.Size(87, 29)
        Me.Button_DeleteExport.TabIndex = 39
        Me.Button_DeleteExport.Text = "Delete"
        Me.Button_DeleteExport.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(9, 25)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(612, 185)
        Me.DataGridView1.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_NFS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_NFS"
        Me.Size = New System.Drawing.Size(667, 547)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ComboBox_Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBox_Qtree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBox_Controller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents TextBox_FullPath As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OtherPath As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Export As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_DeleteExport As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox_Controller As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBox_Volume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBox_Qtree As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
