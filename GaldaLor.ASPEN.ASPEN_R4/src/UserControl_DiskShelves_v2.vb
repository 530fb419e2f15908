Imports SynergyPluginAPI
Imports GaldaLor.ASPEN.ASPEN_R4.Helpers
Imports CalreRix.FilerDataSet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_DiskShelves_v2
    Inherits SDSBaseUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'private variables to track state of the form 
    Private mouseIsDown As Boolean
    ''' <summary>
    ''' This field holds one TreeNodeAdv from the Syncfusion trees. It is Nothing until a node is
    ''' stored in it.
    ''' </summary>
    Private lastNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
    ''' <summary>
    ''' This is a compile-time constant, so the literal is fixed and no instance can change it.
    ''' </summary>
    Private Const SaveButtonAppendStr As String = "Stack"
    ''' <summary>
    ''' Like every Integer field, this starts at 0.
    ''' </summary>
    Private updateMode As Integer
    ''' <summary>
    ''' A DataView sorts and filters the rows of its table without copying them. Changes to the
    ''' underlying table therefore show through it.
    ''' </summary>
    Private dvControllerA As DataView
    Private CurrentDiskType As String
    Private clusterID As Long
    Private primaryID As Long
    Private partnerID As Long

#Region "Events"
    ''' <summary>
    ''' Reports that an update occured
    ''' </summary>
    ''' <remarks></remarks>
    Public Event Updated As UpdatedEventHandler
#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is Nothing unless something has been added to it, so the check
        ' prevents a NullReferenceException. The disposing test limits this cleanup to an explicit
        ' Dispose call rather than finalization.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes every component that was added to it.
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True. It comes last so that this class's
        ' own cleanup finishes before the base class releases its controls and handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
