''' <summary>
''' Shows the error list in a read-only grid; all layout and binding come from InitializeComponent.
''' </summary>
Public Class UserControl_ErrorList


End Class
