<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_CIFS
    Inherits SDSBaseUserControl

    'Component overrides dispose to clean up the component list.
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
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Me.GroupBox_Share = New System.Windows.Forms.GroupBox
        Me.CheckBox_deleteEveryFullControl = New System.Windows.Forms.CheckBox
        Me.CheckBox_AccessBaseEnum = New System.Windows.Forms.CheckBox
        Me.Button_ClearQtree = New System.Windows.Forms.Button
        Me.ComboBox_Volume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.ComboBox_Qtree = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.ComboBox_Controller = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.TextBox_ShareName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button_Save = New System.Windows.Forms.Button
        Me.TextBox_FullPath = New System.Windows.Forms.TextBox
        Me.TextBox_OtherPath = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox_ACLs = New System.Windows.Forms.GroupBox
        Me.Button_Everyone = New System.Windows.Forms.Button
        Me.Button_ACL = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox_UserGroup = New System.Windows.Forms.TextBox
        Me.ComboBox_ACL = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TreeViewAdv_CIFS = New Syncfusion.Windows.Forms.Tools.TreeViewAdv
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox_Share.SuspendLayout()
        CType(Me.ComboBox_Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox_Qtree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox_Controller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_ACLs.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TreeViewAdv_CIFS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_Share
        '
        Me.GroupBox_Share.Controls.Add(Me.CheckBox_deleteEveryFullControl)
        Me.GroupBox_Share.Controls.Add(Me.CheckBox_AccessBaseEnum)
        Me.GroupBox_Share.Controls.Add(Me.Button_ClearQtree)
        Me.GroupBox_Share.Controls.Add(Me.ComboBox_Volume)
        Me.GroupBox_Share.Controls.Add(Me.ComboBox_Qtree)
        Me.GroupBox_Share.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox_Share.Controls.Add(Me.TextBox_ShareName)
        Me.GroupBox_Share.Controls.Add(Me.Label9)
        Me.GroupBox_Share.Controls.Add(Me.Button_Clear)
        Me.GroupBox_Share.Controls.Add(Me.Label7)
        Me.GroupBox_Share.Controls.Add(Me.Button_Save)
        Me.GroupBox_Share.Controls.Add(Me.TextBox_FullPath)
        Me.GroupBox_Share.Controls.Add(Me.TextBox_OtherPath)
        Me.GroupBox_Share.Controls.Add(Me.Label6)
        Me.GroupBox_Share.Controls.Add(Me.Label2)
        Me.GroupBox_Share.Controls.Add(Me.Label1)
        Me.GroupBox_Share.Controls.Add(Me.Label3)
        Me.GroupBox_Share.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Share.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Share.Name = "GroupBox_Share"
        Me.GroupBox_Share.Size = New System.Drawing.Size(581, 299)
        Me.GroupBox_Share.TabIndex = 14
        Me.GroupBox_Share.TabStop = False
        Me.GroupBox_Share.Text = "CIFS Share"
        '
        'CheckBox_deleteEveryFullControl
        '
        Me.CheckBox_deleteEveryFullControl.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_deleteEveryFullControl.Checked = True
        Me.CheckBox_deleteEveryFullControl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_deleteEveryFullControl.Location = New System.Drawing.Point(7, 216)
        Me.CheckBox_deleteEveryFullControl.Name = "CheckBox_deleteEveryFullControl"
        Me.CheckBox_deleteEveryFullControl.Size = New System.Drawing.Size(272, 25)
        Me.CheckBox_deleteEveryFullControl.TabIndex = 81
        Me.CheckBox_deleteEveryFullControl.Text = "Delete Everyone Full Control"
        Me.CheckBox_deleteEveryFullControl.UseVisualStyleBackColor = True
        '
        'CheckBox_AccessBaseEnum
        '
        Me.CheckBox_AccessBaseEnum.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_AccessBaseEnum.Location = New System.Drawing.Point(7, 194)
        Me.CheckBox_AccessBaseEnum.Name = "CheckBox_AccessBaseEnum"
        Me.CheckBox_AccessBaseEnum.Size = New System.Drawing.Size(272, 21)
        Me.CheckBox_AccessBaseEnum.TabIndex = 79
        Me.CheckBox_AccessBaseEnum.Text = "Access Based Enumeration"
        Me.CheckBox_AccessBaseEnum.UseVisualStyleBackColor = True
        '
        'Button_ClearQtree
        '
        Me.Button_ClearQtree.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_ClearQtree.Location = New System.Drawing.Point(339, 74)
        Me.Button_ClearQtree.Name = "Button_ClearQtree"
        Me.Button_ClearQtree.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearQtree.TabIndex = 78
        Me.Button_ClearQtree.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearQtree, "Clear Qtree")
        Me.Button_ClearQtree.UseVisualStyleBackColor = True
        '
        'ComboBox_Volume
        '
        Me.ComboBox_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Volume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Volume.IgnoreThemeBackground = True
        Me.ComboBox_Volume.Location = New System.Drawing.Point(112, 49)
        Me.ComboBox_Volume.Name = "ComboBox_Volume"
        Me.ComboBox_Volume.Size = New System.Drawing.Size(219, 23)
        Me.ComboBox_Volume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Volume.SuppressDropDownEvent = False
        Me.ComboBox_Volume.TabIndex = 43
        '
        'ComboBox_Qtree
        '
        Me.ComboBox_Qtree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Qtree.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Qtree.IgnoreThemeBackground = True
        Me.ComboBox_Qtree.Location = New System.Drawing.Point(112, 77)
        Me.ComboBox_Qtree.Name = "ComboBox_Qtree"
        Me.ComboBox_Qtree.Size = New System.Drawing.Size(219, 23)
        Me.ComboBox_Qtree.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Qtree.SuppressDropDownEvent = False
        Me.ComboBox_Qtree.TabIndex = 42
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Controller.IgnoreThemeBackground = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(112, 19)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(219, 23)
        Me.ComboBox_Controller.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Controller.SuppressDropDownEvent = False
        Me.ComboBox_Controller.TabIndex = 41
        '
        'TextBox_ShareName
        '
        Me.TextBox_ShareName.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_ShareName.Location = New System.Drawing.Point(112, 157)
        Me.TextBox_ShareName.Name = "TextBox_ShareName"
        Me.TextBox_ShareName.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_ShareName.TabIndex = 39
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(7, 161)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 16)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Share Name"
        '
        'Button_Clear
        '
        Me.Button_Clear.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_Clear.Location = New System.Drawing.Point(366, 257)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 38
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(7, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Full Path"
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_Save.Location = New System.Drawing.Point(461, 257)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 37
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'TextBox_FullPath
        '
        Me.TextBox_FullPath.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_FullPath.Enabled = False
        Me.TextBox_FullPath.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_FullPath.Location = New System.Drawing.Point(112, 130)
        Me.TextBox_FullPath.Name = "TextBox_FullPath"
        Me.TextBox_FullPath.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_FullPath.TabIndex = 10
        '
        'TextBox_OtherPath
        '
        Me.TextBox_OtherPath.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_OtherPath.Location = New System.Drawing.Point(112, 104)
        Me.TextBox_OtherPath.Name = "TextBox_OtherPath"
        Me.TextBox_OtherPath.Size = New System.Drawing.Size(436, 22)
        Me.TextBox_OtherPath.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(7, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Other Path"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'GroupBox_ACLs
        '
        Me.GroupBox_ACLs.Controls.Add(Me.Button_Everyone)
        Me.GroupBox_ACLs.Controls.Add(Me.Button_ACL)
        Me.GroupBox_ACLs.Controls.Add(Me.Label4)
        Me.GroupBox_ACLs.Controls.Add(Me.Label5)
        Me.GroupBox_ACLs.Controls.Add(Me.TextBox_UserGroup)
        Me.GroupBox_ACLs.Controls.Add(Me.ComboBox_ACL)
        Me.GroupBox_ACLs.Enabled = False
        Me.GroupBox_ACLs.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_ACLs.Location = New System.Drawing.Point(3, 310)
        Me.GroupBox_ACLs.Name = "GroupBox_ACLs"
        Me.GroupBox_ACLs.Size = New System.Drawing.Size(581, 90)
        Me.GroupBox_ACLs.TabIndex = 15
        Me.GroupBox_ACLs.TabStop = False
        Me.GroupBox_ACLs.Text = "ACLs"
        '
        'Button_Everyone
        '
        Me.Button_Everyone.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_Everyone.Location = New System.Drawing.Point(366, 54)
        Me.Button_Everyone.Name = "Button_Everyone"
        Me.Button_Everyone.Size = New System.Drawing.Size(87, 29)
        Me.Button_Everyone.TabIndex = 39
        Me.Button_Everyone.Text = "Everyone"
        Me.Button_Everyone.UseVisualStyleBackColor = True
        '
        'Button_ACL
        '
        Me.Button_ACL.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button_ACL.Location = New System.Drawing.Point(461, 54)
        Me.Button_ACL.Name = "Button_ACL"
        Me.Button_ACL.Size = New System.Drawing.Size(87, 29)
        Me.Button_ACL.TabIndex = 38
        Me.Button_ACL.Text = "Add"
        Me.Button_ACL.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(7, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "User or Group"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(336, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "ACL"
        '
        'TextBox_UserGroup
        '
        Me.TextBox_UserGroup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_UserGroup.Location = New System.Drawing.Point(112, 17)
        Me.TextBox_UserGroup.Name = "TextBox_UserGroup"
        Me.TextBox_UserGroup.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_UserGroup.TabIndex = 2
        '
        'ComboBox_ACL
        '
        Me.ComboBox_ACL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ACL.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_ACL.FormattingEnabled = True
        Me.ComboBox_ACL.Items.AddRange(New Object() {"Full Control", "Change", "Read", "No Access"})
        Me.ComboBox_ACL.Location = New System.Drawing.Point(383, 17)
        Me.ComboBox_ACL.Name = "ComboBox_ACL"
        Me.ComboBox_ACL.Size = New System.Drawing.Size(165, 24)
        Me.ComboBox_ACL.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TreeViewAdv_CIFS)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 408)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(581, 285)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "CIFS Share Explorer"
        '
        'TreeViewAdv_CIFS
        '
        Me.TreeViewAdv_CIFS.AllowDrop = True
        Me.TreeViewAdv_CIFS.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_CIFS.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.TreeViewAdv_CIFS.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_CIFS.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_CIFS.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_CIFS.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_CIFS.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_CIFS.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_CIFS.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_CIFS.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_CIFS.Name = "TreeViewAdv_CIFS"
        Me.TreeViewAdv_CIFS.Size = New System.Drawing.Size(575, 264)
        Me.TreeViewAdv_CIFS.TabIndex = 0
        Me.TreeViewAdv_CIFS.Text = "TreeViewAdv1"
        '
        '
        '
        Me.TreeViewAdv_CIFS.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_CIFS.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_CIFS.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_CIFS.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_CIFS.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_CIFS.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_CIFS.ToolTipControl.Text = "toolTip"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_CIFS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox_ACLs)
        Me.Controls.Add(Me.GroupBox_Share)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_CIFS"
        Me.Size = New System.Drawing.Size(770, 723)
        Me.GroupBox_Share.ResumeLayout(False)
        Me.GroupBox_Share.PerformLayout()
        CType(Me.ComboBox_Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBox_Qtree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBox_Controller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_ACLs.ResumeLayout(False)
        Me.GroupBox_ACLs.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.TreeViewAdv_CIFS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_Share As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_ACLs As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_UserGroup As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_ACL As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents TextBox_FullPath As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OtherPath As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_ACL As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewAdv_CIFS As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox_ShareName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button_Everyone As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ComboBox_Controller As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBox_Volume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBox_Qtree As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Button_ClearQtree As System.Windows.Forms.Button
    Friend WithEvents CheckBox_AccessBaseEnum As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_deleteEveryFullControl As System.Windows.Forms.CheckBox

End Class
