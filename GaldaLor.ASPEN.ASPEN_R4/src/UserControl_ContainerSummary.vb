Imports CalreRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_ContainerSummary
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Calls InitializeComponent, the designer-generated routine that creates and lays out the
    ''' labels, group boxes, radio buttons, picture box and tooltip declared below. Until it has
    ''' run, every one of those Friend WithEvents fields is Nothing, so any code that touches them
    ''' must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' explicitly rather than from the finalizer. The IsNot Nothing check covers the case where
        ' the components container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, including when components is Nothing, so
        ' SDSBaseUserControl and the Control chain still release their own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents lun_name As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents aggr_dtype As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents aggr_dcount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolTip is a component rather than a control, so it never appears in a Controls
    ''' collection. One instance can supply hover text for any number of controls on the panel.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents vol_snapReserved As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents vol_size As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents vol_LunEffeSizePct As System.Windows.Forms.Label
    Friend WithEvents vol_lunEffSize As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents vol_LunSnapshotPct As System.Windows.Forms.Label
    Friend WithEvents vol_lunSnapshots As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lun_snapshots As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lun_reservedSize As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lun_effectSize As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Lun_mapped As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Lun_type As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lun_spaceForSnapshots As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lun_reserved As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label_AllocPct is the value and Label_AllocPctLabel is its caption. They are a separate pair
    ''' outside the naming prefixes used by the summary groups.
    ''' </summary>
    Friend WithEvents Label_AllocPct As System.Windows.Forms.Label
    Friend WithEvents Label_AllocPctLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' x_point, y_point and x2_point are compile-time constants. Changing one changes every
    ''' expression that uses it at once.
    ''' </summary>
    Private Const x_point As Integer = 3
    Private Const y_point As Integer = 24
    Private Const x2_point As Integer = 299
    ''' <summary>
    ''' Starts as Nothing until code assigns it. VB's = operator compares Nothing equal to "", so a
    ''' check against "TB" or "GB" made before the first assignment matches neither.
    ''' </summary>
    Private unit As String  'Capacity unit, it's one of TB, GB
    ''' <summary>
    ''' Initialised to -1 rather than the Integer default of 0. If valid ids are non-negative, this
    ''' lets code tell an unset panel from id 0.
    ''' </summary>
    Private currentPanelid As Integer = -1

    ''' <summary>
    ''' Like currentPanelid, this starts at -1 instead of 0. A zero record id is therefore not
    ''' confused with the initial state, as long as real ids are non-negative.
    ''' </summary>
    Private currentRecordID As Integer = -1
End Class
