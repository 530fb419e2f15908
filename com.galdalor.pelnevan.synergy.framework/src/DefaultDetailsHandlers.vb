Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports System.Drawing
Imports System.Windows.Forms


''' <summary>
''' Lazily created singleton that supplies panels, data and big icons for the built-in node
''' types. All of them are taken from one frmMyPortfolioProperties form owned by the instance.
''' </summary>
Public Class DefaultMyPortfolioDetailsHandler
    Implements IMyPortfolioDetailsHandler

    ''' <summary>
    ''' Every caller gets controls from this single form, so setDetailsData overwrites what any
    ''' earlier node wrote into them.
    ''' </summary>
    Private frmProps As frmMyPortfolioProperties = Nothing
    Private Shared objLock As New Object
    Private Shared dmpdhInstance As DefaultMyPortfolioDetailsHandler = Nothing

    ''' <summary>
    ''' Protected, so instances come only from Instance or from a derived class.
    ''' </summary>
    Protected Sub New()
        MyBase.New
        frmProps = New frmMyPortfolioProperties
    End Sub

    Public Shared ReadOnly Property Instance As DefaultMyPortfolioDetailsHandler
        Get
            ' The check and the creation, including building the form, happen under the lock,
            ' so concurrent first calls create exactly one handler.
            SyncLock objLock
                If (dmpdhInstance Is Nothing) Then
                    dmpdhInstance = New DefaultMyPortfolioDetailsHandler
                End If
            End SyncLock
            Return dmpdhInstance
        End Get
    End Property

    ''' <summary>
    ''' Only notes and appointments get a panel. Other node types, and Nothing, return Nothing.
    ''' </summary>
    Public Function getDetailsControl(ByVal mpNode As MyPortfolioNode) As Control Implements IMyPortfolioDetailsHandler.getDetailsControl
        Dim tmpLayout As Control = Nothing

        If mpNode IsNot Nothing Then
            If TypeOf mpNode Is MyPortfolioNote Then
                tmpLayout = frmProps.layoutNoteProps
            ElseIf TypeOf mpNode Is MyPortfolioAppointment Then
                tmpLayout = frmProps.layoutApptProps
            End If
        End If

        Return tmpLayout
    End Function

    Public Sub setDetailsData(ByVal mpNode As MyPortfolioNode) Implements IMyPortfolioDetailsHandler.setDetailsData
        Dim tmpAppt As MyPortfolioAppointment

        If mpNode IsNot Nothing Then
            If TypeOf mpNode Is MyPortfolioNote Then
                ' The note panel shows only the node's TextData.
                frmProps.rtbNoteContents.Text = mpNode.TextData
            ElseIf TypeOf mpNode Is MyPortfolioAppointment Then
                tmpAppt = CType(mpNode, MyPortfolioAppointment)
                ' The long date and time formats follow the current culture.
                frmProps.lblDateValue.Text = tmpAppt.DateTime.ToLongDateString
                frmProps.lblTimeValue.Text = tmpAppt.DateTime.ToLongTimeString
                ' Converts the flag to the literal text "Yes" or "No".
                frmProps.lblRemindMeValue.Text = CStr(IIf(tmpAppt.RemindMe, "Yes", "No"))
            End If
        End If
    End Sub

    Public Function getDetailsIcon(ByVal mpNode As MyPortfolioNode) As Image Implements IMyPortfolioDetailsHandler.getDetailsIcon
        Dim tmpImage As Image = Nothing

        If mpNode IsNot Nothing Then
            ' The checks run in order and the first TypeOf match wins. Folders and the root
            ' share the same folder icon.
            If TypeOf mpNode Is MyPortfolioFolder Then
                tmpImage = frmProps.pbBigIconFolder.Image
            ElseIf TypeOf mpNode Is MyPortfolioRoot Then
                tmpImage = frmProps.pbBigIconFolder.Image
            ElseIf TypeOf mpNode Is MyPortfolioSolution Then
                tmpImage = frmProps.pbBigIconSolution.Image
            ElseIf TypeOf mpNode Is MyPortfolioNote Then
                tmpImage = frmProps.pbBigIconNote.Image
            ElseIf TypeOf mpNode Is MyPortfolioAppointment Then
                tmpImage = frmProps.pbBigIconAppointment.Image
            ElseIf TypeOf mpNode Is MyPortfolioHardware Then
                tmpImage = frmProps.pbBigIconHardware.Image
            ElseIf TypeOf mpNode Is MyPortfolioSoftware Then
                tmpImage = frmProps.pbBigIconSoftware.Image
            ElseIf TypeOf mpNode Is MyPortfolioServices Then
                tmpImage = frmProps.pbBigIconServices.Image
            End If
        End If

        ' Nothing for node types not listed above and for a Nothing node.
        Return tmpImage
    End Function

