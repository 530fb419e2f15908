''' <summary>Units and shelf connection points the rear views draw with.</summary>
Public Module Visio_RearViewHelpers

    ''' <summary>Page coordinates are in inches, Visio's internal unit.</summary>
    Public Function Inches(ByVal value As Double) As Double
        Return value
    End Function

    Public Enum ShelfModuleConnectionPoint
        InPort
        OutPort
    End Enum

    ''' <summary>
    ''' The connection point a cable is glued to on a shelf's rear shape: a DS14 shelf's loop in or
    ''' out, a SAS shelf's module port in or out.
    ''' </summary>
    Public Function getShelfModuleConnectionPointStr(ByVal ShelfModel As String, ByVal point As ShelfModuleConnectionPoint) As String
        If ShelfModel.Contains("DS14") Then
            Return If(point = ShelfModuleConnectionPoint.InPort, "Connections.LoopIn", "Connections.LoopOut")
        End If
        Return If(point = ShelfModuleConnectionPoint.InPort, "Connections.InPort", "Connections.OutPort")
    End Function

End Module
