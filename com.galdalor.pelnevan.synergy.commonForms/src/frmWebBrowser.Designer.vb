<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebBrowser
  Inherits System.Windows.Forms.Form

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.btnHome = New System.Windows.Forms.Button()
    Me.wbBrowser = New System.Windows.Forms.WebBrowser()
    Me.SuspendLayout()
    Me.btnHome.Dock = System.Windows.Forms.DockStyle.Top
    Me.btnHome.Name = "btnHome"
    Me.btnHome.Size = New System.Drawing.Size(784, 28)
    Me.btnHome.TabIndex = 0
    Me.wbBrowser.Dock = System.Windows.Forms.DockStyle.Fill
    Me.wbBrowser.Name = "wbBrowser"
    Me.wbBrowser.TabIndex = 1
    Me.ClientSize = New System.Drawing.Size(784, 562)
    Me.Controls.Add(Me.wbBrowser)
    Me.Controls.Add(Me.btnHome)
    Me.Name = "frmWebBrowser"
    Me.ResumeLayout(False)
  End Sub

  Friend WithEvents btnHome As System.Windows.Forms.Button
  Friend WithEvents wbBrowser As System.Windows.Forms.WebBrowser
End Class
