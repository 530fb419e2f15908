Module ErrorCheck_Network
    ''' <summary>
    ''' Takes no data set or error list and returns without doing anything.
    ''' </summary>
    Friend Sub Check_Network()

    End Sub
End Module
