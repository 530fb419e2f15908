<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMyPortfolioProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMyPortfolioProperties))
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.pageNoteProps = New System.Windows.Forms.TabPage()
        Me.layoutNoteProps = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNoteTitle = New System.Windows.Forms.Label()
        Me.rtbNoteContents = New System.Windows.Forms.RichTextBox()
        Me.pageIcons = New System.Windows.Forms.TabPage()
        Me.pbBigIconSolution = New System.Windows.Forms.PictureBox()
        Me.pbBigIconHardware = New System.Windows.Forms.PictureBox()
        Me.pbBigIconSoftware = New System.Windows.Forms.PictureBox()
        Me.pbBigIconServices = New System.Windows.Forms.PictureBox()
        Me.pbBigIconFolder = New System.Windows.Forms.PictureBox()
        Me.pbBigIconAppointment = New System.Windows.Forms.PictureBox()
        Me.pbBigIconNote = New System.Windows.Forms.PictureBox()
        Me.pageAppointmentProps = New System.Windows.Forms.TabPage()
        Me.layoutApptProps = New System.Windows.Forms.TableLayoutPanel()
        Me.lblApptPropsTitle = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblRemindMe = New System.Windows.Forms.Label()
        Me.lblDateValue = New System.Windows.Forms.Label()
        Me.lblTimeValue = New System.Windows.Forms.Label()
        Me.lblRemindMeValue = New System.Windows.Forms.Label()
        Me.tabControl.SuspendLayout()
        Me.pageNoteProps.SuspendLayout()
        Me.layoutNoteProps.SuspendLayout()
        Me.pageIcons.SuspendLayout()
        CType(Me.pbBigIconSolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconHardware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconServices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconAppointment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBigIconNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAppointmentProps.SuspendLayout()
        Me.layoutApptProps.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.pageNoteProps)
        Me.tabControl.Controls.Add(Me.pageIcons)
        Me.tabControl.Controls.Add(Me.pageAppointmentProps)
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl.Location = New System.Drawing.Point(0, 0)
        Me.tabControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(559, 753)
        Me.tabControl.TabIndex = 0
        '
        'pageNoteProps
        '
        Me.pageNoteProps.Controls.Add(Me.layoutNoteProps)
        Me.pageNoteProps.Location = New System.Drawing.Point(4, 25)
        Me.pageNoteProps.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pageNoteProps.Name = "pageNoteProps"
        Me.pageNoteProps.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pageNoteProps.Size = New System.Drawing.Size(551, 724)
        Me.pageNoteProps.TabIndex = 0
        Me.pageNoteProps.Text = "Note Props"
        Me.pageNoteProps.UseVisualStyleBackColor = True
        '
        'layoutNoteProps
        '
        Me.layoutNoteProps.ColumnCount = 1
        Me.layoutNoteProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutNoteProps.Controls.Add(Me.lblNoteTitle, 0, 0)
        Me.layoutNoteProps.Controls.Add(Me.rtbNoteContents, 0, 1)
        Me.layoutNoteProps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutNoteProps.Location = New System.Drawing.Point(4, 3)
        Me.layoutNoteProps.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.layoutNoteProps.Name = "layoutNoteProps"
        Me.layoutNoteProps.RowCount = 2
        Me.layoutNoteProps.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutNoteProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutNoteProps.Size = New System.Drawing.Size(543, 718)
        Me.layoutNoteProps.TabIndex = 0
        '
        'lblNoteTitle
        '
        Me.lblNoteTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNoteTitle.AutoSize = True
        Me.lblNoteTitle.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoteTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNoteTitle.Location = New System.Drawing.Point(4, 0)
        Me.lblNoteTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoteTitle.Name = "lblNoteTitle"
        Me.lblNoteTitle.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblNoteTitle.Size = New System.Drawing.Size(535, 23)
        Me.lblNoteTitle.TabIndex = 0
        Me.lblNoteTitle.Text = "Note contents:"
        Me.lblNoteTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rtbNoteContents
        '
        Me.rtbNoteContents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rtbNoteContents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbNoteContents.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbNoteContents.Location = New System.Drawing.Point(5, 23)
        Me.rtbNoteContents.Margin = New System.Windows.Forms.Padding(5, 0, 4, 0)
        Me.rtbNoteContents.Name = "rtbNoteContents"
        Me.rtbNoteContents.ReadOnly = True
        Me.rtbNoteContents.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbNoteContents.Size = New System.Drawing.Size(534, 695)
        Me.rtbNoteContents.TabIndex = 1
        Me.rtbNoteContents.Text = My.Resources.Resources.CERT_LEVEL_NONE
        '
        'pageIcons
        '
        Me.pageIcons.Controls.Add(Me.pbBigIconSolution)
        Me.pageIcons.Controls.Add(Me.pbBigIconHardware)
        Me.pageIcons.Controls.Add(Me.pbBigIconSoftware)
        Me.pageIcons.Controls.Add(Me.pbBigIconServices)
        Me.pageIcons.Controls.Add(Me.pbBigIconFolder)
        Me.pageIcons.Controls.Add(Me.pbBigIconAppointment)
        Me.pageIcons.Controls.Add(Me.pbBigIconNote)
        Me.pageIcons.Location = New System.Drawing.Point(4, 22)
        Me.pageIcons.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pageIcons.Name = "pageIcons"
        Me.pageIcons.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pageIcons.Size = New System.Drawing.Size(551, 727)
        Me.pageIcons.TabIndex = 1
        Me.pageIcons.Text = "Icons"
        Me.pageIcons.UseVisualStyleBackColor = True
        '
        'pbBigIconSolution
        '
        Me.pbBigIconSolution.Image = CType(resources.GetObject("pbBigIconSolution.Image"), System.Drawing.Image)
        Me.pbBigIconSolution.Location = New System.Drawing.Point(5, 79)
        Me.pbBigIconSolution.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbBigIconSolution.Name = "pbBigIconSolution"
        Me.pbBigIconSolution.Size = New System.Drawing.Size(72, 66)
        Me.pbBigIconSolution.TabIndex = 57
        Me.pbBigIconSolution.TabStop = False
        '
        'pbBigIconHardware
        '
        Me.pbBigIconHardware.Image = CType(resources.GetObject("pbBigIconHardware.Image"), System.Drawing.Image)
        Me.pbBigIconHardware.Location = New System.Drawing.Point(356, 6)
        Me.pbBigIconHardware.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pbBigIconHardware.Name = "pbBigIconHardware"
        Me.pbBigIconHardware.Size = New System.Drawing.Size(72, 66)
        Me.pbBigIconHardware.TabIndex = 56
        Me.pbBigIconHardware.TabStop = False
        '
        'pbBigIconSoftware
        '
        Me.pbBigIconSoftware.Image = CType(resources.GetObject("pbBigIconSoftware.Image"), System.Drawing.Image)
        Me.pbBigIconSoftware.Location = New System.Drawing.Point(292, 7)
        Me.pbBigIconSoftware.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbBigIconSoftware.Name = "pbBigIconSoftware"
        Me.pbBigIconSoftware.Size = New System.Drawing.Size(56, 59)
        Me.pbBigIconSoftware.TabIndex = 55
        Me.pbBigIconSoftware.TabStop = False
        '
        'pbBigIconServices
        '
        Me.pbBigIconServices.Image = CType(resources.GetObject("pbBigIconServices.Image"), System.Drawing.Image)
        Me.pbBigIconServices.Location = New System.Drawing.Point(221, 7)
        Me.pbBigIconServices.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbBigIconServices.Name = "pbBigIconServices"
        Me.pbBigIconServices.Size = New System.Drawing.Size(65, 66)
        Me.pbBigIconServices.TabIndex = 54
        Me.pbBigIconServices.TabStop = False
        '
        'pbBigIconFolder
        '
        Me.pbBigIconFolder.Image = CType(resources.GetObject("pbBigIconFolder.Image"), System.Drawing.Image)
        Me.pbBigIconFolder.Location = New System.Drawing.Point(150, 7)
        Me.pbBigIconFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbBigIconFolder.Name = "pbBigIconFolder"
        Me.pbBigIconFolder.Size = New System.Drawing.Size(65, 66)
        Me.pbBigIconFolder.TabIndex = 53
        Me.pbBigIconFolder.TabStop = False
        '
        'pbBigIconAppointment
        '
        Me.pbBigIconAppointment.Image = CType(resources.GetObject("pbBigIconAppointment.Image"), System.Drawing.Image)
        Me.pbBigIconAppointment.Location = New System.Drawing.Point(79, 7)
        Me.pbBigIconAppointment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbBigIconAppointment.Name = "pbBigIconAppointment"
        Me.pbBigIconAppointment.Size = New System.Drawing.Size(65, 66)
        Me.pbBigIconAppointment.TabIndex = 52
        Me.pbBigIconAppointment.TabStop = False
        '
        'pbBigIconNote
        '
        Me.pbBigIconNote.Image = CType(resources.GetObject("pbBigIconNote.Image"), System.Drawing.Image)
        Me.pbBigIconNote.Location = New System.Drawing.Point(8, 6)
        Me.pbBigIconNote.Name = "pbBigIconNote"
        Me.pbBigIconNote.Size = New System.Drawing.Size(65, 66)
        Me.pbBigIconNote.TabIndex = 51
        Me.pbBigIconNote.TabStop = False
        '
        'pageAppointmentProps
        '
        Me.pageAppointmentProps.Controls.Add(Me.layoutApptProps)
        Me.pageAppointmentProps.Location = New System.Drawing.Point(4, 22)
        Me.pageAppointmentProps.Name = "pageAppointmentProps"
        Me.pageAppointmentProps.Padding = New System.Windows.Forms.Padding(3)
        Me.pageAppointmentProps.Size = New System.Drawing.Size(551, 727)
        Me.pageAppointmentProps.TabIndex = 2
        Me.pageAppointmentProps.Text = "Appt Props"
        Me.pageAppointmentProps.UseVisualStyleBackColor = True
        '
        'layoutApptProps
        '
        Me.layoutApptProps.ColumnCount = 2
        Me.layoutApptProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.layoutApptProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.66667!))
        Me.layoutApptProps.Controls.Add(Me.lblApptPropsTitle, 0, 0)
        Me.layoutApptProps.Controls.Add(Me.lblDate, 0, 2)
        Me.layoutApptProps.Controls.Add(Me.lblTime, 0, 4)
        Me.layoutApptProps.Controls.Add(Me.lblRemindMe, 0, 6)
        Me.layoutApptProps.Controls.Add(Me.lblDateValue, 1, 2)
        Me.layoutApptProps.Controls.Add(Me.lblTimeValue, 1, 4)
        Me.layoutApptProps.Controls.Add(Me.lblRemindMeValue, 1, 6)
        Me.layoutApptProps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutApptProps.Location = New System.Drawing.Point(3, 3)
        Me.layoutApptProps.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.layoutApptProps.Name = "layoutApptProps"
        Me.layoutApptProps.RowCount = 8
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutApptProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.layoutApptProps.Size = New System.Drawing.Size(545, 721)
        Me.layoutApptProps.TabIndex = 1
        '
        'lblApptPropsTitle
        '
        Me.lblApptPropsTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblApptPropsTitle.AutoSize = True
        Me.layoutApptProps.SetColumnSpan(Me.lblApptPropsTitle, 2)
        Me.lblApptPropsTitle.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApptPropsTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblApptPropsTitle.Location = New System.Drawing.Point(4, 0)
        Me.lblApptPropsTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApptPropsTitle.Name = "lblApptPropsTitle"
        Me.lblApptPropsTitle.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblApptPropsTitle.Size = New System.Drawing.Size(537, 23)
        Me.lblApptPropsTitle.TabIndex = 0
        Me.lblApptPropsTitle.Text = "Appointment details:"
        Me.lblApptPropsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(3, 85)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(43, 17)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(3, 112)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(45, 17)
        Me.lblTime.TabIndex = 2
        Me.lblTime.Text = "Time:"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemindMe
        '
        Me.lblRemindMe.AutoSize = True
        Me.lblRemindMe.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemindMe.Location = New System.Drawing.Point(3, 139)
        Me.lblRemindMe.Name = "lblRemindMe"
        Me.lblRemindMe.Size = New System.Drawing.Size(92, 17)
        Me.lblRemindMe.TabIndex = 3
        Me.lblRemindMe.Text = "Remind me?"
        Me.lblRemindMe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateValue
        '
        Me.lblDateValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateValue.AutoSize = True
        Me.lblDateValue.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateValue.Location = New System.Drawing.Point(184, 85)
        Me.lblDateValue.Name = "lblDateValue"
        Me.lblDateValue.Size = New System.Drawing.Size(358, 17)
        Me.lblDateValue.TabIndex = 4
        Me.lblDateValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTimeValue
        '
        Me.lblTimeValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimeValue.AutoSize = True
        Me.lblTimeValue.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeValue.Location = New System.Drawing.Point(184, 112)
        Me.lblTimeValue.Name = "lblTimeValue"
        Me.lblTimeValue.Size = New System.Drawing.Size(358, 17)
        Me.lblTimeValue.TabIndex = 5
        Me.lblTimeValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemindMeValue
        '
        Me.lblRemindMeValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRemindMeValue.AutoSize = True
        Me.lblRemindMeValue.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemindMeValue.Location = New System.Drawing.Point(184, 139)
        Me.lblRemindMeValue.Name = "lblRemindMeValue"
        Me.lblRemindMeValue.Size = New System.Drawing.Size(358, 17)
        Me.lblRemindMeValue.TabIndex = 6
        Me.lblRemindMeValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMyPortfolioProperties
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(559, 753)
        Me.Controls.Add(Me.tabControl)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmMyPortfolioProperties"
        Me.Text = "frmMyPortfolioProperties"
        Me.tabControl.ResumeLayout(False)
        Me.pageNoteProps.ResumeLayout(False)
        Me.layoutNoteProps.ResumeLayout(False)
        Me.layoutNoteProps.PerformLayout()
        Me.pageIcons.ResumeLayout(False)
        CType(Me.pbBigIconSolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconHardware, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconServices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconAppointment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBigIconNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAppointmentProps.ResumeLayout(False)
        Me.layoutApptProps.ResumeLayout(False)
        Me.layoutApptProps.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents pageNoteProps As System.Windows.Forms.TabPage
    Friend WithEvents pageIcons As System.Windows.Forms.TabPage
    Friend WithEvents lblNoteTitle As System.Windows.Forms.Label
    Friend WithEvents layoutNoteProps As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pbBigIconNote As System.Windows.Forms.PictureBox
    Friend WithEvents pbBigIconAppointment As System.Windows.Forms.PictureBox
    Friend WithEvents pbBigIconFolder As System.Windows.Forms.PictureBox
    Friend WithEvents pbBigIconServices As System.Windows.Forms.PictureBox
    Friend WithEvents pbBigIconSoftware As System.Windows.Forms.PictureBox
    Friend WithEvents pbBigIconHardware As System.Windows.Forms.PictureBox
    Friend WithEvents pageAppointmentProps As System.Windows.Forms.TabPage
    Friend WithEvents layoutApptProps As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblApptPropsTitle As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblRemindMe As System.Windows.Forms.Label
    Friend WithEvents lblDateValue As System.Windows.Forms.Label
    Friend WithEvents lblTimeValue As System.Windows.Forms.Label
    Friend WithEvents lblRemindMeValue As System.Windows.Forms.Label
    Friend WithEvents pbBigIconSolution As System.Windows.Forms.PictureBox
    Friend WithEvents rtbNoteContents As System.Windows.Forms.RichTextBox
End Class
