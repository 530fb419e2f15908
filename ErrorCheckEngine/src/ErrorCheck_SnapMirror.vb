Module ErrorCheck_SnapMirror
    ''' <summary>
    ''' Iterates the SnapMirror rows without reading any field, so ErrDS stays unchanged by this
    ''' call.
    ''' </summary>
    Friend Sub Check_SnapMirror(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)

        For Each SAN As CalreRix.FilerDataSet.SnapMirrorRow In FilerDS.SnapMirror

        Next
    End Sub
End Module
