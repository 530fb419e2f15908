<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Zoning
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox_Zone = New System.Windows.Forms.GroupBox
        Me.ComboBoxAdv_ZoneSwitch = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.TextBox_ZoneName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.UserControl_ZoningTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_ZoningTree
        Me.GroupBox_ZoneSet = New System.Windows.Forms.GroupBox
        Me.ComboBoxAdv_ZoneSetSwitch = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.Button_ZoneSet_Clear = New System.Windows.Forms.Button
        Me.Button_ZoneSet_Save = New System.Windows.Forms.Button
        Me.TextBox_ZoneSetName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_Zone.SuspendLayout()
        CType(Me.ComboBoxAdv_ZoneSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox_ZoneSet.SuspendLayout()
        CType(Me.ComboBoxAdv_ZoneSetSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_Zone
        '
        Me.GroupBox_Zone.Controls.Add(Me.ComboBoxAdv_ZoneSwitch)
        Me.GroupBox_Zone.Controls.Add(Me.Button_Clear)
        Me.GroupBox_Zone.Controls.Add(Me.Button_Save)
        Me.GroupBox_Zone.Controls.Add(Me.TextBox_ZoneName)
        Me.GroupBox_Zone.Controls.Add(Me.Label2)
        Me.GroupBox_Zone.Controls.Add(Me.Label1)
        Me.GroupBox_Zone.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Zone.Location = New System.Drawing.Point(384, 4)
        Me.GroupBox_Zone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Zone.Name = "GroupBox_Zone"
        Me.GroupBox_Zone.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Zone.Size = New System.Drawing.Size(365, 123)
        Me.GroupBox_Zone.TabIndex = 16
        Me.GroupBox_Zone.TabStop = False
        Me.GroupBox_Zone.Text = "Zone Info"
        '
        'ComboBoxAdv_ZoneSwitch
        '
        Me.ComboBoxAdv_ZoneSwitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_ZoneSwitch.IgnoreThemeBackground = True
        Me.ComboBoxAdv_ZoneSwitch.Location = New System.Drawing.Point(135, 48)
        Me.ComboBoxAdv_ZoneSwitch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBoxAdv_ZoneSwitch.Name = "ComboBoxAdv_ZoneSwitch"
        Me.ComboBoxAdv_ZoneSwitch.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_ZoneSwitch.SuppressDropDownEvent = False
        Me.ComboBoxAdv_ZoneSwitch.TabIndex = 18
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(206, 92)
        Me.Button_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_Clear.TabIndex = 16
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(284, 92)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 15
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'TextBox_ZoneName
        '
        Me.TextBox_ZoneName.Location = New System.Drawing.Point(135, 16)
        Me.TextBox_ZoneName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_ZoneName.Name = "TextBox_ZoneName"
        Me.TextBox_ZoneName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_ZoneName.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Zone Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Switch"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.UserControl_ZoningTree1)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(375, 555)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Zone Explorer"
        '
        'UserControl_ZoningTree1
        '
        Me.UserControl_ZoningTree1.AllowDrop = True
        Me.UserControl_ZoningTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_ZoningTree1.Location = New System.Drawing.Point(3, 19)
        Me.UserControl_ZoningTree1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserControl_ZoningTree1.Name = "UserControl_ZoningTree1"
        Me.UserControl_ZoningTree1.Size = New System.Drawing.Size(369, 532)
        Me.UserControl_ZoningTree1.TabIndex = 0
        '
        'GroupBox_ZoneSet
        '
        Me.GroupBox_ZoneSet.Controls.Add(Me.ComboBoxAdv_ZoneSetSwitch)
        Me.GroupBox_ZoneSet.Controls.Add(Me.Button_ZoneSet_Clear)
        Me.GroupBox_ZoneSet.Controls.Add(Me.Button_ZoneSet_Save)
        Me.GroupBox_ZoneSet.Controls.Add(Me.TextBox_ZoneSetName)
        Me.GroupBox_ZoneSet.Controls.Add(Me.Label4)
        Me.GroupBox_ZoneSet.Controls.Add(Me.Label5)
        Me.GroupBox_ZoneSet.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_ZoneSet.Location = New System.Drawing.Point(384, 135)
        Me.GroupBox_ZoneSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_ZoneSet.Name = "GroupBox_ZoneSet"
        Me.GroupBox_ZoneSet.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_ZoneSet.Size = New System.Drawing.Size(365, 148)
        Me.GroupBox_ZoneSet.TabIndex = 17
        Me.GroupBox_ZoneSet.TabStop = False
        Me.GroupBox_ZoneSet.Text = "ZoneSet Info"
        '
        'ComboBoxAdv_ZoneSetSwitch
        '
        Me.ComboBoxAdv_ZoneSetSwitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_ZoneSetSwitch.IgnoreThemeBackground = True
        Me.ComboBoxAdv_ZoneSetSwitch.Location = New System.Drawing.Point(135, 48)
        Me.ComboBoxAdv_ZoneSetSwitch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBoxAdv_ZoneSetSwitch.Name = "ComboBoxAdv_ZoneSetSwitch"
        Me.ComboBoxAdv_ZoneSetSwitch.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_ZoneSetSwitch.SuppressDropDownEvent = False
        Me.ComboBoxAdv_ZoneSetSwitch.TabIndex = 17
        '
        'Button_ZoneSet_Clear
        '
        Me.Button_ZoneSet_Clear.Location = New System.Drawing.Point(203, 117)
        Me.Button_ZoneSet_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_ZoneSet_Clear.Name = "Button_ZoneSet_Clear"
        Me.Button_ZoneSet_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_ZoneSet_Clear.TabIndex = 16
        Me.Button_ZoneSet_Clear.Text = "Clear"
        Me.Button_ZoneSet_Clear.UseVisualStyleBackColor = True
        '
        'Button_ZoneSet_Save
        '
        Me.Button_ZoneSet_Save.Location = New System.Drawing.Point(284, 117)
        Me.Button_ZoneSet_Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_ZoneSet_Save.Name = "Button_ZoneSet_Save"
        Me.Button_ZoneSet_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_ZoneSet_Save.TabIndex = 15
        Me.Button_ZoneSet_Save.Text = "Save"
        Me.Button_ZoneSet_Save.UseVisualStyleBackColor = True
        '
        'TextBox_ZoneSetName
        '
        Me.TextBox_ZoneSetName.Location = New System.Drawing.Point(135, 16)
        Me.TextBox_ZoneSetName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_ZoneSetName.Name = "TextBox_ZoneSetName"
        Me.TextBox_ZoneSetName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_ZoneSetName.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(7, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "ZoneSet Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(7, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Switch"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_Zoning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_ZoneSet)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox_Zone)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UserControl_Zoning"
        Me.Size = New System.Drawing.Size(953, 615)
        Me.GroupBox_Zone.ResumeLayout(False)
        Me.GroupBox_Zone.PerformLayout()
        CType(Me.ComboBoxAdv_ZoneSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox_ZoneSet.ResumeLayout(False)
        Me.GroupBox_ZoneSet.PerformLayout()
        CType(Me.ComboBoxAdv_ZoneSetSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_Zone As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_ZoneName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents UserControl_ZoningTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_ZoningTree
    Friend WithEvents GroupBox_ZoneSet As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ZoneSet_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_ZoneSet_Save As System.Windows.Forms.Button
    Friend WithEvents TextBox_ZoneSetName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAdv_ZoneSwitch As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_ZoneSetSwitch As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
