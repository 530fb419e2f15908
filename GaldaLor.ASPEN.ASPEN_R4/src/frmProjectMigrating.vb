''' <summary>
''' Declares no handlers; every control and setting comes from the designer half.
''' </summary>
Friend Class frmProjectMigrating

End Class
