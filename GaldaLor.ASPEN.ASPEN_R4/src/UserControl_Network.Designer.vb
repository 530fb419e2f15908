<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Network
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Controller = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_InterfaceName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_IPAddress = New System.Windows.Forms.TextBox()
        Me.Label_PartnerAddress = New System.Windows.Forms.Label()
        Me.TextBox_PartnerAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Netmask = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox_PrimaryFiler = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonAdv_PrimaryRemove = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_PrimaryFiler.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(7, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Controller"
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_Controller.FormattingEnabled = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(129, 21)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Controller.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox_InterfaceName)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(346, 87)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interface Naming"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(7, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Interface Name"
        '
        'TextBox_InterfaceName
        '
        Me.TextBox_InterfaceName.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_InterfaceName.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_InterfaceName.Location = New System.Drawing.Point(129, 50)
        Me.TextBox_InterfaceName.Name = "TextBox_InterfaceName"
        Me.TextBox_InterfaceName.ReadOnly = True
        Me.TextBox_InterfaceName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_InterfaceName.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_IPAddress)
        Me.GroupBox2.Controls.Add(Me.Label_PartnerAddress)
        Me.GroupBox2.Controls.Add(Me.TextBox_PartnerAddress)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TextBox_Netmask)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 103)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(346, 114)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Address"
        '
        'TextBox_IPAddress
        '
        Me.TextBox_IPAddress.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_IPAddress.Location = New System.Drawing.Point(129, 16)
        Me.TextBox_IPAddress.Name = "TextBox_IPAddress"
        Me.TextBox_IPAddress.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_IPAddress.TabIndex = 3
        '
        'Label_PartnerAddress
        '
        Me.Label_PartnerAddress.AutoSize = True
        Me.Label_PartnerAddress.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label_PartnerAddress.Location = New System.Drawing.Point(7, 85)
        Me.Label_PartnerAddress.Name = "Label_PartnerAddress"
        Me.Label_PartnerAddress.Size = New System.Drawing.Size(102, 16)
        Me.Label_PartnerAddress.TabIndex = 16
        Me.Label_PartnerAddress.Text = "Partner Address"
        '
        'TextBox_PartnerAddress
        '
        Me.TextBox_PartnerAddress.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_PartnerAddress.Location = New System.Drawing.Point(129, 82)
        Me.TextBox_PartnerAddress.Name = "TextBox_PartnerAddress"
        Me.TextBox_PartnerAddress.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_PartnerAddress.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(7, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Netmask"
        '
        'TextBox_Netmask
        '
        Me.TextBox_Netmask.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_Netmask.Location = New System.Drawing.Point(129, 50)
        Me.TextBox_Netmask.Name = "TextBox_Netmask"
        Me.TextBox_Netmask.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Netmask.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(7, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "IP Address"
        '
        'Button_Clear
        '
        Me.Button_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button_Clear.Location = New System.Drawing.Point(168, 223)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 6
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button_Save.Location = New System.Drawing.Point(264, 223)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 5
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox_PrimaryFiler
        '
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.DataGridView1)
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.ButtonAdv_PrimaryRemove)
        Me.GroupBox_PrimaryFiler.Location = New System.Drawing.Point(5, 281)
        Me.GroupBox_PrimaryFiler.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_PrimaryFiler.Name = "GroupBox_PrimaryFiler"
        Me.GroupBox_PrimaryFiler.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_PrimaryFiler.Size = New System.Drawing.Size(859, 343)
        Me.GroupBox_PrimaryFiler.TabIndex = 21
        Me.GroupBox_PrimaryFiler.TabStop = False
        Me.GroupBox_PrimaryFiler.Text = "Network Interfaces"
        Me.GroupBox_PrimaryFiler.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 20)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 5
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(853, 318)
        Me.DataGridView1.TabIndex = 2
        '
        'ButtonAdv_PrimaryRemove
        '
        Me.ButtonAdv_PrimaryRemove.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PrimaryRemove.BorderStyleAdv = CType(0, Syncfusion.Windows.Forms.ButtonAdvBorderStyle)
        Me.ButtonAdv_PrimaryRemove.ButtonType = CType(6, Syncfusion.Windows.Forms.Tools.ButtonTypes)
        Me.ButtonAdv_PrimaryRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PrimaryRemove.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PrimaryRemove.ImageIndex = 0
        Me.ButtonAdv_PrimaryRemove.Location = New System.Drawing.Point(376, 151)
        Me.ButtonAdv_PrimaryRemove.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ButtonAdv_PrimaryRemove.Name = "ButtonAdv_PrimaryRemove"
        Me.ButtonAdv_PrimaryRemove.Size = New System.Drawing.Size(68, 34)
        Me.ButtonAdv_PrimaryRemove.TabIndex = 9
        Me.ButtonAdv_PrimaryRemove.Visible = False
        '
        'UserControl_Network
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_PrimaryFiler)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_Network"
        Me.Size = New System.Drawing.Size(867, 629)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_PrimaryFiler.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Controller As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_InterfaceName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_IPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label_PartnerAddress As System.Windows.Forms.Label
    Friend WithEvents TextBox_PartnerAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Netmask As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox_PrimaryFiler As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAdv_PrimaryRemove As Syncfusion.Windows.Forms.ButtonAdv

End Class
