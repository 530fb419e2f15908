<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageOfTheDay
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
        Me.wbMessage = New System.Windows.Forms.WebBrowser
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblDevDebug = New System.Windows.Forms.Label
        Me.btnAcknowledge = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'wbMessage
        '
        Me.wbMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbMessage.Location = New System.Drawing.Point(0, 0)
        Me.wbMessage.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMessage.Name = "wbMessage"
        Me.wbMessage.ScriptErrorsSuppressed = True
        Me.wbMessage.Size = New System.Drawing.Size(640, 400)
        Me.wbMessage.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lblInstructions)
        Me.pnlButtons.Controls.Add(Me.lblDevDebug)
        Me.pnlButtons.Controls.Add(Me.btnAcknowledge)
        Me.pnlButtons.Controls.Add(Me.btnPrevious)
        Me.pnlButtons.Controls.Add(Me.btnNext)
        Me.pnlButtons.Controls.Add(Me.btnClose)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 400)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(640, 70)
        Me.pnlButtons.TabIndex = 1
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(8, 6)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(624, 30)
        Me.lblInstructions.TabIndex = 0
        '
        'lblDevDebug
        '
        Me.lblDevDebug.Location = New System.Drawing.Point(8, 44)
        Me.lblDevDebug.Name = "lblDevDebug"
        Me.lblDevDebug.Size = New System.Drawing.Size(230, 20)
        Me.lblDevDebug.TabIndex = 1
        Me.lblDevDebug.Visible = False
        '
        'btnAcknowledge
        '
        Me.btnAcknowledge.Location = New System.Drawing.Point(244, 40)
        Me.btnAcknowledge.Name = "btnAcknowledge"
        Me.btnAcknowledge.Size = New System.Drawing.Size(140, 25)
        Me.btnAcknowledge.TabIndex = 2
        Me.btnAcknowledge.Text = "I have read this message"
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(390, 40)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 25)
        Me.btnPrevious.TabIndex = 3
        Me.btnPrevious.Text = "< Previous"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(471, 40)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 25)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "Next >"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(557, 40)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'frmMessageOfTheDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 470)
        Me.Controls.Add(Me.wbMessage)
        Me.Controls.Add(Me.pnlButtons)
        Me.MinimizeBox = False
        Me.Name = "frmMessageOfTheDay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Message Of The Day"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbMessage As System.Windows.Forms.WebBrowser
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblDevDebug As System.Windows.Forms.Label
    Friend WithEvents btnAcknowledge As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
