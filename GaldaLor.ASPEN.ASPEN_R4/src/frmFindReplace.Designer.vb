<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindReplace
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_lookin = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFindwhat = New System.Windows.Forms.TextBox()
        Me.txtReplaceWith = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox_matchCase = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MatchWhole = New System.Windows.Forms.CheckBox()
        Me.btnFindNext = New System.Windows.Forms.Button()
        Me.btnFindAll = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnReplaceAll = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtDoneMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(48, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Look in: "
        '
        'ComboBox_lookin
        '
        Me.ComboBox_lookin.FormattingEnabled = True
        Me.ComboBox_lookin.Items.AddRange(New Object() {"Controller", "Aggregate", "FlexVol", "Qtree", "LUN", "Controller and All Containers"})
        Me.ComboBox_lookin.Location = New System.Drawing.Point(121, 32)
        Me.ComboBox_lookin.Name = "ComboBox_lookin"
        Me.ComboBox_lookin.Size = New System.Drawing.Size(235, 24)
        Me.ComboBox_lookin.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(35, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Find what:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Replaced with:"
        '
        'txtFindwhat
        '
        Me.txtFindwhat.Location = New System.Drawing.Point(121, 85)
        Me.txtFindwhat.Name = "txtFindwhat"
        Me.txtFindwhat.Size = New System.Drawing.Size(235, 22)
        Me.txtFindwhat.TabIndex = 4
        '
        'txtReplaceWith
        '
        Me.txtReplaceWith.Location = New System.Drawing.Point(121, 130)
        Me.txtReplaceWith.Name = "txtReplaceWith"
        Me.txtReplaceWith.Size = New System.Drawing.Size(235, 22)
        Me.txtReplaceWith.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(61, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Options:"
        '
        'CheckBox_matchCase
        '
        Me.CheckBox_matchCase.AutoSize = True
        Me.CheckBox_matchCase.Location = New System.Drawing.Point(121, 183)
        Me.CheckBox_matchCase.Name = "CheckBox_matchCase"
        Me.CheckBox_matchCase.Size = New System.Drawing.Size(95, 20)
        Me.CheckBox_matchCase.TabIndex = 7
        Me.CheckBox_matchCase.Text = "Match case"
        Me.CheckBox_matchCase.UseVisualStyleBackColor = True
        '
        'CheckBox_MatchWhole
        '
        Me.CheckBox_MatchWhole.AutoSize = True
        Me.CheckBox_MatchWhole.Location = New System.Drawing.Point(225, 183)
        Me.CheckBox_MatchWhole.Name = "CheckBox_MatchWhole"
        Me.CheckBox_MatchWhole.Size = New System.Drawing.Size(131, 20)
        Me.CheckBox_MatchWhole.TabIndex = 8
        Me.CheckBox_MatchWhole.Text = "Match whole word"
        Me.CheckBox_MatchWhole.UseVisualStyleBackColor = True
        '
        'btnFindNext
        '
        Me.btnFindNext.Location = New System.Drawing.Point(387, 30)
        Me.btnFindNext.Name = "btnFindNext"
        Me.btnFindNext.Size = New System.Drawing.Size(87, 29)
        Me.btnFindNext.TabIndex = 9
        Me.btnFindNext.Text = "Find Next"
        Me.btnFindNext.UseVisualStyleBackColor = True
        '
        'btnFindAll
        '
        Me.btnFindAll.Location = New System.Drawing.Point(387, 65)
        Me.btnFindAll.Name = "btnFindAll"
        Me.btnFindAll.Size = New System.Drawing.Size(87, 29)
        Me.btnFindAll.TabIndex = 10
        Me.btnFindAll.Text = "Find All"
        Me.btnFindAll.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        Me.btnReplace.Enabled = False
        Me.btnReplace.Location = New System.Drawing.Point(387, 118)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(87, 29)
        Me.btnReplace.TabIndex = 11
        Me.btnReplace.Text = "Replace"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Enabled = False
        Me.btnReplaceAll.Location = New System.Drawing.Point(387, 154)
        Me.btnReplaceAll.Name = "btnReplaceAll"
        Me.btnReplaceAll.Size = New System.Drawing.Size(87, 29)
        Me.btnReplaceAll.TabIndex = 12
        Me.btnReplaceAll.Text = "Replace All"
        Me.btnReplaceAll.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(387, 203)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 29)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtDoneMsg
        '
        Me.txtDoneMsg.AutoSize = True
        Me.txtDoneMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoneMsg.Location = New System.Drawing.Point(14, 246)
        Me.txtDoneMsg.Name = "txtDoneMsg"
        Me.txtDoneMsg.Size = New System.Drawing.Size(0, 15)
        Me.txtDoneMsg.TabIndex = 14
        '
        'frmFindReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 275)
        Me.Controls.Add(Me.txtDoneMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnReplaceAll)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.btnFindAll)
        Me.Controls.Add(Me.btnFindNext)
        Me.Controls.Add(Me.CheckBox_MatchWhole)
        Me.Controls.Add(Me.CheckBox_matchCase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtReplaceWith)
        Me.Controls.Add(Me.txtFindwhat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_lookin)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindReplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find and Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_lookin As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFindwhat As System.Windows.Forms.TextBox
    Friend WithEvents txtReplaceWith As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_matchCase As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_MatchWhole As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindNext As System.Windows.Forms.Button
    Friend WithEvents btnFindAll As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtDoneMsg As System.Windows.Forms.Label
End Class
