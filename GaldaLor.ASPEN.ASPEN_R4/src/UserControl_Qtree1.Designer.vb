<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Qtree1
    Inherits System.Windows.Forms.UserControl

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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_QtreeName = New System.Windows.Forms.TextBox
        Me.ComboBox_Controller = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox_Volume = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ComboBox_QuotaUnit = New System.Windows.Forms.ComboBox
        Me.NumericUpDown_QuotaValue = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_SecurityStyle = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Button_Save = New System.Windows.Forms.Button
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.QtreeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.QtreeBindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.QtreeBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_QuotaValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtreeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtreeBindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtreeBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox2.Size = New System.Drawing.Size(293, 129)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Naming"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'TextBox_QtreeName
        '
        Me.TextBox_QtreeName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QtreeBindingSource, "Name", True))
        Me.TextBox_QtreeName.Location = New System.Drawing.Point(96, 23)
        Me.TextBox_QtreeName.Name = "TextBox_QtreeName"
        Me.TextBox_QtreeName.Size = New System.Drawing.Size(162, 20)
        Me.TextBox_QtreeName.TabIndex = 2
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.QtreeBindingSource2, "FilerID", True))
        Me.ComboBox_Controller.FormattingEnabled = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(96, 86)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox_Controller.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'ComboBox_Volume
        '
        Me.ComboBox_Volume.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.QtreeBindingSource1, "VolumeID", True))
        Me.ComboBox_Volume.FormattingEnabled = True
        Me.ComboBox_Volume.Location = New System.Drawing.Point(96, 53)
        Me.ComboBox_Volume.Name = "ComboBox_Volume"
        Me.ComboBox_Volume.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox_Volume.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox_QuotaUnit)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_QuotaValue)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ComboBox_SecurityStyle)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(293, 90)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options"
        '
        'ComboBox_QuotaUnit
        '
        Me.ComboBox_QuotaUnit.FormattingEnabled = True
        Me.ComboBox_QuotaUnit.Items.AddRange(New Object() {"MB", "GB", "TB"})
        Me.ComboBox_QuotaUnit.Location = New System.Drawing.Point(183, 49)
        Me.ComboBox_QuotaUnit.Name = "ComboBox_QuotaUnit"
        Me.ComboBox_QuotaUnit.Size = New System.Drawing.Size(53, 21)
        Me.ComboBox_QuotaUnit.TabIndex = 34
        Me.ComboBox_QuotaUnit.Text = "GB"
        '
        'NumericUpDown_QuotaValue
        '
        Me.NumericUpDown_QuotaValue.Location = New System.Drawing.Point(96, 50)
        Me.NumericUpDown_QuotaValue.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NumericUpDown_QuotaValue.Name = "NumericUpDown_QuotaValue"
        Me.NumericUpDown_QuotaValue.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_QuotaValue.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Tree Quota"
        '
        'ComboBox_SecurityStyle
        '
        Me.ComboBox_SecurityStyle.FormattingEnabled = True
        Me.ComboBox_SecurityStyle.Items.AddRange(New Object() {"unix", "ntfs"})
        Me.ComboBox_SecurityStyle.Location = New System.Drawing.Point(96, 23)
        Me.ComboBox_SecurityStyle.Name = "ComboBox_SecurityStyle"
        Me.ComboBox_SecurityStyle.Size = New System.Drawing.Size(81, 21)
        Me.ComboBox_SecurityStyle.TabIndex = 30
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Security Style"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(220, 235)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 35
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(139, 235)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_Clear.TabIndex = 36
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'QtreeBindingSource
        '
        Me.QtreeBindingSource.DataMember = "Qtree"
        Me.QtreeBindingSource.DataSource = GetType(ASPEN_Utils.FilerDataSet)
        '
        'QtreeBindingSource2
        '
        Me.QtreeBindingSource2.DataMember = "Qtree"
        Me.QtreeBindingSource2.DataSource = GetType(ASPEN_Utils.FilerDataSet)
        '
        'QtreeBindingSource1
        '
        Me.QtreeBindingSource1.DataMember = "Qtree"
        Me.QtreeBindingSource1.DataSource = GetType(ASPEN_Utils.FilerDataSet)
        '
        'UserControl_Qtree1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "UserControl_Qtree1"
        Me.Size = New System.Drawing.Size(489, 370)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown_QuotaValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtreeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtreeBindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtreeBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents QtreeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents QtreeBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents QtreeBindingSource2 As System.Windows.Forms.BindingSource

End Class
