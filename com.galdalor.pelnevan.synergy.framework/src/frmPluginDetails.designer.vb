<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPluginDetails
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataColumn1 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn4 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn5 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn2 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn8 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn9 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn10 As System.Data.DataColumn = New System.Data.DataColumn()
        Me.grdPluginDetails = New System.Windows.Forms.DataGridView()
        Me.dsPluginData = New System.Data.DataSet()
        Me.tabPluginDetails = New System.Data.DataTable()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnReqEnt = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCertificationLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRunnable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVisible = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEnabled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWebsite = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.colCertificationImage = New System.Windows.Forms.DataGridViewImageColumn()
        Dim DataColumn7 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn6 As System.Data.DataColumn = New System.Data.DataColumn()
        Dim DataColumn3 As System.Data.DataColumn = New System.Data.DataColumn()
        CType(Me.grdPluginDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsPluginData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabPluginDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataColumn1
        '
        DataColumn1.Caption = "Name"
        DataColumn1.ColumnName = "Name"
        DataColumn1.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn4
        '
        DataColumn4.Caption = "Version"
        DataColumn4.ColumnName = "Version"
        DataColumn4.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn5
        '
        DataColumn5.Caption = "Cert. Level"
        DataColumn5.ColumnName = "CertificationLevel"
        DataColumn5.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn2
        '
        DataColumn2.Caption = "Author"
        DataColumn2.ColumnName = "Author"
        DataColumn2.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn8
        '
        DataColumn8.Caption = "Website"
        DataColumn8.ColumnName = "Website"
        DataColumn8.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn9
        '
        DataColumn9.Caption = "Runnable"
        DataColumn9.ColumnName = "Runnable"
        DataColumn9.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn10
        '
        DataColumn10.Caption = "Visible"
        DataColumn10.ColumnName = "Visible"
        DataColumn10.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'DataColumn3
        '
        DataColumn3.ColumnName = "Enabled"
        DataColumn3.DefaultValue = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'grdPluginDetails
        '
        Me.grdPluginDetails.AllowUserToAddRows = False
        Me.grdPluginDetails.AllowUserToDeleteRows = False
        Me.grdPluginDetails.AllowUserToResizeRows = False
        Me.grdPluginDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPluginDetails.AutoGenerateColumns = False
        Me.grdPluginDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdPluginDetails.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.grdPluginDetails.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdPluginDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPluginDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colVersion, Me.colCertificationLevel, Me.colRunnable, Me.colVisible, Me.colEnabled, Me.colAuthor, Me.colWebsite, Me.colCertificationImage})
        Me.grdPluginDetails.DataMember = "PluginDetails"
        Me.grdPluginDetails.DataSource = Me.dsPluginData
        Me.grdPluginDetails.Location = New System.Drawing.Point(12, 68)
        Me.grdPluginDetails.Name = "grdPluginDetails"
        Me.grdPluginDetails.RowHeadersVisible = False
        Me.grdPluginDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPluginDetails.Size = New System.Drawing.Size(720, 370)
        Me.grdPluginDetails.TabIndex = 1
        '
        'dsPluginData
        '
        Me.dsPluginData.DataSetName = "PluginData"
        Me.dsPluginData.Tables.AddRange(New System.Data.DataTable() {Me.tabPluginDetails})
        '
        'tabPluginDetails
        '
        Me.tabPluginDetails.Columns.AddRange(New System.Data.DataColumn() {DataColumn1, DataColumn4, DataColumn5, DataColumn2, DataColumn8, DataColumn9, DataColumn7, DataColumn6, DataColumn10, DataColumn3})
        Me.tabPluginDetails.TableName = "PluginDetails"
        '
        'lblDescription
        '
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(13, 13)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(571, 43)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "GaldaLor Synergy has detected the following plugins:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(445, 451)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewImageColumn1.DataPropertyName = "CertificationImage"
        Me.DataGridViewImageColumn1.FillWeight = 1.0!
        Me.DataGridViewImageColumn1.HeaderText = My.Resources.Resources.CERT_LEVEL_NONE
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'btnReqEnt
        '
        Me.btnReqEnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReqEnt.BackColor = System.Drawing.Color.White
        Me.btnReqEnt.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnReqEnt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.btnReqEnt.Location = New System.Drawing.Point(180, 451)
        Me.btnReqEnt.Name = "btnReqEnt"
        Me.btnReqEnt.Size = New System.Drawing.Size(206, 23)
        Me.btnReqEnt.TabIndex = 3
        Me.btnReqEnt.Text = "Request additional entitlements"
        Me.btnReqEnt.UseVisualStyleBackColor = False
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewImageColumn2.DataPropertyName = "CertificationImage"
        Me.DataGridViewImageColumn2.FillWeight = 1.0!
        Me.DataGridViewImageColumn2.HeaderText = My.Resources.Resources.CERT_LEVEL_NONE
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewImageColumn3.DataPropertyName = "CertificationImage"
        Me.DataGridViewImageColumn3.FillWeight = 1.0!
        Me.DataGridViewImageColumn3.HeaderText = My.Resources.Resources.CERT_LEVEL_NONE
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Width = 5
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colName.DataPropertyName = "Name"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle1
        Me.colName.FillWeight = 1.0!
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colName.Width = 67
        '
        'colVersion
        '
        Me.colVersion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colVersion.DataPropertyName = "Version"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVersion.DefaultCellStyle = DataGridViewCellStyle2
        Me.colVersion.FillWeight = 1.0!
        Me.colVersion.HeaderText = "Version"
        Me.colVersion.Name = "colVersion"
        Me.colVersion.ReadOnly = True
        Me.colVersion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVersion.Width = 58
        '
        'colCertificationLevel
        '
        Me.colCertificationLevel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCertificationLevel.DataPropertyName = "CertificationLevel"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCertificationLevel.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCertificationLevel.FillWeight = 1.0!
        Me.colCertificationLevel.HeaderText = "Cert. Level"
        Me.colCertificationLevel.Name = "colCertificationLevel"
        Me.colCertificationLevel.ReadOnly = True
        Me.colCertificationLevel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCertificationLevel.Width = 75
        '
        'colRunnable
        '
        Me.colRunnable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRunnable.DataPropertyName = "Runnable"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRunnable.DefaultCellStyle = DataGridViewCellStyle4
        Me.colRunnable.FillWeight = 1.0!
        Me.colRunnable.HeaderText = "Runnable"
        Me.colRunnable.Name = "colRunnable"
        Me.colRunnable.ReadOnly = True
        Me.colRunnable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRunnable.Width = 68
        '
        'colVisible
        '
        Me.colVisible.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colVisible.DataPropertyName = "Visible"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVisible.DefaultCellStyle = DataGridViewCellStyle5
        Me.colVisible.FillWeight = 1.0!
        Me.colVisible.HeaderText = "Visible"
        Me.colVisible.Name = "colVisible"
        Me.colVisible.ReadOnly = True
        Me.colVisible.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVisible.Width = 53
        '
        'colEnabled
        '
        Me.colEnabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colEnabled.DataPropertyName = "Enabled"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colEnabled.DefaultCellStyle = DataGridViewCellStyle6
        Me.colEnabled.FillWeight = 1.0!
        Me.colEnabled.HeaderText = "Enabled"
        Me.colEnabled.Name = "colEnabled"
        Me.colEnabled.ReadOnly = True
        Me.colEnabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEnabled.Width = 61
        '
        'colAuthor
        '
        Me.colAuthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colAuthor.DataPropertyName = "Author"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colAuthor.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAuthor.FillWeight = 1.0!
        Me.colAuthor.HeaderText = "Author"
        Me.colAuthor.Name = "colAuthor"
        Me.colAuthor.ReadOnly = True
        Me.colAuthor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colAuthor.Width = 71
        '
        'colWebsite
        '
        Me.colWebsite.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colWebsite.DataPropertyName = "Website"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colWebsite.DefaultCellStyle = DataGridViewCellStyle8
        Me.colWebsite.FillWeight = 10.0!
        Me.colWebsite.HeaderText = "Website"
        Me.colWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.colWebsite.MinimumWidth = 150
        Me.colWebsite.Name = "colWebsite"
        Me.colWebsite.ReadOnly = True
        Me.colWebsite.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colWebsite.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colWebsite.TrackVisitedState = False
        Me.colWebsite.Width = 150
        '
        'colCertificationImage
        '
        Me.colCertificationImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCertificationImage.DataPropertyName = "CertificationImage"
        Me.colCertificationImage.FillWeight = 1.0!
        Me.colCertificationImage.HeaderText = My.Resources.Resources.CERT_LEVEL_NONE
        Me.colCertificationImage.Name = "colCertificationImage"
        Me.colCertificationImage.ReadOnly = True
        Me.colCertificationImage.Width = 5
        '
        'DataColumn7
        '
        DataColumn7.Caption = "Plugin"
        DataColumn7.ColumnName = "Plugin"
        DataColumn7.DataType = GetType(Object)
        '
        'DataColumn6
        '
        DataColumn6.Caption = My.Resources.Resources.CERT_LEVEL_NONE
        DataColumn6.ColumnName = "CertificationImage"
        DataColumn6.DataType = GetType(Object)
        '
        'frmPluginDetails
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(744, 485)
        Me.Controls.Add(Me.btnReqEnt)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.grdPluginDetails)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPluginDetails"
        Me.Text = "Plugin Details"
        CType(Me.grdPluginDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsPluginData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabPluginDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdPluginDetails As System.Windows.Forms.DataGridView
    Friend WithEvents dsPluginData As System.Data.DataSet
    Friend WithEvents tabPluginDetails As System.Data.DataTable
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnReqEnt As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCertificationLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRunnable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVisible As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEnabled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebsite As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colCertificationImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
End Class
