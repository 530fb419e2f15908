Imports System
Imports System.Management

''' <summary>
''' Builds machine and user identity strings from WMI hardware queries and Windows login data.
''' Each identifier is computed on first read and cached for the life of the process. A WMI
''' failure is reported through HandleWmiException, and the identifier built at that moment may
''' be partial or empty.
''' </summary>
Public Class SystemInfo
#Region "Singelton formation - and hence private constuctor"
    'Private shared instance 
    Private Shared siInstance As SystemInfo = Nothing
    'Private shared constant variable to be used in lock statement
    Private Shared objLock As New Object
    Public Shared ReadOnly Property Instance() As SystemInfo
        Get
            SyncLock objLock
                If siInstance Is Nothing Then
                    siInstance = New SystemInfo
                End If
            End SyncLock
            Return siInstance
        End Get
    End Property
    'Private Constructor
    Private Sub New()

    End Sub
#End Region
#Region "Individual System Parameters"
    Private strComputerId As String = Nothing
    ''' <summary>
    ''' Tries five WMI sources in order and keeps the first non-empty one: BIOS serial,
    ''' baseboard serial, processor ID, baseboard product, then processor name.
    ''' getObjectItemValue never returns Nothing, so the Length checks hold. An all-empty result
    ''' is cached as an empty string and is not retried.
    ''' </summary>
    Public ReadOnly Property ComputerId() As String
        Get
            SyncLock objLock
                If strComputerId Is Nothing Then
                    strComputerId = getObjectItemValue("Win32_BIOS", "SerialNumber", True)
                    If strComputerId.Length <= 0 Then
                        strComputerId = getObjectItemValue("Win32_BaseBoard", "SerialNumber", True)
                        If strComputerId.Length <= 0 Then
                            strComputerId = getObjectItemValue("Win32_Processor", "ProcessorId", True)
                            If strComputerId.Length <= 0 Then
                                strComputerId = getObjectItemValue("Win32_BaseBoard", "Product", True)
                                If strComputerId.Length <= 0 Then
                                    strComputerId = getObjectItemValue("Win32_Processor", "Name", True)
                                End If
                            End If
                        End If
                    End If
                End If
            End SyncLock
            Return strComputerId
        End Get
    End Property
    Private strComputerIdForSSO As String = Nothing
    Private strHardDriveId As String = Nothing
    ''' <summary>
    ''' Gives the model and serial of the physical disk behind drive C:, computed once by
    ''' getHardDriveId; an empty result is cached as well.
    ''' </summary>
    Public ReadOnly Property HardDriveId() As String
        Get
            If strHardDriveId Is Nothing Then
                strHardDriveId = getHardDriveId()
            End If
            Return strHardDriveId
        End Get
    End Property
    Private strUserId As String = Nothing
    Public ReadOnly Property UserId() As String
        Get
            If strUserId Is Nothing Then
                strUserId = String.Format("{0}\{1}", WindowsLoginDomain, WindowsLoginId)
            End If
            Return strUserId
        End Get
    End Property
    Public ReadOnly Property WindowsLoginId() As String
        Get
            Return System.Environment.UserName
        End Get
    End Property
    Public ReadOnly Property WindowsLoginDomain() As String
        Get
            Return System.Environment.UserDomainName
        End Get
    End Property
    Private strLicensingId As String = Nothing
    Public ReadOnly Property LicensingId() As String
        Get
            If strLicensingId Is Nothing Then
                strLicensingId = String.Format("{0}\{1}\{2}", ComputerId, HardDriveId, UserId).ToLower
            End If
            Return strLicensingId
        End Get
    End Property
    Public ReadOnly Property ComputerIdForSSO() As String 'xyzxcomputeridxyzx,xyzxharddrividxyzx,xyzxwindowsloginidxyzx,xyzxwindowslogindomainxyzx,xyzxwindowsloginidxyzx
        Get
            If strComputerIdForSSO Is Nothing Then
                strComputerIdForSSO = String.Format("{0},{1},{2},{3}", New String() {ComputerId, HardDriveId, WindowsLoginId, WindowsLoginDomain, WindowsLoginId})
            End If
            Return strComputerIdForSSO
        End Get
    End Property
    'Return the property value for any valid property key / item for the first object foune with that key
    Public Function getObjectItemValue(ByVal strKey As String, ByVal strItem As String, ByVal bAppendAll As Boolean) As String
        Dim strResult As String
        strResult = String.Empty
        Try
            ' Builds a WQL query such as "select SerialNumber from Win32_BIOS" from the
            ' property and class names exactly as given.
            Dim strQuery As String = String.Format("select {0} from {1}", strItem, strKey)
            Using query As New ManagementObjectSearcher(strQuery), colObjects As ManagementObjectCollection = query.Get
            If (Not colObjects Is Nothing) Then
                For Each objItem As ManagementObject In colObjects
                    Using objItem
                    For Each propData As PropertyData In objItem.Properties
                        Dim strValue As String = getPropertyValue(propData)
                        If strValue.Length > 0 Then
                            ' Non-empty values from every returned instance are joined with
                            ' "+++"; two processors with IDs A and B give "A+++B".
                            If strResult.Length > 0 Then
                                strResult &= "+++"
                            End If
                            strResult &= strValue
                            ' Exit For leaves only the property loop of the current instance,
                            ' so with bAppendAll False each instance still adds its first
                            ' non-empty property.
                            If bAppendAll = False Then
                                Exit For
                            End If
                        End If
                    Next
                    End Using
                Next
            End If
            End Using
        Catch ex As Exception
            ' On any WMI failure the user is told and the error is handed on. Whatever was
            ' collected before the failure, often nothing, is still returned.
            HandleWmiException(ex)
        End Try
        Return strResult
    End Function
    Private Sub HandleWmiException(ByVal ex As Exception)
        ' {0} is filled with a space for the exception text and with a line break for the
        ' dialog, so one template gives both a single-line message and a dialog split into
        ' paragraphs.
        Dim strMessage As String = "A problem occurred while obtaining information about your computer.  This information is necessary to validate your GaldaLor Synergy entitlements.{0}{0}Please contact Technical Support for instructions on how to enable WMI (Windows Management Instrumentation).{0}{0}GaldaLor Synergy will now exit."
        Dim appEx As ApplicationException = New ApplicationException(String.Format(strMessage, " "), ex)
        System.Windows.Forms.MessageBox.Show(String.Format(strMessage, vbCrLf), "Could not obtain system information", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        ' The dialog is shown first, and only then is the wrapped exception passed to
        ' SupportUtil with the original WMI error as its inner exception.
        com.galdalor.pelnevan.synergy.bootstrap.SupportUtil.Instance.HandleException(appEx, True, False, True)
    End Sub
    'This algorithm for hard drive operates with the following series of lookups to show how the disk drive model and serial number were obtained
    'for the symbolic drive C: in the first place.
    'Lookup Drive Partition for disk drive C: in Win32_LogicalDiskToPartition which reads as follows
    'Win32_DiskPartition.DeviceID="disk0,partition0" = Win32_LogicalDisk.DeviceID="C:"
    'This shows that disk drive C: is built on the partition disk0,partition0 meaning the physical drive disk0 and partition number 0
    'Then lookup drive DiskDriveId for parition disk0,partition0 in Win32_DiskDriveToDiskPartition.  It reads as follows
    'Win32_DiskDrive.DeviceID="\\.\PHYSICALDRIVE0" = Win32_DiskPartition.DeviceID="disk0,partition0"
    'At last Win32_DiskDrive
    Private Function getHardDriveId() As String
        ' Follows the chain from drive C: to its partition, then to its physical drive, then
        ' reads that drive's Model and SerialNumber from Win32_DiskDrive. The result is
        ' "Model+++Serial", or empty if any lookup finds nothing.
        Dim strResult As String = String.Empty
        Try
            Dim strPartitionId As String = getPartitionDeviceId("C:")
            If strPartitionId.Length > 0 Then
                Dim strDriveId As String = getPhysicalDriveId(strPartitionId)
                ' The drive ID cut from the association path can carry doubled backslashes, so
                ' both the raw and the collapsed form are compared against each disk's
                ' DeviceID.
                Dim strDriveId2 As String = fixBackSlashes(strDriveId)
                If strDriveId.Length > 0 Then
                    Dim strQuery As String = "select * from Win32_DiskDrive"
                    Using query As New ManagementObjectSearcher(strQuery), colQuery As ManagementObjectCollection = query.Get
                    If (Not colQuery Is Nothing) Then
                        For Each objDisk As ManagementObject In colQuery
                            Using objDisk
                            Dim strDeviceId As String = getPropertyValue(objDisk.Properties, "DeviceID")
                            If (strDeviceId = strDriveId) Or (strDeviceId = strDriveId2) Then
                                Dim strModel As String = getPropertyValue(objDisk.Properties, "Model")
                                Dim strSerialNumber As String = getPropertyValue(objDisk.Properties, "SerialNumber")
                                ' When the disk reports no serial, its TotalSectors count is
                                ' used instead, giving for example "Model+++976773168".
                                If strSerialNumber.Length <= 0 Then
                                    strSerialNumber = getPropertyValue(objDisk.Properties, "TotalSectors")
                                End If
                                strResult = String.Format("{0}+++{1}", strModel, strSerialNumber)
                                Exit For
                            End If
                            End Using
                        Next
                    End If
                    End Using
                End If
            End If
        Catch ex As Exception
            HandleWmiException(ex)
        End Try
        Return strResult
    End Function
    Private Function getPartitionDeviceId(ByVal strDiskId As String) As String
        ' The partition is found by matching the LogicalDisk reference, such as
        ' Win32_LogicalDisk.DeviceID="C:", at the end of each association's Dependent path,
        ' and then reading the DiskPartition ID from its Antecedent.
        Dim strAntCheck As String = "Win32_DiskPartition.DeviceID="""
        Dim strDepCheck As String = String.Format("Win32_LogicalDisk.DeviceID=""{0}""", strDiskId)
        Return getDeviceTreeParentId("Win32_LogicalDiskToPartition", strAntCheck, strDepCheck)
    End Function
    Private Function getPhysicalDriveId(ByVal strPartitionId As String) As String
        ' This is the same lookup one level down: the partition ID is matched in Dependent,
        ' and the DiskDrive DeviceID is read from Antecedent.
        Dim strAntCheck As String = "Win32_DiskDrive.DeviceID="""
        Dim strDepCheck As String = String.Format("Win32_DiskPartition.DeviceID=""{0}""", strPartitionId)
        Return getDeviceTreeParentId("Win32_DiskDriveToDiskPartition", strAntCheck, strDepCheck)
    End Function
    ''' <summary>
    ''' Scans every instance of an association class. It returns the quoted ID inside the
    ''' Antecedent path of the first instance whose Dependent path ends with strDepCheck, or an
    ''' empty string when none matches.
    ''' </summary>
    Private Function getDeviceTreeParentId(ByVal strKey As String, ByVal strAntCheck As String, ByVal strDepCheck As String) As String
        Dim strResult As String = String.Empty
        Try
            Dim strQuery As String = String.Format("select * from {0}", strKey)
            Using query As New ManagementObjectSearcher(strQuery), colQuery As ManagementObjectCollection = query.Get
            If (Not colQuery Is Nothing) Then
                For Each objPath As ManagementObject In colQuery
                    Using objPath
                    Dim strDeviceId As String = getPropertyValue(objPath.Properties, "Dependent")
                    If strDeviceId.EndsWith(strDepCheck) Then
                        Dim strResultPath As String = getPropertyValue(objPath.Properties, "Antecedent")
                        Dim nStartPos As Integer = strResultPath.IndexOf(strAntCheck)
                        ' A match of strAntCheck at position 0 is skipped, just like no match.
                        If nStartPos > 0 Then
                            nStartPos = nStartPos + strAntCheck.Length
                            ' Takes everything after the opening quote except the last
                            ' character. For
                            ' ...Win32_DiskDrive.DeviceID="\\\\.\\PHYSICALDRIVE0" the result
                            ' is \\\\.\\PHYSICALDRIVE0, still with its doubled backslashes.
                            Dim nLength As Integer = strResultPath.Length - nStartPos - 1 '1 for last pair of quotation marks
                            strResult = strResultPath.Substring(nStartPos, nLength)
                            Exit For
                        End If
                    End If
                    End Using
                Next
            End If
            End Using
        Catch ex As Exception
            HandleWmiException(ex)
        End Try
        Return strResult
    End Function
    ''' <summary>
    ''' Converts a property value to trimmed text. A missing property or a Nothing value gives
    ''' an empty string, so callers can test Length without a null check.
    ''' </summary>
    Private Function getPropertyValue(ByVal propData As PropertyData) As String
        Dim strResult As String
        strResult = String.Empty
        If Not propData Is Nothing Then
            If Not propData.Value Is Nothing Then
                If TypeOf propData.Value Is String() Then
                    Dim arrValue As String() = CType(propData.Value, String())
                ElseIf TypeOf propData.Value Is UInt16() Then
                    Dim arrValue As UInt16() = CType(propData.Value, UInt16())
                Else
                    strResult = propData.Value.ToString.Trim
                End If
            End If
        End If
        Return strResult
    End Function
    Private Function getPropertyValue(ByVal propColl As PropertyDataCollection, ByVal strItemName As String) As String
        Dim strResult As String
        strResult = String.Empty
        If Not propColl Is Nothing Then
            Dim propData As PropertyData = Nothing
            ' The collection indexer throws when the name is not a property of the object, so
            ' that case becomes Nothing and ends as an empty string.
            Try
                propData = propColl(strItemName)
            Catch ex As Exception
                propData = Nothing
            End Try
            strResult = getPropertyValue(propData)
        End If
        Return strResult
    End Function
    ''' <summary>
    ''' Collapses each pair of backslashes into one, scanning left to right:
    ''' "\\\\.\\PHYSICALDRIVE0" becomes "\\.\PHYSICALDRIVE0".
    ''' </summary>
    Private Function fixBackSlashes(ByVal strSource As String) As String
        Dim strResult As String = strSource
        Dim nPos As Integer = strResult.IndexOf("\\")
        While nPos >= 0
            strResult = strResult.Substring(0, nPos) & strResult.Substring(nPos + 1)
            ' Searching again from nPos + 1 steps past the backslash just kept, so a run of
            ' four becomes two rather than one.
            nPos = strResult.IndexOf("\\", nPos + 1)
        End While
        Return strResult
    End Function
#End Region
End Class
