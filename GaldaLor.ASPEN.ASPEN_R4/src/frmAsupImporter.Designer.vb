<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsupImporter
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
        Me.SDS_AsupSearchControl = New GaldaLor.Synergy.Asup.Wrangler.AsupSearchAndParseControl()
        Me.SuspendLayout()
        '
        'SDS_AsupSearchControl
        '
        Me.SDS_AsupSearchControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SDS_AsupSearchControl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDS_AsupSearchControl.Location = New System.Drawing.Point(0, 0)
        Me.SDS_AsupSearchControl.Name = "SDS_AsupSearchControl"
        Me.SDS_AsupSearchControl.SearchEnabled = False
        Me.SDS_AsupSearchControl.Size = New System.Drawing.Size(847, 581)
        Me.SDS_AsupSearchControl.TabIndex = 0
        '
        'frmAsupImporter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 581)
        Me.Controls.Add(Me.SDS_AsupSearchControl)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmAsupImporter"
        Me.Text = "ASUP Search"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SDS_AsupSearchControl As GaldaLor.Synergy.Asup.Wrangler.AsupSearchAndParseControl
End Class
