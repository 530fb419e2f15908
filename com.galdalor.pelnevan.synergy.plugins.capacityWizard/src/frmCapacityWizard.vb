Imports com.galdalor.autosupport
Imports com.galdalor.pelnevan.synergy.common.DataManagerCM
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdaLor.sepo.synergy.database
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports com.galdalor.pelnevan.synergy.common.Modules.Utilities
Imports com.galdalor.pelnevan.synergy.common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCapacityWizard
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class disposes the form even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call; on the finalizer path, disposing is False and the container is left
            ' alone because it may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                ' The container holds designer-created components that have no parent control,
                ' such as ToolTip1, so they must be released here and not through the Controls
                ' collection.
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after this form's own components are gone, and it disposes
            ' the child controls declared below.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    ''' <summary>
    ''' These PictureBoxes are named lblYourChoices... even though they are images and not labels,
    ''' so they must be handled as PictureBox when code changes them.
    ''' </summary>
    Friend WithEvents lblYourChoicesCheckMarkNetUsable As System.Windows.Forms.PictureBox
    Friend WithEvents lblNetUsable As System.Windows.Forms.Label
    Friend WithEvents lblYourChoicesNetUsable As System.Windows.Forms.Label
    Friend WithEvents lblYourChoicesCheckMarkCapacityRequested As System.Windows.Forms.PictureBox
    Friend WithEvents lblYourChoicesCheckMarkDiskDriveTypeSelected As System.Windows.Forms.PictureBox
    Friend WithEvents lblYourChoicesCheckMarkPlatformSelected As System.Windows.Forms.PictureBox
    Friend WithEvents lblDiskDriveMix As System.Windows.Forms.Label
    Friend WithEvents lblOperatingSystem As System.Windows.Forms.Label
    Friend WithEvents lblDiskDriveType As System.Windows.Forms.Label
    Friend WithEvents lblYourChoicesDiskDriveTypeSelected As System.Windows.Forms.Label
    Friend WithEvents lblPlatform As System.Windows.Forms.Label
    Friend WithEvents lblYourChoicesPlatformSelected As System.Windows.Forms.Label
    Friend WithEvents lblCapacity As System.Windows.Forms.Label
    Friend WithEvents lblYourChoicesCapacityRequested As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents gbStep1 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents pbStep1Help1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents clStep1NextStep As ICreate.Controls.Bars.CommandLink
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pbMagicWand As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents clPreviousStep As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clNextStep As ICreate.Controls.Bars.CommandLink
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents gbComputationalBase As System.Windows.Forms.GroupBox
    Friend WithEvents layoutCompBase As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblGaldaLor As System.Windows.Forms.Label
    Friend WithEvents pbComputationalBaseHelp As System.Windows.Forms.PictureBox
    Friend WithEvents rbBase2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBase10 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSNIA As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label


#Region "Module variables"

    Private sG As String
    Private sT As String
    Private sM As String
    ''' <summary>
    ''' Holds the text to be printed. As a String field it starts as Nothing until a value is
    ''' assigned.
    ''' </summary>
    Private StringToPrint As String
    ''' <summary>
    ''' Integer field that defaults to 0, so it holds no valid base until code assigns one.
    ''' </summary>
    Private ComputationalBase As Integer
    ''' <summary>
    ''' Being a Const, this value is fixed at compile time and cannot be changed at run time; for
    ''' example, 24 disks at 20.5 MB each add up to 492 MB.
    ''' </summary>
    Private Const ReserveMBPerDisk As Double = 20.5
    ''' <summary>
    ''' Defaults to 0 until it is assigned, so any calculation that divides by it before then will
    ''' misbehave.
    ''' </summary>
    Private DrivesPerShelf As Integer
    ''' <summary>
    ''' Together with CapacityWizardStep, this records where the user came from as well as the
    ''' current step. Both start at 0.
    ''' </summary>
    Private CapacityWizardPreviousStep As Integer
    Private CapacityWizardStep As Integer
    ''' <summary>
    ''' False until initialization sets it, which lets event handlers that fire while controls are
    ''' still being filled tell they are running early.
    ''' </summary>
    Private isInitialized As Boolean
    ''' <summary>
    ''' These Public Const flags are fixed at compile time, so any If that tests them always takes
    ''' the same branch.
    ''' </summary>
    Public Const useDataManager As Boolean = True
    Public Const lazyPopulate As Boolean = False
    ''' <summary>
    ''' This ordinary constant is separate from the DEBUG conditional-compilation symbol, so #If
    ''' DEBUG directives never see this value.
    ''' </summary>
    Public Const DEBUG As Boolean = False

    ''' <summary>
    ''' Boolean that defaults to False, so the first comparison against it treats the previous state
    ''' as not visible.
    ''' </summary>
    Private lastCapacityRequestedVisible As Boolean

    ''' <summary>
    ''' Starts as Nothing, so any member access on it before assignment raises a
    ''' NullReferenceException.
    ''' </summary>
    Private db As DM
    ''' <summary>
    ''' A class-level Dim is Private by default, the same as the fields declared with Private above.
    ''' </summary>
    Dim imgCheckbox As System.Drawing.Image
    Dim imgWarning As System.Drawing.Image

    'Conversions from binary to decimal units
    Private Const KiB2KB As Double = 1.024
    ''' <summary>
    ''' 2^20 divided by 10^6: multiplying 500 MiB by this factor gives 524.288 MB, and dividing an
    ''' MB figure by it converts back to MiB.
    ''' </summary>
    Private Const MiB2MB As Double = 1.048576
    ''' <summary>
    ''' 2^30 divided by 10^9: for example, 1,000 GiB times this factor is 1,073.741824 GB.
    ''' </summary>
    Private Const GiB2GB As Double = 1.073741824
    ''' <summary>
    ''' Differs from 2^40 divided by 10^12 (1.099511627776) only in the last Double digits, so 10
    ''' TiB comes to about 10.995 TB.
    ''' </summary>
    Private Const TiB2TB As Double = 1.0995116277760002


#End Region

End Class
