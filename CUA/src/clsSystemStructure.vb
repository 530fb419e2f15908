''' <summary>
''' Auto-implemented properties with no checks: String fields start as Nothing until set.
''' </summary>
Public Class adapter
    Public Property adapterNumber As String

    Public Property slotAddress As String

    Public Property adapterName As String
    Public Property adapterType As String
    ''' <summary>
    ''' The count is held as text, so callers must parse it before doing arithmetic.
    ''' </summary>
    Public Property adapterPortCount As String
End Class

Public Class diskLoop
    Public Property loopNumber As String
    Public Property AportNumber As String
    Public Property BportNumber As String
    Public Property CportNumber As String
    Public Property DportNumber As String
    ''' <summary>
    ''' Integer properties default to 0 when unset, unlike the String fields beside them.
    ''' </summary>
    Public Property loopSpeed As Integer
    Public Property loopShelfCount As Integer
    Public Property driveType As String
End Class

Public Class drive
    Public Property driveNumber As Integer
    Public Property shelfNumber As String
    Public Property loopNumber As String
    Public Property shelfAddress As String
    Public Property driveAddress As String
    ''' <summary>
    ''' Capacity and speed are strings, so they compare as text: "900" sorts after "1200" unless
    ''' parsed first.
    ''' </summary>
    Public Property driveCapacity As String
    Public Property driveSpeed As String
    Public Property driveSerialNumber As String
End Class

''' <summary>
''' The storage system read from sysconfig -a: its identity, its partner's, and the limits and
''' counts the advice compares (capacities in GB for the limit, TB for what is used).
''' </summary>
Public Class GaldaLorSystem
    Public Property systemName As String
    Public Property systemID As String
    Public Property serialNumber As String
    Public Property platform As String
    Public Property DOT As String
    Public Property clusterNode As Boolean
    Public Property partnerSystemID As String
    Public Property partnerSystemName As String
    Public Property maxDriveCount As Integer
    Public Property maxRawCapacity_GB As Integer
    Public Property currentDriveCount As Integer
    Public Property currentRawCapacity As Double
    Public Property unidentifiedDriveCount As Integer
End Class

Public Class slot
    Public Property slotNumber As Integer
    Public Property slotAddress As String
End Class

Public Class port
    Public Property portNumber As Integer
    Public Property adapterNumber As Integer
    Public Property portAddress As String
    Public Property portName As String
    Public Property portStatus As String
    Public Property portText As String
    Public Property portShelfCount As Integer
End Class

Public Class shelf
    Public Property shelfNumber As Integer
    Public Property loopNumber As String
    Public Property shelfAddress As String
    Public Property moduleA As String
    Public Property moduleB As String
    Public Property moduleAFirmware As String
    Public Property moduleBFirmware As String
End Class
