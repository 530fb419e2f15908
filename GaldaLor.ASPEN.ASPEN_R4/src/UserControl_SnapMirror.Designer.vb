<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_SnapMirror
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox_Source = New System.Windows.Forms.GroupBox()
        Me.CheckBox_NonQtree = New System.Windows.Forms.CheckBox()
        Me.ComboBoxAdv_SrcQtree = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_SrcVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_SrcController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox_DayWeek = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_DayMonth = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_Hour = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_Minute = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Outstanding = New System.Windows.Forms.TextBox()
        Me.Label_Outstanding = New System.Windows.Forms.Label()
        Me.TextBox_WSize = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_KBS = New System.Windows.Forms.TextBox()
        Me.CheckBoxAdv_SyncSnapMirror = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox_Destination = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAdv_DestVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_DestController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.TextBox_DestQtree = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox_Source.SuspendLayout()
        CType(Me.ComboBoxAdv_SrcQtree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CheckBoxAdv_SyncSnapMirror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Destination.SuspendLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(183, 394)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(430, 37)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Control Not Implemented Yet"
        '
        'GroupBox_Source
        '
        Me.GroupBox_Source.Controls.Add(Me.CheckBox_NonQtree)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcQtree)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcVolume)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcController)
        Me.GroupBox_Source.Controls.Add(Me.Label2)
        Me.GroupBox_Source.Controls.Add(Me.Label1)
        Me.GroupBox_Source.Controls.Add(Me.Label3)
        Me.GroupBox_Source.Location = New System.Drawing.Point(7, 18)
        Me.GroupBox_Source.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Source.Name = "GroupBox_Source"
        Me.GroupBox_Source.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Source.Size = New System.Drawing.Size(296, 155)
        Me.GroupBox_Source.TabIndex = 22
        Me.GroupBox_Source.TabStop = False
        Me.GroupBox_Source.Text = "Source"
        '
        'CheckBox_NonQtree
        '
        Me.CheckBox_NonQtree.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NonQtree.Location = New System.Drawing.Point(6, 80)
        Me.CheckBox_NonQtree.Name = "CheckBox_NonQtree"
        Me.CheckBox_NonQtree.Size = New System.Drawing.Size(107, 18)
        Me.CheckBox_NonQtree.TabIndex = 15
        Me.CheckBox_NonQtree.Text = "Non-Qtree"
        Me.CheckBox_NonQtree.UseVisualStyleBackColor = True
        '
        'ComboBoxAdv_SrcQtree
        '
        Me.ComboBoxAdv_SrcQtree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcQtree.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcQtree.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcQtree.Location = New System.Drawing.Point(99, 112)
        Me.ComboBoxAdv_SrcQtree.Name = "ComboBoxAdv_SrcQtree"
        Me.ComboBoxAdv_SrcQtree.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_SrcQtree.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcQtree.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcQtree.TabIndex = 10
        '
        'ComboBoxAdv_SrcVolume
        '
        Me.ComboBoxAdv_SrcVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcVolume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcVolume.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcVolume.Location = New System.Drawing.Point(99, 46)
        Me.ComboBoxAdv_SrcVolume.Name = "ComboBoxAdv_SrcVolume"
        Me.ComboBoxAdv_SrcVolume.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_SrcVolume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcVolume.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcVolume.TabIndex = 9
        '
        'ComboBoxAdv_SrcController
        '
        Me.ComboBoxAdv_SrcController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcController.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcController.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcController.Location = New System.Drawing.Point(99, 17)
        Me.ComboBoxAdv_SrcController.Name = "ComboBoxAdv_SrcController"
        Me.ComboBoxAdv_SrcController.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_SrcController.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcController.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcController.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Button_Clear)
        Me.GroupBox1.Controls.Add(Me.Button_Save)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox_Destination)
        Me.GroupBox1.Controls.Add(Me.GroupBox_Source)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(830, 298)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Define"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_DayWeek)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.TextBox_DayMonth)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.TextBox_Hour)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.TextBox_Minute)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 185)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(812, 73)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Schedule"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "Fill in schedule here.  If these fields are left blank, then no schedule will be " & _
                "assumed.")
        '
        'TextBox_DayWeek
        '
        Me.TextBox_DayWeek.Location = New System.Drawing.Point(488, 38)
        Me.TextBox_DayWeek.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_DayWeek.Name = "TextBox_DayWeek"
        Me.TextBox_DayWeek.Size = New System.Drawing.Size(133, 22)
        Me.TextBox_DayWeek.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(485, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Day of Week"
        '
        'TextBox_DayMonth
        '
        Me.TextBox_DayMonth.Location = New System.Drawing.Point(332, 38)
        Me.TextBox_DayMonth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_DayMonth.Name = "TextBox_DayMonth"
        Me.TextBox_DayMonth.Size = New System.Drawing.Size(133, 22)
        Me.TextBox_DayMonth.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(328, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Day of Month"
        '
        'TextBox_Hour
        '
        Me.TextBox_Hour.Location = New System.Drawing.Point(172, 38)
        Me.TextBox_Hour.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Hour.Name = "TextBox_Hour"
        Me.TextBox_Hour.Size = New System.Drawing.Size(133, 22)
        Me.TextBox_Hour.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Hour"
        '
        'TextBox_Minute
        '
        Me.TextBox_Minute.Location = New System.Drawing.Point(6, 38)
        Me.TextBox_Minute.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Minute.Name = "TextBox_Minute"
        Me.TextBox_Minute.Size = New System.Drawing.Size(133, 22)
        Me.TextBox_Minute.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Minute"
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(663, 266)
        Me.Button_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_Clear.TabIndex = 15
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(744, 266)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 14
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_Outstanding)
        Me.GroupBox2.Controls.Add(Me.Label_Outstanding)
        Me.GroupBox2.Controls.Add(Me.TextBox_WSize)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TextBox_KBS)
        Me.GroupBox2.Controls.Add(Me.CheckBoxAdv_SyncSnapMirror)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(309, 20)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(190, 153)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'TextBox_Outstanding
        '
        Me.TextBox_Outstanding.Location = New System.Drawing.Point(115, 113)
        Me.TextBox_Outstanding.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Outstanding.Name = "TextBox_Outstanding"
        Me.TextBox_Outstanding.Size = New System.Drawing.Size(67, 22)
        Me.TextBox_Outstanding.TabIndex = 13
        '
        'Label_Outstanding
        '
        Me.Label_Outstanding.AutoSize = True
        Me.Label_Outstanding.Location = New System.Drawing.Point(7, 117)
        Me.Label_Outstanding.Name = "Label_Outstanding"
        Me.Label_Outstanding.Size = New System.Drawing.Size(78, 16)
        Me.Label_Outstanding.TabIndex = 19
        Me.Label_Outstanding.Text = "Outstanding"
        '
        'TextBox_WSize
        '
        Me.TextBox_WSize.Location = New System.Drawing.Point(115, 53)
        Me.TextBox_WSize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_WSize.Name = "TextBox_WSize"
        Me.TextBox_WSize.Size = New System.Drawing.Size(67, 22)
        Me.TextBox_WSize.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "TCP Window Size"
        '
        'TextBox_KBS
        '
        Me.TextBox_KBS.Location = New System.Drawing.Point(115, 21)
        Me.TextBox_KBS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_KBS.Name = "TextBox_KBS"
        Me.TextBox_KBS.Size = New System.Drawing.Size(67, 22)
        Me.TextBox_KBS.TabIndex = 10
        '
        'CheckBoxAdv_SyncSnapMirror
        '
        Me.CheckBoxAdv_SyncSnapMirror.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_SyncSnapMirror.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv_SyncSnapMirror.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv_SyncSnapMirror.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv_SyncSnapMirror.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_SyncSnapMirror.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv_SyncSnapMirror.Location = New System.Drawing.Point(7, 80)
        Me.CheckBoxAdv_SyncSnapMirror.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBoxAdv_SyncSnapMirror.Name = "CheckBoxAdv_SyncSnapMirror"
        Me.CheckBoxAdv_SyncSnapMirror.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv_SyncSnapMirror.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv_SyncSnapMirror.Size = New System.Drawing.Size(176, 26)
        Me.CheckBoxAdv_SyncSnapMirror.TabIndex = 12
        Me.CheckBoxAdv_SyncSnapMirror.Text = "Synchronous"
        Me.CheckBoxAdv_SyncSnapMirror.ThemesEnabled = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "KBS (Throttle)"
        '
        'GroupBox_Destination
        '
        Me.GroupBox_Destination.Controls.Add(Me.ComboBoxAdv_DestVolume)
        Me.GroupBox_Destination.Controls.Add(Me.ComboBoxAdv_DestController)
        Me.GroupBox_Destination.Controls.Add(Me.TextBox_DestQtree)
        Me.GroupBox_Destination.Controls.Add(Me.Label12)
        Me.GroupBox_Destination.Controls.Add(Me.Label5)
        Me.GroupBox_Destination.Controls.Add(Me.Label7)
        Me.GroupBox_Destination.Location = New System.Drawing.Point(505, 20)
        Me.GroupBox_Destination.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Destination.Name = "GroupBox_Destination"
        Me.GroupBox_Destination.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Destination.Size = New System.Drawing.Size(314, 153)
        Me.GroupBox_Destination.TabIndex = 23
        Me.GroupBox_Destination.TabStop = False
        Me.GroupBox_Destination.Text = "Destination"
        '
        'ComboBoxAdv_DestVolume
        '
        Me.ComboBoxAdv_DestVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_DestVolume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_DestVolume.IgnoreThemeBackground = True
        Me.ComboBoxAdv_DestVolume.Location = New System.Drawing.Point(99, 51)
        Me.ComboBoxAdv_DestVolume.Name = "ComboBoxAdv_DestVolume"
        Me.ComboBoxAdv_DestVolume.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_DestVolume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_DestVolume.SuppressDropDownEvent = False
        Me.ComboBoxAdv_DestVolume.TabIndex = 16
        '
        'ComboBoxAdv_DestController
        '
        Me.ComboBoxAdv_DestController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_DestController.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_DestController.IgnoreThemeBackground = True
        Me.ComboBoxAdv_DestController.Location = New System.Drawing.Point(99, 22)
        Me.ComboBoxAdv_DestController.Name = "ComboBoxAdv_DestController"
        Me.ComboBoxAdv_DestController.Size = New System.Drawing.Size(188, 23)
        Me.ComboBoxAdv_DestController.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_DestController.SuppressDropDownEvent = False
        Me.ComboBoxAdv_DestController.TabIndex = 11
        '
        'TextBox_DestQtree
        '
        Me.TextBox_DestQtree.AllowDrop = True
        Me.TextBox_DestQtree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox_DestQtree.Location = New System.Drawing.Point(99, 81)
        Me.TextBox_DestQtree.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_DestQtree.Name = "TextBox_DestQtree"
        Me.TextBox_DestQtree.Size = New System.Drawing.Size(188, 20)
        Me.TextBox_DestQtree.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(6, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Qtree"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(7, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Volume"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(7, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Controller"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Delete)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 310)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(830, 249)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Relationships"
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(731, 217)
        Me.Button_Delete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Button_Delete.TabIndex = 26
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 23)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(812, 186)
        Me.DataGridView1.TabIndex = 26
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_SnapMirror
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UserControl_SnapMirror"
        Me.Size = New System.Drawing.Size(870, 683)
        Me.GroupBox_Source.ResumeLayout(False)
        Me.GroupBox_Source.PerformLayout()
        CType(Me.ComboBoxAdv_SrcQtree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.CheckBoxAdv_SyncSnapMirror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Destination.ResumeLayout(False)
        Me.GroupBox_Destination.PerformLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Source As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Destination As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Minute As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_DayWeek As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DayMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Hour As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxAdv_SyncSnapMirror As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents TextBox_KBS As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DestQtree As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_WSize As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Outstanding As System.Windows.Forms.TextBox
    Friend WithEvents Label_Outstanding As System.Windows.Forms.Label
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents ComboBoxAdv_SrcQtree As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_SrcVolume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_DestVolume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_DestController As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents CheckBox_NonQtree As System.Windows.Forms.CheckBox
    Private WithEvents ComboBoxAdv_SrcController As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
End Class