End Class

''' <summary>
''' Serves plugin nodes from a Shared frmMyPortfolioPluginDetails, created once when the class
''' is first used. Every instance, including ones built with the public constructor, shares that
''' one form.
''' </summary>
Public Class DefaultPluginDetailsHandler
    Implements IMyPortfolioDetailsHandler

    Private Shared frmDetails As New frmMyPortfolioPluginDetails
    Private Shared objLock As New Object
    Private Shared dpdhInstance As DefaultPluginDetailsHandler = Nothing

    Public Sub New()
        MyBase.New()
    End Sub

    Public Shared ReadOnly Property Instance As DefaultPluginDetailsHandler
        Get
            SyncLock objLock
                If (dpdhInstance Is Nothing) Then
                    dpdhInstance = New DefaultPluginDetailsHandler
                End If
            End SyncLock

            Return dpdhInstance
        End Get
    End Property

    Public Function getDetailsControl(ByVal mpNode As MyPortfolioNode) As Control Implements IMyPortfolioDetailsHandler.getDetailsControl
        ' Ignores the node and always returns the same layout, whose contents come from the
        ' last setDetailsData call.
        Return frmDetails.layoutMain
    End Function

    Public Function getDetailsIcon(ByVal mpNode As MyPortfolioNode) As Image Implements IMyPortfolioDetailsHandler.getDetailsIcon
        ' Plugin nodes get no big icon from this handler.
        Return Nothing
    End Function

    Public Sub setDetailsData(ByVal mpNode As MyPortfolioNode) Implements IMyPortfolioDetailsHandler.setDetailsData
        ' The plugin details form fills its own controls from the node.
        frmDetails.setDetailsData(mpNode)
    End Sub

End Class

''' <summary>
''' Serves solution nodes from one Shared frmMyPortfolioSolutionDetails form, shared by every
''' instance just as in the plugin handler.
''' </summary>
Public Class DefaultSolutionDetailsHandler
    Implements IMyPortfolioDetailsHandler

    Private Shared frmDetails As New frmMyPortfolioSolutionDetails
    Private Shared objLock As New Object
    Private Shared dsdhInstance As DefaultSolutionDetailsHandler = Nothing


    Public Sub New()
        MyBase.New()
    End Sub

    Public Shared ReadOnly Property Instance As DefaultSolutionDetailsHandler
        Get
            SyncLock objLock
                If (dsdhInstance Is Nothing) Then
                    dsdhInstance = New DefaultSolutionDetailsHandler
                End If
            End SyncLock
            Return dsdhInstance
        End Get
    End Property

    Public Function getDetailsControl(ByVal mpNode As MyPortfolioNode) As Control Implements IMyPortfolioDetailsHandler.getDetailsControl
        ' Returns the same tab control for every node; its contents reflect the last
        ' setDetailsData call.
        Return frmDetails.tabControl
    End Function

    Public Function getDetailsIcon(ByVal mpNode As MyPortfolioNode) As Image Implements IMyPortfolioDetailsHandler.getDetailsIcon
        ' Delegates to the portfolio handler singleton, so the first call creates that handler
        ' and its properties form. A MyPortfolioSolution node gets the pbBigIconSolution
        ' image.
        Return DefaultMyPortfolioDetailsHandler.Instance.getDetailsIcon(mpNode)
    End Function

    Public Sub setDetailsData(ByVal mpNode As MyPortfolioNode) Implements IMyPortfolioDetailsHandler.setDetailsData
        ' The solution details form fills its own tabs from the node.
        frmDetails.setDetailsData(mpNode)
    End Sub

End Class
