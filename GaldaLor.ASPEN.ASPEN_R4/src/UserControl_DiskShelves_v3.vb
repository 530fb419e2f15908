<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_DiskShelves_v3
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboDS4246_DiskType_6 As System.Windows.Forms.ComboBox
    Friend WithEvents nudDS4246_Slot_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_Cabinet_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_DiskCount_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboDS4246_DiskType_5 As System.Windows.Forms.ComboBox
    Friend WithEvents nudDS4246_Slot_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_Cabinet_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_DiskCount_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboDS4246_DiskType_4 As System.Windows.Forms.ComboBox
    Friend WithEvents nudDS4246_Slot_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_Cabinet_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_DiskCount_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboDS4246_DiskType_3 As System.Windows.Forms.ComboBox
    Friend WithEvents nudDS4246_Slot_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_Cabinet_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_DiskCount_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboDS4246_DiskType_2 As System.Windows.Forms.ComboBox
    Friend WithEvents nudDS4246_Slot_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4246_DiskCount_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDS4246_ShelfId As System.Windows.Forms.Label
    Friend WithEvents lblDS4246_Slot As System.Windows.Forms.Label
    Friend WithEvents cboDS4246_DiskType_1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDS4246_DiskType As System.Windows.Forms.Label
    Friend WithEvents lblDS4246_Cabinet As System.Windows.Forms.Label
    Friend WithEvents lblDS4246_DiskCount As System.Windows.Forms.Label
    Friend WithEvents txtDS4246_Cabinet_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4246_Cabinet_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4246_Cabinet_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4246_Cabinet_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4246_Cabinet_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4246_Cabinet_2 As System.Windows.Forms.TextBox

    'module level variables
    Private mouseIsDown As Boolean


    ' Stack module level variables

    ''' <summary>
    ''' lastNode holds a TreeNodeAdv reference, or Nothing. It points at a node object, not a copy,
    ''' so if that node is removed from its tree the field still refers to the detached node.
    ''' </summary>
    Private lastNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
    ''' <summary>
    ''' The constant is the string Stack. Being a Const, its value is substituted into every use at
    ''' compile time.
    ''' </summary>
    Private Const SaveButtonAppendStr As String = "Stack"
    ''' <summary>
    ''' updateMode is an Integer starting at 0. No enumeration constrains it, so any Integer can be
    ''' stored.
    ''' </summary>
    Private updateMode As Integer

    ''' <summary>
    ''' A DataView reads its DataTable live. Row edits, additions and deletions in the table show
    ''' through the view, and RowFilter or Sort only change which rows the view exposes, without
    ''' copying them.
    ''' </summary>
    Private myDS4243DriveDV As DataView     '4243 drive combo selcted from DB
    Private myDS2246DriveDV As DataView     '2246 drive combo selcted from DB
    Private myDS4486DriveDV As DataView     '4486 drive combo selcted from DB
    Private myDS4246DriveDV As DataView     '4246 drive combo selcted from DB
    ''' <summary>
    ''' dvControllerA is a DataView like the drive views above, starting as Nothing.
    ''' </summary>
    Private dvControllerA As DataView
    ''' <summary>
    ''' CurrentDiskType starts as Nothing, not an empty string. Comparisons with = in Visual Basic
    ''' treat Nothing and "" as equal, while String.Equals and .Length do not.
    ''' </summary>
    Private CurrentDiskType As String
    Private clusterID As Long
    Private primaryID As Long
    Private partnerID As Long

    ''' <summary>
    ''' Updated is raised with RaiseEvent. When no handler is attached, RaiseEvent does nothing, so
    ''' raising it needs no null check. The signature comes from the UpdatedEventHandler delegate.
    ''' </summary>
    Public Event Updated As UpdatedEventHandler


    ' ds4243
    ' Stack module level variables for ds4243

    'ds2246
    ' Stack module level variables for ds2246

    ' Stack module level variables for ds4486

    'ds4246

End Class
