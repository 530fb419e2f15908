Imports SynergyDatabaseInterface
Imports AsupFetch
Imports AsupWrangler
Module asupsearch
    ''' <summary>
    ''' The body is empty, so calling x has no effect and returns at once.
    ''' </summary>
    Sub x()

    End Sub
End Module
