<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_OSSV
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.GroupBox_Destination = New System.Windows.Forms.GroupBox
        Me.ComboBoxAdv_DestVolume = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.ComboBoxAdv_DestController = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.TextBox_DestQtree = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox_Source = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_SrcPath = New System.Windows.Forms.TextBox
        Me.ComboBoxAdv_SrcHost = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Destination.SuspendLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Source.SuspendLayout()
        CType(Me.ComboBoxAdv_SrcHost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Size = New System.Drawing.Size(730, 258)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Define"
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(530, 217)
        Me.Button_Clear.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 15
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Enabled = False
        Me.Button_Save.Location = New System.Drawing.Point(624, 217)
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
        Me.GroupBox_Destination.Location = New System.Drawing.Point(360, 20)
        Me.GroupBox_Destination.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Destination.Name = "GroupBox_Destination"
        Me.GroupBox_Destination.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Destination.Size = New System.Drawing.Size(351, 189)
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
        Me.TextBox_DestQtree.AllowDrop = True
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
        Me.GroupBox_Source.Controls.Add(Me.Label1)
        Me.GroupBox_Source.Controls.Add(Me.TextBox_SrcPath)
        Me.GroupBox_Source.Controls.Add(Me.ComboBoxAdv_SrcHost)
        Me.GroupBox_Source.Controls.Add(Me.Label3)
        Me.GroupBox_Source.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox_Source.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Source.Name = "GroupBox_Source"
        Me.GroupBox_Source.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox_Source.Size = New System.Drawing.Size(345, 190)
        Me.GroupBox_Source.TabIndex = 22
        Me.GroupBox_Source.TabStop = False
        Me.GroupBox_Source.Text = "Source"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Path"
        '
        'TextBox_SrcPath
        '
        Me.TextBox_SrcPath.AllowDrop = True
        Me.TextBox_SrcPath.Location = New System.Drawing.Point(115, 65)
        Me.TextBox_SrcPath.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TextBox_SrcPath.Name = "TextBox_SrcPath"
        Me.TextBox_SrcPath.Size = New System.Drawing.Size(219, 22)
        Me.TextBox_SrcPath.TabIndex = 17
        '
        'ComboBoxAdv_SrcHost
        '
        Me.ComboBoxAdv_SrcHost.AllowDrop = True
        Me.ComboBoxAdv_SrcHost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SrcHost.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBoxAdv_SrcHost.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SrcHost.Location = New System.Drawing.Point(115, 27)
        Me.ComboBoxAdv_SrcHost.Name = "ComboBoxAdv_SrcHost"
        Me.ComboBoxAdv_SrcHost.Size = New System.Drawing.Size(219, 23)
        Me.ComboBoxAdv_SrcHost.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBoxAdv_SrcHost.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SrcHost.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Host"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Delete)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 271)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(730, 306)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Relationships"
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(624, 269)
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
        Me.DataGridView1.Size = New System.Drawing.Size(703, 229)
        Me.DataGridView1.TabIndex = 26
        '
        'UserControl_OSSV
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_OSSV"
        Me.Size = New System.Drawing.Size(979, 609)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox_Destination.ResumeLayout(False)
        Me.GroupBox_Destination.PerformLayout()
        CType(Me.ComboBoxAdv_DestVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_DestController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Source.ResumeLayout(False)
        Me.GroupBox_Source.PerformLayout()
        CType(Me.ComboBoxAdv_SrcHost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ComboBoxAdv_SrcHost As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SrcPath As System.Windows.Forms.TextBox
End Class
