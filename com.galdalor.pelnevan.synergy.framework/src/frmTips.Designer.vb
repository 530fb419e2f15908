<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTips
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTips))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuperPanel1 = New ICreate.Controls.Bars.SuperPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PluginCommandLink6 = New ICreate.Controls.Bars.CommandLink()
        Me.clMyPortfolio = New ICreate.Controls.Bars.CommandLink()
        Me.PluginCommandLink1 = New ICreate.Controls.Bars.CommandLink()
        Me.PluginCommandLink2 = New ICreate.Controls.Bars.CommandLink()
        Me.PluginCommandLink3 = New ICreate.Controls.Bars.CommandLink()
        Me.PluginCommandLink4 = New ICreate.Controls.Bars.CommandLink()
        Me.PluginCommandLink5 = New ICreate.Controls.Bars.CommandLink()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SuperPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PluginCommandLink6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clMyPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PluginCommandLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PluginCommandLink2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PluginCommandLink3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PluginCommandLink4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PluginCommandLink5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 52)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(721, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Click on a button below to get started. Hover your mouse over an icon to reveal a" & _
            " description."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.SuperPanel1, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(727, 539)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(721, 27)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Welcome to GaldaLor Synergy."
        '
        'SuperPanel1
        '
        Me.SuperPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SuperPanel1.Animation = CType(resources.GetObject("SuperPanel1.Animation"), ICreate.Controls.Bars.ImageSource)
        Me.SuperPanel1.AnimationBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.SuperPanel1.AnimationFile = False
        Me.SuperPanel1.AutoSize = True
        Me.SuperPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SuperPanel1.BackColor = System.Drawing.Color.Transparent
        Me.SuperPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.SuperPanel1.BorderWidth = CType(0, ICreate.Controls.Bars.BorderWidth)
        Me.SuperPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SuperPanel1.Image = CType(resources.GetObject("SuperPanel1.Image"), ICreate.Controls.Bars.ImageSource)
        Me.SuperPanel1.ImageBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.SuperPanel1.ImageFile = False
        Me.SuperPanel1.Location = New System.Drawing.Point(3, 90)
        Me.SuperPanel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.SuperPanel1.Name = "SuperPanel1"
        Me.SuperPanel1.RoundingCorners = CType(resources.GetObject("SuperPanel1.RoundingCorners"), ICreate.Controls.Bars.Rounding)
        Me.SuperPanel1.Size = New System.Drawing.Size(721, 228)
        Me.SuperPanel1.TabIndex = 14
        Me.SuperPanel1.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SuperPanel1.TitleText = Nothing
        Me.SuperPanel1.Watermark = CType(resources.GetObject("SuperPanel1.Watermark"), ICreate.Controls.Bars.ImageSource)
        Me.SuperPanel1.WatermarkBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.SuperPanel1.WatermarkFile = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.99999!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink6, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.clMyPortfolio, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PluginCommandLink5, 4, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(721, 228)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PluginCommandLink6
        '
        Me.PluginCommandLink6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink6.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink6.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink6.Location = New System.Drawing.Point(190, 22)
        Me.PluginCommandLink6.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink6.Name = "PluginCommandLink6"
        Me.PluginCommandLink6.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink6.TabIndex = 15
        Me.PluginCommandLink6.Text = "6"
        Me.PluginCommandLink6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'clMyPortfolio
        '
        Me.clMyPortfolio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.clMyPortfolio.ForeColor = System.Drawing.Color.White
        Me.clMyPortfolio.Image = My.Resources.Resources.My_Portfolio_64x64
        Me.clMyPortfolio.Location = New System.Drawing.Point(25, 10)
        Me.clMyPortfolio.Margin = New System.Windows.Forms.Padding(10)
        Me.clMyPortfolio.Name = "clMyPortfolio"
        Me.clMyPortfolio.Size = New System.Drawing.Size(94, 94)
        Me.clMyPortfolio.TabIndex = 0
        Me.clMyPortfolio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PluginCommandLink1
        '
        Me.PluginCommandLink1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink1.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink1.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink1.Location = New System.Drawing.Point(46, 136)
        Me.PluginCommandLink1.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink1.Name = "PluginCommandLink1"
        Me.PluginCommandLink1.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink1.TabIndex = 1
        Me.PluginCommandLink1.Text = "1"
        Me.PluginCommandLink1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PluginCommandLink2
        '
        Me.PluginCommandLink2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink2.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink2.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink2.Location = New System.Drawing.Point(190, 136)
        Me.PluginCommandLink2.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink2.Name = "PluginCommandLink2"
        Me.PluginCommandLink2.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink2.TabIndex = 2
        Me.PluginCommandLink2.Text = "2"
        Me.PluginCommandLink2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PluginCommandLink3
        '
        Me.PluginCommandLink3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink3.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink3.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink3.Location = New System.Drawing.Point(334, 136)
        Me.PluginCommandLink3.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink3.Name = "PluginCommandLink3"
        Me.PluginCommandLink3.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink3.TabIndex = 3
        Me.PluginCommandLink3.Text = "3"
        Me.PluginCommandLink3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PluginCommandLink4
        '
        Me.PluginCommandLink4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink4.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink4.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink4.Location = New System.Drawing.Point(478, 136)
        Me.PluginCommandLink4.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink4.Name = "PluginCommandLink4"
        Me.PluginCommandLink4.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink4.TabIndex = 4
        Me.PluginCommandLink4.Text = "4"
        Me.PluginCommandLink4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PluginCommandLink5
        '
        Me.PluginCommandLink5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PluginCommandLink5.ForeColor = System.Drawing.Color.White
        Me.PluginCommandLink5.Image = My.Resources.Resources.Cancel48x48
        Me.PluginCommandLink5.Location = New System.Drawing.Point(622, 136)
        Me.PluginCommandLink5.Margin = New System.Windows.Forms.Padding(10)
        Me.PluginCommandLink5.Name = "PluginCommandLink5"
        Me.PluginCommandLink5.Size = New System.Drawing.Size(52, 69)
        Me.PluginCommandLink5.TabIndex = 5
        Me.PluginCommandLink5.Text = "5"
        Me.PluginCommandLink5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'frmTips
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScrollMinSize = New System.Drawing.Size(727, 539)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(727, 539)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.DefaultFloatingSize = New System.Drawing.Size(733, 567)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTips"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TabText = "Home"
        Me.Text = "Home"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.SuperPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperPanel1.ResumeLayout(False)
        Me.SuperPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PluginCommandLink6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clMyPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PluginCommandLink1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PluginCommandLink2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PluginCommandLink3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PluginCommandLink4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PluginCommandLink5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SuperPanel1 As ICreate.Controls.Bars.SuperPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PluginCommandLink6 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clMyPortfolio As ICreate.Controls.Bars.CommandLink
    Friend WithEvents PluginCommandLink1 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents PluginCommandLink2 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents PluginCommandLink3 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents PluginCommandLink4 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents PluginCommandLink5 As ICreate.Controls.Bars.CommandLink
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
