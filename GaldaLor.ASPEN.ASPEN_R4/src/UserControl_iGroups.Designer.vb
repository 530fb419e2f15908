<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_iGroups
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_iGroups))
        Dim TreeNodeAdvStyleInfo12 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ALUA = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button1_Save = New System.Windows.Forms.Button()
        Me.RadioButton_iSCSI = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton_FCP = New System.Windows.Forms.RadioButton()
        Me.ComboBox_OSType = New System.Windows.Forms.ComboBox()
        Me.TextBox_iGroupName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Controller = New System.Windows.Forms.ComboBox()
        Me.ImageList_GreenArrows = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TreeViewAdv_iGroups = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TreeViewAdv_iGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox_ALUA)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Button_Clear)
        Me.GroupBox2.Controls.Add(Me.Button1_Save)
        Me.GroupBox2.Controls.Add(Me.RadioButton_iSCSI)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.RadioButton_FCP)
        Me.GroupBox2.Controls.Add(Me.ComboBox_OSType)
        Me.GroupBox2.Controls.Add(Me.TextBox_iGroupName)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(402, 206)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "iGroup Info"
        '
        'CheckBox_ALUA
        '
        Me.CheckBox_ALUA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_ALUA.Location = New System.Drawing.Point(10, 134)
        Me.CheckBox_ALUA.Name = "CheckBox_ALUA"
        Me.CheckBox_ALUA.Size = New System.Drawing.Size(121, 21)
        Me.CheckBox_ALUA.TabIndex = 22
        Me.CheckBox_ALUA.Text = "ALUA"
        Me.CheckBox_ALUA.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "iGroup Type"
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(208, 171)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 20
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button1_Save
        '
        Me.Button1_Save.Location = New System.Drawing.Point(302, 171)
        Me.Button1_Save.Name = "Button1_Save"
        Me.Button1_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button1_Save.TabIndex = 19
        Me.Button1_Save.Text = "Save"
        Me.Button1_Save.UseVisualStyleBackColor = True
        '
        'RadioButton_iSCSI
        '
        Me.RadioButton_iSCSI.AutoSize = True
        Me.RadioButton_iSCSI.Location = New System.Drawing.Point(183, 106)
        Me.RadioButton_iSCSI.Name = "RadioButton_iSCSI"
        Me.RadioButton_iSCSI.Size = New System.Drawing.Size(59, 20)
        Me.RadioButton_iSCSI.TabIndex = 18
        Me.RadioButton_iSCSI.Text = "iSCSI"
        Me.RadioButton_iSCSI.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "OS Type"
        '
        'RadioButton_FCP
        '
        Me.RadioButton_FCP.AutoSize = True
        Me.RadioButton_FCP.Checked = True
        Me.RadioButton_FCP.Location = New System.Drawing.Point(115, 106)
        Me.RadioButton_FCP.Name = "RadioButton_FCP"
        Me.RadioButton_FCP.Size = New System.Drawing.Size(43, 20)
        Me.RadioButton_FCP.TabIndex = 17
        Me.RadioButton_FCP.TabStop = True
        Me.RadioButton_FCP.Text = "FC"
        Me.RadioButton_FCP.UseVisualStyleBackColor = True
        '
        'ComboBox_OSType
        '
        Me.ComboBox_OSType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_OSType.FormattingEnabled = True
        Me.ComboBox_OSType.Items.AddRange(New Object() {"solaris", "windows", "hpux", "aix", "linux", "netware", "vmware", "xen", "hyper_v"})
        Me.ComboBox_OSType.Location = New System.Drawing.Point(115, 74)
        Me.ComboBox_OSType.Name = "ComboBox_OSType"
        Me.ComboBox_OSType.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_OSType.TabIndex = 15
        '
        'TextBox_iGroupName
        '
        Me.TextBox_iGroupName.Location = New System.Drawing.Point(115, 19)
        Me.TextBox_iGroupName.Name = "TextBox_iGroupName"
        Me.TextBox_iGroupName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_iGroupName.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "iGroup Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Controller"
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.FormattingEnabled = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(115, 46)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Controller.TabIndex = 11
        '
        'ImageList_GreenArrows
        '
        Me.ImageList_GreenArrows.ImageStream = CType(resources.GetObject("ImageList_GreenArrows.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_GreenArrows.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_GreenArrows.Images.SetKeyName(0, "Green Arrow Right 24 n p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(1, "Green Arrow Right 24 d p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(2, "Green Arrow Right 24 h p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(3, "Green Arrow Left 24 n p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(4, "Green Arrow Left 24 d p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(5, "Green Arrow Left 24 h p8.png")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TreeViewAdv_iGroups)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(437, 557)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "iGroup Explorer"
        '
        'TreeViewAdv_iGroups
        '
        Me.TreeViewAdv_iGroups.AllowDrop = True
        Me.TreeViewAdv_iGroups.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo12.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_iGroups.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo12)})
        Me.TreeViewAdv_iGroups.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_iGroups.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_iGroups.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_iGroups.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_iGroups.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_iGroups.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_iGroups.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_iGroups.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_iGroups.Name = "TreeViewAdv_iGroups"
        Me.TreeViewAdv_iGroups.Size = New System.Drawing.Size(431, 536)
        Me.TreeViewAdv_iGroups.TabIndex = 0
        Me.TreeViewAdv_iGroups.Text = "TreeViewAdv1"
        '
        '
        '
        Me.TreeViewAdv_iGroups.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_iGroups.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_iGroups.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_iGroups.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_iGroups.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_iGroups.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_iGroups.ToolTipControl.Text = "toolTip"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_iGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_iGroups"
        Me.Size = New System.Drawing.Size(918, 587)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.TreeViewAdv_iGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_iGroupName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Controller As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_iSCSI As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_FCP As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_OSType As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList_GreenArrows As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewAdv_iGroups As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button1_Save As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_ALUA As System.Windows.Forms.CheckBox

End Class
