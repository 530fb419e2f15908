Imports CalreRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_SnapVault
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.GroupBox_Destination = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAdv_DestVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_DestController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.TextBox_DestQtree = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox_Source = New System.Windows.Forms.GroupBox()
        Me.RB_NonQtree = New System.Windows.Forms.RadioButton()
        Me.RB_qtree = New System.Windows.Forms.RadioButton()
        Me.label_isQtree = New System.Windows.Forms.Label()
        Me.ComboBoxAdv_SrcQtree = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_SrcVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.ComboBoxAdv_SrcController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Destination.SuspendLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Source.SuspendLayout()
        CType(Me.ComboBoxAdv_SrcQtree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Clear)
        Me.GroupBox1.Controls.Add(Me.Button_Save)
        Me.GroupBox1.Controls.Add(Me.GroupBox_Destination)
        Me.GroupBox1.Controls.Add(Me.GroupBox_Source)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(745, 255)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Define"
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(548, 208)
        Me.Button_Clear.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 15
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(643, 208)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 14
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'GroupBox_Destination
        '
        Me.GroupBox_Destination.Controls.Add(Me.ComboBoxAdv_DestVolume)
        Me.GroupBox_Destination.Controls.Add(Me.ComboBoxAdv_DestController)
        Me.GroupBox_Destination.Controls.Add(Me.TextBox_DestQtree)
        Me.GroupBox_Destination.Controls.Add(Me.Label12)
        Me.GroupBox_Destination.Controls.Add(Me.Label5)
        Me.GroupBox_Destination.Controls.Add(Me.Label7)
        Me.GroupBox_Destination.Location = New System.Drawing.Point(360, 29)
        Me.GroupBox_Destination.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Destination.Name = "GroupBox_Destination"
        Me.GroupBox_Destination.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Destination.Size = New System.Drawing.Size(370, 170)
        Me.GroupBox_Destination.TabIndex = 23
        Me.GroupBox_Destination.TabStop = False
        Me.GroupBox_Destination.Text = "Destination"
        '
        'ComboBoxAdv_DestVolume
        '
        Me.ComboBoxAdv_DestVolume.AllowDrop = True
        Me.ComboBoxAdv_DestVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_DestVolume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_DestVolume.IgnoreThemeBackground = True
        Me.ComboBoxAdv_DestVolume.Location = New System.Drawing.Point(115, 63)
        Me.ComboBoxAdv_DestVolume.Name = "ComboBoxAdv_DestVolume"
        Me.ComboBoxAdv_DestVolume.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_DestVolume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_DestVolume.SuppressDropDownEvent = False
        Me.ComboBoxAdv_DestVolume.TabIndex = 16
        '
        'ComboBoxAdv_DestController
        '
        Me.ComboBoxAdv_DestController.AllowDrop = True
        Me.ComboBoxAdv_DestController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_DestController.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_DestController.IgnoreThemeBackground = True
        Me.ComboBoxAdv_DestController.Location = New System.Drawing.Point(115, 27)
        Me.ComboBoxAdv_DestController.Name = "ComboBoxAdv_DestController"
        Me.ComboBoxAdv_DestController.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_DestController.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_DestController.SuppressDropDownEvent = False
        Me.ComboBoxAdv_DestController.TabIndex = 11
        '
        'TextBox_DestQtree
        '
        Me.TextBox_DestQtree.Location = New System.Drawing.Point(115, 99)
        Me.TextBox_DestQtree.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TextBox_DestQtree.Name = "TextBox_DestQtree"
        Me.TextBox_DestQtree.Size = New System.Drawing.Size(219, 22)
        Me.TextBox_DestQtree.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(7, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Qtree"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Volume"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(8, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Controller"
        '
        'GroupBox_Source
        '
        Me.GroupBox_Source.Controls.Add(Me.RB_NonQtree)
        Me.GroupBox_Source.Controls.Add(Me.RB_qtree)
        Me.GroupBox_Source.Controls.Add(Me.label_isQtree)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcQtree)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcVolume)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcController)
        Me.GroupBox_Source.Controls.Add(Me.Label2)
        Me.GroupBox_Source.Controls.Add(Me.Label1)
        Me.GroupBox_Source.Controls.Add(Me.Label3)
        Me.GroupBox_Source.Location = New System.Drawing.Point(8, 29)
        Me.GroupBox_Source.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Source.Name = "GroupBox_Source"
        Me.GroupBox_Source.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Source.Size = New System.Drawing.Size(345, 170)
        Me.GroupBox_Source.TabIndex = 22
        Me.GroupBox_Source.TabStop = False
        Me.GroupBox_Source.Text = "Source"
        '
        'RB_NonQtree
        '
        Me.RB_NonQtree.AutoSize = True
        Me.RB_NonQtree.Location = New System.Drawing.Point(173, 97)
        Me.RB_NonQtree.Name = "RB_NonQtree"
        Me.RB_NonQtree.Size = New System.Drawing.Size(42, 20)
        Me.RB_NonQtree.TabIndex = 13
        Me.RB_NonQtree.TabStop = True
        Me.RB_NonQtree.Text = "No"
        Me.RB_NonQtree.UseVisualStyleBackColor = True
        '
        'RB_qtree
        '
        Me.RB_qtree.AutoSize = True
        Me.RB_qtree.Location = New System.Drawing.Point(115, 97)
        Me.RB_qtree.Name = "RB_qtree"
        Me.RB_qtree.Size = New System.Drawing.Size(49, 20)
        Me.RB_qtree.TabIndex = 12
        Me.RB_qtree.TabStop = True
        Me.RB_qtree.Text = "Yes"
        Me.RB_qtree.UseVisualStyleBackColor = True
        '
        'label_isQtree
        '
        Me.label_isQtree.AutoSize = True
        Me.label_isQtree.Location = New System.Drawing.Point(7, 99)
        Me.label_isQtree.Name = "label_isQtree"
        Me.label_isQtree.Size = New System.Drawing.Size(40, 16)
        Me.label_isQtree.TabIndex = 11
        Me.label_isQtree.Text = "Qtree"
        '
        'ComboBoxAdv_SrcQtree
        '
        Me.ComboBoxAdv_SrcQtree.AllowDrop = True
        Me.ComboBoxAdv_SrcQtree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcQtree.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcQtree.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcQtree.Location = New System.Drawing.Point(115, 130)
        Me.ComboBoxAdv_SrcQtree.Name = "ComboBoxAdv_SrcQtree"
        Me.ComboBoxAdv_SrcQtree.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcQtree.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcQtree.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcQtree.TabIndex = 10
        '
        'ComboBoxAdv_SrcVolume
        '
        Me.ComboBoxAdv_SrcVolume.AllowDrop = True
        Me.ComboBoxAdv_SrcVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcVolume.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcVolume.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcVolume.Location = New System.Drawing.Point(115, 63)
        Me.ComboBoxAdv_SrcVolume.Name = "ComboBoxAdv_SrcVolume"
        Me.ComboBoxAdv_SrcVolume.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcVolume.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcVolume.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcVolume.TabIndex = 9
        '
        'ComboBoxAdv_SrcController
        '
        Me.ComboBoxAdv_SrcController.AllowDrop = True
        Me.ComboBoxAdv_SrcController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcController.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcController.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcController.Location = New System.Drawing.Point(115, 27)
        Me.ComboBoxAdv_SrcController.Name = "ComboBoxAdv_SrcController"
        Me.ComboBoxAdv_SrcController.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcController.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcController.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcController.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Qtree Name"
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Delete)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 270)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(745, 414)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Relationships"
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(624, 375)
        Me.Button_Delete.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(87, 29)
        Me.Button_Delete.TabIndex = 26
        Me.Button_Delete.Text = "Delete"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(8, 29)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(722, 337)
        Me.DataGridView1.TabIndex = 26
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_SnapVault
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_SnapVault"
        Me.Size = New System.Drawing.Size(1030, 688)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox_Destination.ResumeLayout(False)
        Me.GroupBox_Destination.PerformLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Source.ResumeLayout(False)
        Me.GroupBox_Source.PerformLayout()
        CType(Me.ComboBoxAdv_SrcQtree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_SrcVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_SrcController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Destination As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAdv_DestVolume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_DestController As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents TextBox_DestQtree As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Source As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAdv_SrcQtree As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_SrcVolume As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents ComboBoxAdv_SrcController As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents RB_NonQtree As System.Windows.Forms.RadioButton
    Friend WithEvents RB_qtree As System.Windows.Forms.RadioButton
    Friend WithEvents label_isQtree As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
