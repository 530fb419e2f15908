<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_ProjectInfo
    Inherits SDSBaseUserControl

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Customer = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_PSAProject = New System.Windows.Forms.TextBox()
        Me.Label_PSAProject = New System.Windows.Forms.Label()
        Me.TextBox_SalesOrder = New System.Windows.Forms.TextBox()
        Me.Label_SalesOrder = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_ProjectName = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_ProjectManager = New System.Windows.Forms.TextBox()
        Me.TextBox_Phone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_ConsultantEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_LeadConsultant = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox_EngagementSummary = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_Customer)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(659, 55)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer Information"
        '
        'TextBox_Customer
        '
        Me.TextBox_Customer.Enabled = False
        Me.TextBox_Customer.Location = New System.Drawing.Point(166, 18)
        Me.TextBox_Customer.MaxLength = 50
        Me.TextBox_Customer.Name = "TextBox_Customer"
        Me.TextBox_Customer.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_Customer.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_PSAProject)
        Me.GroupBox2.Controls.Add(Me.Label_PSAProject)
        Me.GroupBox2.Controls.Add(Me.TextBox_SalesOrder)
        Me.GroupBox2.Controls.Add(Me.Label_SalesOrder)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox_ProjectName)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(659, 117)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Project Information"
        '
        'TextBox_PSAProject
        '
        Me.TextBox_PSAProject.Enabled = False
        Me.TextBox_PSAProject.Location = New System.Drawing.Point(166, 79)
        Me.TextBox_PSAProject.Name = "TextBox_PSAProject"
        Me.TextBox_PSAProject.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_PSAProject.TabIndex = 6
        '
        'Label_PSAProject
        '
        Me.Label_PSAProject.AutoSize = True
        Me.Label_PSAProject.Location = New System.Drawing.Point(7, 83)
        Me.Label_PSAProject.Name = "Label_PSAProject"
        Me.Label_PSAProject.Size = New System.Drawing.Size(128, 16)
        Me.Label_PSAProject.TabIndex = 6
        Me.Label_PSAProject.Text = "PSA Project Number"
        '
        'TextBox_SalesOrder
        '
        Me.TextBox_SalesOrder.Enabled = False
        Me.TextBox_SalesOrder.Location = New System.Drawing.Point(166, 48)
        Me.TextBox_SalesOrder.Name = "TextBox_SalesOrder"
        Me.TextBox_SalesOrder.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_SalesOrder.TabIndex = 5
        '
        'Label_SalesOrder
        '
        Me.Label_SalesOrder.AutoSize = True
        Me.Label_SalesOrder.Location = New System.Drawing.Point(7, 52)
        Me.Label_SalesOrder.Name = "Label_SalesOrder"
        Me.Label_SalesOrder.Size = New System.Drawing.Size(126, 16)
        Me.Label_SalesOrder.TabIndex = 4
        Me.Label_SalesOrder.Text = "Sales Order Number"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Project Name"
        '
        'TextBox_ProjectName
        '
        Me.TextBox_ProjectName.Enabled = False
        Me.TextBox_ProjectName.Location = New System.Drawing.Point(166, 19)
        Me.TextBox_ProjectName.MaxLength = 50
        Me.TextBox_ProjectName.Name = "TextBox_ProjectName"
        Me.TextBox_ProjectName.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_ProjectName.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox_ProjectManager)
        Me.GroupBox3.Controls.Add(Me.TextBox_Phone)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TextBox_ConsultantEmail)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TextBox_LeadConsultant)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(659, 140)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Delivery Team Information"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Project Manager"
        '
        'TextBox_ProjectManager
        '
        Me.TextBox_ProjectManager.Enabled = False
        Me.TextBox_ProjectManager.Location = New System.Drawing.Point(166, 107)
        Me.TextBox_ProjectManager.Name = "TextBox_ProjectManager"
        Me.TextBox_ProjectManager.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_ProjectManager.TabIndex = 11
        '
        'TextBox_Phone
        '
        Me.TextBox_Phone.Enabled = False
        Me.TextBox_Phone.Location = New System.Drawing.Point(166, 73)
        Me.TextBox_Phone.Name = "TextBox_Phone"
        Me.TextBox_Phone.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_Phone.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Phone"
        '
        'TextBox_ConsultantEmail
        '
        Me.TextBox_ConsultantEmail.Enabled = False
        Me.TextBox_ConsultantEmail.Location = New System.Drawing.Point(166, 45)
        Me.TextBox_ConsultantEmail.MaxLength = 60
        Me.TextBox_ConsultantEmail.Name = "TextBox_ConsultantEmail"
        Me.TextBox_ConsultantEmail.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_ConsultantEmail.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Email"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Lead Consultant"
        '
        'TextBox_LeadConsultant
        '
        Me.TextBox_LeadConsultant.Enabled = False
        Me.TextBox_LeadConsultant.Location = New System.Drawing.Point(166, 18)
        Me.TextBox_LeadConsultant.MaxLength = 60
        Me.TextBox_LeadConsultant.Name = "TextBox_LeadConsultant"
        Me.TextBox_LeadConsultant.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_LeadConsultant.TabIndex = 8
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_EngagementSummary)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 331)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(659, 172)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Engagement Summary"
        '
        'TextBox_EngagementSummary
        '
        Me.TextBox_EngagementSummary.Enabled = False
        Me.TextBox_EngagementSummary.Location = New System.Drawing.Point(10, 19)
        Me.TextBox_EngagementSummary.Multiline = True
        Me.TextBox_EngagementSummary.Name = "TextBox_EngagementSummary"
        Me.TextBox_EngagementSummary.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_EngagementSummary.Size = New System.Drawing.Size(626, 146)
        Me.TextBox_EngagementSummary.TabIndex = 12
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 510)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 11
        '
        'UserControl_ProjectInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_ProjectInfo"
        Me.Size = New System.Drawing.Size(707, 555)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_PSAProject As System.Windows.Forms.TextBox
    Friend WithEvents Label_PSAProject As System.Windows.Forms.Label
    Friend WithEvents TextBox_SalesOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label_SalesOrder As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ProjectName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_ProjectManager As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ConsultantEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_LeadConsultant As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_EngagementSummary As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Customer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
