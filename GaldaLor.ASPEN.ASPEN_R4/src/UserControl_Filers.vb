Option Explicit On

Imports GaldaLor.Synergy.DAL
Imports GaldaLor.Synergy.Logic
Imports GaldaLor.Synergy.Logic.PCI.PartData
Imports GaldaLor.Synergy.Data

Imports Model.Things
Imports CalreRix
Imports CalreRix.MiscFunctions
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_Filers
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, meaning Dispose was called
        ' directly rather than from the finalizer. The Nothing check covers the case where no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the disposing and finalizer paths, so the control's own
        ' handle and child controls are released even when there is no components container.
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBox_StrechMC As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Button_ClearPCI16 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI16 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI15 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI15 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI14 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI14 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI13 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI13 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI12 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI12 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI11 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI11 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI10 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI10 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearPCI9 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PCI9 As System.Windows.Forms.ComboBox

#Region "Controls and Bindings"

    ''' <summary>
    ''' This count equals the number of ComboBox_PCIn and Button_ClearPCIn controls declared above.
    ''' Changing it without adding or removing those controls would leave the slot arrays and the
    ''' form out of step.
    ''' </summary>
    Private Const PCIMaxCount As Long = 16
    ' Arrays used to manage the OnboardFC groupings

    ''' <summary>
    ''' Both DataViews are Nothing until they are created, and filtering or binding through them
    ''' fails before that.
    ''' </summary>
    Private fas2000DiskDV As DataView
    Private fas200DiskDV As DataView
    ''' <summary>
    ''' Vendor and model are plain strings and start as Nothing, not as empty strings.
    ''' </summary>
    Private mySwitchVendor As String
    Private mySwitchModel As String

    ' Used to keep track if we are populating the form to not generate events.
    ' Should be "False" anytime a control is fired.

    ''' <summary>
    ''' This is DataView filter syntax, in which LIKE with % matches any suffix. A name such as FAS1
    ''' passes the first clause. A name such as VTL1 starts with V but is rejected by the second
    ''' clause. Any other name starting with V passes.
    ''' </summary>
    Private Const DefaultModelBindingFilter As String = "(Name like 'FAS%' Or Name like 'V%') And not Name like 'VTL%' And Name <>'R200'"
#End Region

#Region "Fabric-MetroCluster"

    ''' <summary>
    ''' Subscribers must match the FMCPortUpdatedEventHandler delegate signature. The event only
    ''' notifies handlers that are attached when it is raised.
    ''' </summary>
    Public Event FMCPortUpdated As FMCPortUpdatedEventHandler

#End Region

#Region "Old UserControl APIs now defined in the Alternate Interface Method"

    ''' <summary>
    ''' Updated lets a host react after the control changes its data. Handlers need the
    ''' UpdatedEventHandler signature.
    ''' </summary>
    Public Event Updated As UpdatedEventHandler

#End Region

End Class
