Imports CalreRix.FilerDataSetTableAdapters
Imports CalreRix
Imports System.ComponentModel
Imports CalreRix.StoragePolicy_Utils
Imports CalreRix.ASPEN_Util
Imports CalreRix.TranslationOptions
Imports CalreRix.Template_Utils
Imports SynergyDatabaseInterface.CurrentUser

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_Flexvols
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is true only when Dispose is called explicitly, so the container is released
        ' only then. The field below has no initializer, so the Nothing check covers the case
        ' where it was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case and comes last, so the control's own handle and
        ' child controls are released after the container's components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The grid lists volumes, and its selection can drive which record the editing controls show.
    ''' </summary>
    Friend WithEvents DataGridView_Volume As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' ToolTip1 is a single component that holds a hint text for each control it is given.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents CheckBox_NoATimeUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TargetFreeSpace As System.Windows.Forms.Label
    Friend WithEvents Label_Trigger As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DeleteOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Commitment As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Trigger As System.Windows.Forms.ComboBox
    Friend WithEvents Label_DeleteOrder As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_TargetFreeSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_Commitment As System.Windows.Forms.ComboBox
    Friend WithEvents Label_TargetPercentage As System.Windows.Forms.Label
    Friend WithEvents Label_UsableSpace As System.Windows.Forms.Label
    ''' <summary>
    ''' Only two guarantee choices are declared, none and volume.
    ''' </summary>
    Friend WithEvents RB_Guarantee_none As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Guarantee_volume As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_SnapshotsToKeep As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_ConvertUCode As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CreateUCode As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_NoSnapDir As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_NoSnap As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_NVFail As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_DeferDelete As System.Windows.Forms.ComboBox
    Friend WithEvents Label_DeferDelete As System.Windows.Forms.Label
    Friend WithEvents TextBox_Prefix As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_DestroyList As System.Windows.Forms.ComboBox
    Friend WithEvents Label_DestroyList As System.Windows.Forms.Label

    ''' <summary>
    ''' These Doubles start at 0 until assigned and are separate from the NumericUpDown controls,
    ''' which hold Decimal values.
    ''' </summary>
    Private _SnapReserve As Double
    Private _FractionalReserve As Double

    ''' <summary>
    ''' SaveButtonMode is private and holds the default value of ASPEN_Util.SaveMode until it is
    ''' first assigned.
    ''' </summary>
    Private SaveButtonMode As ASPEN_Util.SaveMode

    ''' <summary>
    ''' A DataView presents the rows of a DataTable through its filter and sort without copying
    ''' them. It is not WithEvents, so none of its events can be bound with Handles.
    ''' </summary>
    Private DVaggrs As System.Data.DataView

    ''' <summary>
    ''' RaiseEvent on Cleared or Updated with no subscribers does nothing. A parent form can
    ''' therefore host this control without handling either event.
    ''' </summary>
    Public Event Cleared As ClearedEventHandler
    Public Event Updated As UpdatedEventHandler

End Class
