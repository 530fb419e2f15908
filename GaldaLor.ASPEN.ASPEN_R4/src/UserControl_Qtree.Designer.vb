<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Qtree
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_QtreeName = New System.Windows.Forms.TextBox()
        Me.ComboBox_Controller = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Volume = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_QuotaUnit = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_QuotaValue = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_SecurityStyle = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Qtree = New System.Windows.Forms.DataGridView()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_QuotaValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView_Qtree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox_QtreeName)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Volume)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(456, 127)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Naming"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(13, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(13, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'TextBox_QtreeName
        '
        Me.TextBox_QtreeName.Location = New System.Drawing.Point(112, 20)
        Me.TextBox_QtreeName.Name = "TextBox_QtreeName"
        Me.TextBox_QtreeName.Size = New System.Drawing.Size(270, 22)
        Me.TextBox_QtreeName.TabIndex = 0
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.FormattingEnabled = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(112, 81)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(270, 24)
        Me.ComboBox_Controller.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(13, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'ComboBox_Volume
        '
        Me.ComboBox_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Volume.FormattingEnabled = True
        Me.ComboBox_Volume.Location = New System.Drawing.Point(112, 49)
        Me.ComboBox_Volume.Name = "ComboBox_Volume"
        Me.ComboBox_Volume.Size = New System.Drawing.Size(270, 24)
        Me.ComboBox_Volume.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox_QuotaUnit)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_QuotaValue)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ComboBox_SecurityStyle)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 139)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(456, 89)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'ComboBox_QuotaUnit
        '
        Me.ComboBox_QuotaUnit.FormattingEnabled = True
        Me.ComboBox_QuotaUnit.Items.AddRange(New Object() {"MiB", "GiB", "TiB"})
        Me.ComboBox_QuotaUnit.Location = New System.Drawing.Point(213, 50)
        Me.ComboBox_QuotaUnit.Name = "ComboBox_QuotaUnit"
        Me.ComboBox_QuotaUnit.Size = New System.Drawing.Size(61, 24)
        Me.ComboBox_QuotaUnit.TabIndex = 5
        Me.ComboBox_QuotaUnit.Text = "GiB"
        '
        'NumericUpDown_QuotaValue
        '
        Me.NumericUpDown_QuotaValue.Location = New System.Drawing.Point(112, 51)
        Me.NumericUpDown_QuotaValue.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NumericUpDown_QuotaValue.Name = "NumericUpDown_QuotaValue"
        Me.NumericUpDown_QuotaValue.Size = New System.Drawing.Size(94, 22)
        Me.NumericUpDown_QuotaValue.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Tree Quota"
        '
        'ComboBox_SecurityStyle
        '
        Me.ComboBox_SecurityStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SecurityStyle.FormattingEnabled = True
        Me.ComboBox_SecurityStyle.Items.AddRange(New Object() {"unix", "ntfs"})
        Me.ComboBox_SecurityStyle.Location = New System.Drawing.Point(112, 22)
        Me.ComboBox_SecurityStyle.Name = "ComboBox_SecurityStyle"
        Me.ComboBox_SecurityStyle.Size = New System.Drawing.Size(94, 24)
        Me.ComboBox_SecurityStyle.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 16)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Security Style"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(320, 237)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 6
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(225, 237)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 36
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DataGridView_Qtree)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 303)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(793, 202)
        Me.GroupBox5.TabIndex = 40
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Qtree Explorer"
        '
        'DataGridView_Qtree
        '
        Me.DataGridView_Qtree.AllowUserToAddRows = False
        Me.DataGridView_Qtree.AllowUserToDeleteRows = False
        Me.DataGridView_Qtree.AllowUserToOrderColumns = True
        Me.DataGridView_Qtree.AllowUserToResizeRows = False
        Me.DataGridView_Qtree.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Qtree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Qtree.Location = New System.Drawing.Point(3, 18)
        Me.DataGridView_Qtree.Name = "DataGridView_Qtree"
        Me.DataGridView_Qtree.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Qtree.Size = New System.Drawing.Size(787, 181)
        Me.DataGridView_Qtree.TabIndex = 0
        '
        'Label_Status
        '
        Me.Label_Status.AutoEllipsis = True
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(3, 275)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(495, 23)
        Me.Label_Status.TabIndex = 41
        Me.Label_Status.Text = "Status:"
        '
        'UserControl_Qtree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_Qtree"
        Me.Size = New System.Drawing.Size(818, 520)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown_QuotaValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView_Qtree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_QtreeName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Controller As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Volume As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_SecurityStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_QuotaValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents ComboBox_QuotaUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Qtree As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip


End Class
