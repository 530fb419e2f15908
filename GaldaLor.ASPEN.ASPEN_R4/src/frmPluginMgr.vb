''' <summary>
''' Adds no behavior of its own to the designer-built list and button.
''' </summary>
Public Class frmPluginMgr

End Class
