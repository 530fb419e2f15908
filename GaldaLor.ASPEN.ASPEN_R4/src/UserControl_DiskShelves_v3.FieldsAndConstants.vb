Imports SynergyModelPortability

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

#Region "Varables and Constants"
    '---------------------------------------------------------------------------------------
    ' StoryID           : Multi-Cabinet
    ' Date of Design    : 05/30/13
    ' Module            : DiskShelve_v3
    ' Contains          : Variables definations for User Control Disk Shelves 
    '---------------------------------------------------------------------------------------
    'Declare your module level varibles here
    'name them properly with a standard that is followed (Hungarian notation camel case etc)
    'Don't create variables named False or True as these are reserved.

    Public CabinetNumbers(6) As NumericUpDown
    ''' <summary>
    ''' Declared with an upper bound of 6, like CabinetNumbers above, so each generic array has
    ''' seven elements, indexes 0 through 6. The constructor fills only 1 through 6 and leaves index
    ''' 0 as Nothing. Any loop over the generic rows must therefore start at 1, because reading
    ''' .Value or .Text from element 0 throws a NullReferenceException.
    ''' </summary>
    Public CabinetSlots(6) As NumericUpDown
    ''' <summary>
    ''' After the constructor runs, DiskTypes(i) and CabinetSlots(i) point at controls in the same
    ''' on-screen row. This parallel indexing is what lets one loop variable walk a whole row.
    ''' </summary>
    Public DiskTypes(6) As ComboBox
    ''' <summary>
    ''' The cabinet name is a TextBox, unlike the NumericUpDown cabinet number in the same row. Its
    ''' value is read as a String from .Text, not as a Decimal from .Value, and it can be empty.
    ''' </summary>
    Public ThirdPartyCabinetNumbers(6) As TextBox

    'Grouping related to cabinets
    'Grouping variables added for hanlding grouping functionality
    Public GroupCabinetNumber As Long = 1
    ''' <summary>
    ''' These are per-model counterparts of GroupCabinetNumber, one for each shelf model, and each
    ''' starts at 1. The constructor leaves all of them at 1, so every model's grouping count begins
    ''' independently of the others.
    ''' </summary>
    Public GroupCabinetNumber_DS4243 As Long = 1
    Public GroupCabinetNumber_DS2246 As Long = 1
    Public GroupCabinetNumber_DS4486 As Long = 1
    Public GroupCabinetNumber_DS4246 As Long = 1

    ''' <summary>
    ''' This is declared apart from the other generic arrays but uses the same bound of 6, and the
    ''' constructor fills it with the same 1-to-6 layout. For example, DiskCounts(4) belongs to the
    ''' same row as CabinetNumbers(4) and DiskTypes(4).
    ''' </summary>
    Public DiskCounts(6) As NumericUpDown
    Private currentStackID As Long = -1
    Private currentClusterName As String = ""
    Private isFMC As Boolean = False
    Private isPopulating As Boolean = False
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

#Region "DS4243 Constants"
    ''' <summary>
    ''' Each shelf model has seven parallel arrays with an upper bound of 10, giving eleven elements
    ''' with rows at indexes 1 to 10 and index 0 left as Nothing. Compared with the generic rows,
    ''' each model row adds a shelf-ID spinner and its caption label.
    ''' </summary>
    Public CabinetNumbers_DS4243(10) As NumericUpDown
    Public CabinetSlots_DS4243(10) As NumericUpDown
    Public DiskTypes_DS4243(10) As ComboBox
    Public DiskCounts_DS4243(10) As NumericUpDown
    Public ShelfId_DS4243(10) As NumericUpDown
    Public lblShelfId_DS4243(10) As Label
    Public ThirdPartyCabinetNumbers_DS4243(10) As TextBox
    ''' <summary>
    ''' This flag starts False, as do the model flags declared in the following regions.
    ''' IsGaldaLorCabinet further down is the only Boolean in this block that starts True.
    ''' </summary>
    Public IsDS4243 As Boolean = False
#End Region
#Region "DS2246 Constants"
    ''' <summary>
    ''' This region declares the same seven-array shape and bound as the one above. Code written
    ''' against one model's arrays works for another by swapping the array names and keeping the
    ''' 1-to-10 index range.
    ''' </summary>
    Public CabinetNumbers_DS2246(10) As NumericUpDown
    Public CabinetSlots_DS2246(10) As NumericUpDown
    Public DiskTypes_DS2246(10) As ComboBox
    Public DiskCounts_DS2246(10) As NumericUpDown
    Public ShelfId_DS2246(10) As NumericUpDown
    Public lblShelfId_DS2246(10) As Label
    Public ThirdPartyCabinetNumbers_DS2246(10) As TextBox
    Public IsDS4486 As Boolean = False
#End Region
#Region "DS4486 Constants"
    ''' <summary>
    ''' These arrays have the same layout again. The constructor fills them from controls named with
    ''' short prefixes rather than full type names, but the row index still matches the control's
    ''' trailing number.
    ''' </summary>
    Public CabinetNumbers_DS4486(10) As NumericUpDown
    Public CabinetSlots_DS4486(10) As NumericUpDown
    Public DiskTypes_DS4486(10) As ComboBox
    Public DiskCounts_DS4486(10) As NumericUpDown
    Public ShelfId_DS4486(10) As NumericUpDown
    Public lblShelfId_DS4486(10) As Label
    Public ThirdPartyCabinetNumbers_DS4486(10) As TextBox
    Public IsDS4246 As Boolean = False
#End Region
#Region "DS4246 Constants"
    ''' <summary>
    ''' This is the fourth and last per-model array set. Its rows 1 to 10 line up index for index
    ''' across all seven arrays, exactly as in the other models.
    ''' </summary>
    Public CabinetNumbers_DS4246(10) As NumericUpDown
    Public CabinetSlots_DS4246(10) As NumericUpDown
    Public DiskTypes_DS4246(10) As ComboBox
    Public DiskCounts_DS4246(10) As NumericUpDown
    Public ShelfId_DS4246(10) As NumericUpDown
    Public lblShelfId_DS4246(10) As Label
    Public ThirdPartyCabinetNumbers_DS4246(10) As TextBox
    Public IsDS2246 As Boolean = False
#End Region

    ''' <summary>
    ''' This is the only flag in this block initialised to True; every model flag above starts
    ''' False.
    ''' </summary>
    Public IsGaldaLorCabinet As Boolean = True

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any of the assignments below. It creates every designer
    ''' control named here, and until then each control field is Nothing, so copying the fields
    ''' earlier would fill the arrays with Nothing. Afterwards the arrays hold references to the
    ''' very controls the user sees, so setting DiskCounts(2).Value moves the visible spinner
    ''' NumericUpDown_DiskCount_2, and reading it returns what the user entered.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim hAlertIcon As IntPtr = My.Resources.Resource1.Alert_or_Warning_1_16_n_p.GetHicon
        Using tmpAlertIcon As Icon = Icon.FromHandle(hAlertIcon)
            ErrorProvider2.Icon = CType(tmpAlertIcon.Clone(), Icon)
        End Using
        ' The error provider keeps a copy; the Windows handle is destroyed (user32 exists on Windows only).
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hAlertIcon)

        ' The generic rows are wired first: six rows, each linked across DiskTypes,
        ' CabinetNumbers, CabinetSlots, DiskCounts and ThirdPartyCabinetNumbers. For example,
        ' index 3 ties together ComboBox_DiskType_3, NumericUpDown_Cabinet_3,
        ' NumericUpDown_Slot_3, NumericUpDown_DiskCount_3 and TextBox_cabinet3.
        DiskTypes(1) = ComboBox_DiskType_1
        DiskTypes(2) = ComboBox_DiskType_2
        DiskTypes(3) = ComboBox_DiskType_3
        DiskTypes(4) = ComboBox_DiskType_4
        DiskTypes(5) = ComboBox_DiskType_5
        DiskTypes(6) = ComboBox_DiskType_6

        ' In every assignment in this constructor, the array index equals the numeric suffix of
        ' the control's name. Adding a seventh generic row would also require raising the declared
        ' bound, because index 7 on an array declared with (6) throws an IndexOutOfRangeException.
        CabinetNumbers(1) = NumericUpDown_Cabinet_1
        CabinetNumbers(2) = NumericUpDown_Cabinet_2
        CabinetNumbers(3) = NumericUpDown_Cabinet_3
        CabinetNumbers(4) = NumericUpDown_Cabinet_4
        CabinetNumbers(5) = NumericUpDown_Cabinet_5
        CabinetNumbers(6) = NumericUpDown_Cabinet_6

        CabinetSlots(1) = NumericUpDown_Slot_1
        CabinetSlots(2) = NumericUpDown_Slot_2
        CabinetSlots(3) = NumericUpDown_Slot_3
        CabinetSlots(4) = NumericUpDown_Slot_4
        CabinetSlots(5) = NumericUpDown_Slot_5
        CabinetSlots(6) = NumericUpDown_Slot_6

        ' Disk counts are filled after the cabinet and slot spinners. The order among these blocks
        ' does not matter, because every assignment only copies a reference and none of them reads
        ' a value.
        DiskCounts(1) = NumericUpDown_DiskCount_1
        DiskCounts(2) = NumericUpDown_DiskCount_2
        DiskCounts(3) = NumericUpDown_DiskCount_3
        DiskCounts(4) = NumericUpDown_DiskCount_4
        DiskCounts(5) = NumericUpDown_DiskCount_5
        DiskCounts(6) = NumericUpDown_DiskCount_6

        ' The text box names use a lowercase "cabinet" with no underscore before the digit, unlike
        ' the spinner names. The index still equals that trailing digit.
        ThirdPartyCabinetNumbers(1) = TextBox_cabinet1
        ThirdPartyCabinetNumbers(2) = TextBox_cabinet2
        ThirdPartyCabinetNumbers(3) = TextBox_cabinet3
        ThirdPartyCabinetNumbers(4) = TextBox_cabinet4
        ThirdPartyCabinetNumbers(5) = TextBox_cabinet5
        ThirdPartyCabinetNumbers(6) = TextBox_cabinet6

        ' The model rows start here with the DS4243 set: ten rows per array, indexes 1 to 10, and
        ' index 0 left as Nothing as in the generic arrays.
        DiskTypes_DS4243(1) = ComboBox_DS4243_DiskType_1
        DiskTypes_DS4243(2) = ComboBox_DS4243_DiskType_2
        DiskTypes_DS4243(3) = ComboBox_DS4243_DiskType_3
        DiskTypes_DS4243(4) = ComboBox_DS4243_DiskType_4
        DiskTypes_DS4243(5) = ComboBox_DS4243_DiskType_5
        DiskTypes_DS4243(6) = ComboBox_DS4243_DiskType_6
        DiskTypes_DS4243(7) = ComboBox_DS4243_DiskType_7
        DiskTypes_DS4243(8) = ComboBox_DS4243_DiskType_8
        DiskTypes_DS4243(9) = ComboBox_DS4243_DiskType_9
        DiskTypes_DS4243(10) = ComboBox_DS4243_DiskType_10

        CabinetNumbers_DS4243(1) = NumericUpDown_DS4243_Cabinet_1
        CabinetNumbers_DS4243(2) = NumericUpDown_DS4243_Cabinet_2
        CabinetNumbers_DS4243(3) = NumericUpDown_DS4243_Cabinet_3
        CabinetNumbers_DS4243(4) = NumericUpDown_DS4243_Cabinet_4
        CabinetNumbers_DS4243(5) = NumericUpDown_DS4243_Cabinet_5
        CabinetNumbers_DS4243(6) = NumericUpDown_DS4243_Cabinet_6
        CabinetNumbers_DS4243(7) = NumericUpDown_DS4243_Cabinet_7
        CabinetNumbers_DS4243(8) = NumericUpDown_DS4243_Cabinet_8
        CabinetNumbers_DS4243(9) = NumericUpDown_DS4243_Cabinet_9
        CabinetNumbers_DS4243(10) = NumericUpDown_DS4243_Cabinet_10

        CabinetSlots_DS4243(1) = NumericUpDown_DS4243_Slot_1
        CabinetSlots_DS4243(2) = NumericUpDown_DS4243_Slot_2
        CabinetSlots_DS4243(3) = NumericUpDown_DS4243_Slot_3
        CabinetSlots_DS4243(4) = NumericUpDown_DS4243_Slot_4
        CabinetSlots_DS4243(5) = NumericUpDown_DS4243_Slot_5
        CabinetSlots_DS4243(6) = NumericUpDown_DS4243_Slot_6
        CabinetSlots_DS4243(7) = NumericUpDown_DS4243_Slot_7
        CabinetSlots_DS4243(8) = NumericUpDown_DS4243_Slot_8
        CabinetSlots_DS4243(9) = NumericUpDown_DS4243_Slot_9
        CabinetSlots_DS4243(10) = NumericUpDown_DS4243_Slot_10

        DiskCounts_DS4243(1) = NumericUpDown_DS4243_DiskCount_1
        DiskCounts_DS4243(2) = NumericUpDown_DS4243_DiskCount_2
        DiskCounts_DS4243(3) = NumericUpDown_DS4243_DiskCount_3
        DiskCounts_DS4243(4) = NumericUpDown_DS4243_DiskCount_4
        DiskCounts_DS4243(5) = NumericUpDown_DS4243_DiskCount_5
        DiskCounts_DS4243(6) = NumericUpDown_DS4243_DiskCount_6
        DiskCounts_DS4243(7) = NumericUpDown_DS4243_DiskCount_7
        DiskCounts_DS4243(8) = NumericUpDown_DS4243_DiskCount_8
        DiskCounts_DS4243(9) = NumericUpDown_DS4243_DiskCount_9
        DiskCounts_DS4243(10) = NumericUpDown_DS4243_DiskCount_10

        ' The shelf-ID spinner and its caption label are stored under the same index, so code
        ' working on a row reaches both through one number. For example, ShelfId_DS4243(7) is
        ' NumericUpDown_DS4243_ShelfId_7 and lblShelfId_DS4243(7) is Label_DS4243_ShelfID7.
        ShelfId_DS4243(1) = NumericUpDown_DS4243_ShelfId_1
        ShelfId_DS4243(2) = NumericUpDown_DS4243_ShelfId_2
        ShelfId_DS4243(3) = NumericUpDown_DS4243_ShelfId_3
        ShelfId_DS4243(4) = NumericUpDown_DS4243_ShelfId_4
        ShelfId_DS4243(5) = NumericUpDown_DS4243_ShelfId_5
        ShelfId_DS4243(6) = NumericUpDown_DS4243_ShelfId_6
        ShelfId_DS4243(7) = NumericUpDown_DS4243_ShelfId_7
        ShelfId_DS4243(8) = NumericUpDown_DS4243_ShelfId_8
        ShelfId_DS4243(9) = NumericUpDown_DS4243_ShelfId_9
        ShelfId_DS4243(10) = NumericUpDown_DS4243_ShelfId_10

        ' The label names spell ShelfID with a capital D and no underscore before the number,
        ' while the spinners use ShelfId_ followed by the number. Only the digit carries the row.
        lblShelfId_DS4243(1) = Label_DS4243_ShelfID1
        lblShelfId_DS4243(2) = Label_DS4243_ShelfID2
        lblShelfId_DS4243(3) = Label_DS4243_ShelfID3
        lblShelfId_DS4243(4) = Label_DS4243_ShelfID4
        lblShelfId_DS4243(5) = Label_DS4243_ShelfID5
        lblShelfId_DS4243(6) = Label_DS4243_ShelfID6
        lblShelfId_DS4243(7) = Label_DS4243_ShelfID7
        lblShelfId_DS4243(8) = Label_DS4243_ShelfID8
        lblShelfId_DS4243(9) = Label_DS4243_ShelfID9
        lblShelfId_DS4243(10) = Label_DS4243_ShelfID10

        ThirdPartyCabinetNumbers_DS4243(1) = TextBox_DS4243_cabinet1
        ThirdPartyCabinetNumbers_DS4243(2) = TextBox_DS4243_cabinet2
        ThirdPartyCabinetNumbers_DS4243(3) = TextBox_DS4243_cabinet3
        ThirdPartyCabinetNumbers_DS4243(4) = TextBox_DS4243_cabinet4
        ThirdPartyCabinetNumbers_DS4243(5) = TextBox_DS4243_cabinet5
        ThirdPartyCabinetNumbers_DS4243(6) = TextBox_DS4243_cabinet6
        ThirdPartyCabinetNumbers_DS4243(7) = TextBox_DS4243_cabinet7
        ThirdPartyCabinetNumbers_DS4243(8) = TextBox_DS4243_cabinet8
        ThirdPartyCabinetNumbers_DS4243(9) = TextBox_DS4243_cabinet9
        ThirdPartyCabinetNumbers_DS4243(10) = TextBox_DS4243_cabinet10

        ' ========

        DiskTypes_DS2246(1) = ComboBox_DS2246_DiskType_1
        DiskTypes_DS2246(2) = ComboBox_DS2246_DiskType_2
        DiskTypes_DS2246(3) = ComboBox_DS2246_DiskType_3
        DiskTypes_DS2246(4) = ComboBox_DS2246_DiskType_4
        DiskTypes_DS2246(5) = ComboBox_DS2246_DiskType_5
        DiskTypes_DS2246(6) = ComboBox_DS2246_DiskType_6
        DiskTypes_DS2246(7) = ComboBox_DS2246_DiskType_7
        DiskTypes_DS2246(8) = ComboBox_DS2246_DiskType_8
        DiskTypes_DS2246(9) = ComboBox_DS2246_DiskType_9
        DiskTypes_DS2246(10) = ComboBox_DS2246_DiskType_10

        ' The DS2246 block, which starts with the disk type pickers above, mirrors the DS4243
        ' block control for control. Only the model part of each name differs, and the row indexes
        ' run 1 to 10 in the same order.
        CabinetNumbers_DS2246(1) = NumericUpDown_DS2246_Cabinet_1
        CabinetNumbers_DS2246(2) = NumericUpDown_DS2246_Cabinet_2
        CabinetNumbers_DS2246(3) = NumericUpDown_DS2246_Cabinet_3
        CabinetNumbers_DS2246(4) = NumericUpDown_DS2246_Cabinet_4
        CabinetNumbers_DS2246(5) = NumericUpDown_DS2246_Cabinet_5
        CabinetNumbers_DS2246(6) = NumericUpDown_DS2246_Cabinet_6
        CabinetNumbers_DS2246(7) = NumericUpDown_DS2246_Cabinet_7
        CabinetNumbers_DS2246(8) = NumericUpDown_DS2246_Cabinet_8
        CabinetNumbers_DS2246(9) = NumericUpDown_DS2246_Cabinet_9
        CabinetNumbers_DS2246(10) = NumericUpDown_DS2246_Cabinet_10

        CabinetSlots_DS2246(1) = NumericUpDown_DS2246_Slot_1
        CabinetSlots_DS2246(2) = NumericUpDown_DS2246_Slot_2
        CabinetSlots_DS2246(3) = NumericUpDown_DS2246_Slot_3
        CabinetSlots_DS2246(4) = NumericUpDown_DS2246_Slot_4
        CabinetSlots_DS2246(5) = NumericUpDown_DS2246_Slot_5
        CabinetSlots_DS2246(6) = NumericUpDown_DS2246_Slot_6
        CabinetSlots_DS2246(7) = NumericUpDown_DS2246_Slot_7
        CabinetSlots_DS2246(8) = NumericUpDown_DS2246_Slot_8
        CabinetSlots_DS2246(9) = NumericUpDown_DS2246_Slot_9
        CabinetSlots_DS2246(10) = NumericUpDown_DS2246_Slot_10

        DiskCounts_DS2246(1) = NumericUpDown_DS2246_DiskCount_1
        DiskCounts_DS2246(2) = NumericUpDown_DS2246_DiskCount_2
        DiskCounts_DS2246(3) = NumericUpDown_DS2246_DiskCount_3
        DiskCounts_DS2246(4) = NumericUpDown_DS2246_DiskCount_4
        DiskCounts_DS2246(5) = NumericUpDown_DS2246_DiskCount_5
        DiskCounts_DS2246(6) = NumericUpDown_DS2246_DiskCount_6
        DiskCounts_DS2246(7) = NumericUpDown_DS2246_DiskCount_7
        DiskCounts_DS2246(8) = NumericUpDown_DS2246_DiskCount_8
        DiskCounts_DS2246(9) = NumericUpDown_DS2246_DiskCount_9
        DiskCounts_DS2246(10) = NumericUpDown_DS2246_DiskCount_10

        ' The DS2246 shelf-ID spinners and labels are paired by index in the same way as the
        ' DS4243 ones. Row 5 therefore has NumericUpDown_DS2246_ShelfId_5 and
        ' Label_DS2246_ShelfID5.
        ShelfId_DS2246(1) = NumericUpDown_DS2246_ShelfId_1
        ShelfId_DS2246(2) = NumericUpDown_DS2246_ShelfId_2
        ShelfId_DS2246(3) = NumericUpDown_DS2246_ShelfId_3
        ShelfId_DS2246(4) = NumericUpDown_DS2246_ShelfId_4
        ShelfId_DS2246(5) = NumericUpDown_DS2246_ShelfId_5
        ShelfId_DS2246(6) = NumericUpDown_DS2246_ShelfId_6
        ShelfId_DS2246(7) = NumericUpDown_DS2246_ShelfId_7
        ShelfId_DS2246(8) = NumericUpDown_DS2246_ShelfId_8
        ShelfId_DS2246(9) = NumericUpDown_DS2246_ShelfId_9
        ShelfId_DS2246(10) = NumericUpDown_DS2246_ShelfId_10

        lblShelfId_DS2246(1) = Label_DS2246_ShelfID1
        lblShelfId_DS2246(2) = Label_DS2246_ShelfID2
        lblShelfId_DS2246(3) = Label_DS2246_ShelfID3
        lblShelfId_DS2246(4) = Label_DS2246_ShelfID4
        lblShelfId_DS2246(5) = Label_DS2246_ShelfID5
        lblShelfId_DS2246(6) = Label_DS2246_ShelfID6
        lblShelfId_DS2246(7) = Label_DS2246_ShelfID7
        lblShelfId_DS2246(8) = Label_DS2246_ShelfID8
        lblShelfId_DS2246(9) = Label_DS2246_ShelfID9
        lblShelfId_DS2246(10) = Label_DS2246_ShelfID10

        ThirdPartyCabinetNumbers_DS2246(1) = TextBox_DS2246_cabinet1
        ThirdPartyCabinetNumbers_DS2246(2) = TextBox_DS2246_cabinet2
        ThirdPartyCabinetNumbers_DS2246(3) = TextBox_DS2246_cabinet3
        ThirdPartyCabinetNumbers_DS2246(4) = TextBox_DS2246_cabinet4
        ThirdPartyCabinetNumbers_DS2246(5) = TextBox_DS2246_cabinet5
        ThirdPartyCabinetNumbers_DS2246(6) = TextBox_DS2246_cabinet6
        ThirdPartyCabinetNumbers_DS2246(7) = TextBox_DS2246_cabinet7
        ThirdPartyCabinetNumbers_DS2246(8) = TextBox_DS2246_cabinet8
        ThirdPartyCabinetNumbers_DS2246(9) = TextBox_DS2246_cabinet9
        ThirdPartyCabinetNumbers_DS2246(10) = TextBox_DS2246_cabinet10

        ' The DS4486 controls use cbo, nud, lbl and txt prefixes instead of the longer names
        ' above, but they fill arrays of the same shape. Loops over the arrays are unaffected by
        ' the naming difference, although these names must match the designer's field names
        ' exactly.
        DiskTypes_DS4486(1) = cboDS4486_DiskType_1
        DiskTypes_DS4486(2) = cboDS4486_DiskType_2
        DiskTypes_DS4486(3) = cboDS4486_DiskType_3
        DiskTypes_DS4486(4) = cboDS4486_DiskType_4
        DiskTypes_DS4486(5) = cboDS4486_DiskType_5
        DiskTypes_DS4486(6) = cboDS4486_DiskType_6
        DiskTypes_DS4486(7) = cboDS4486_DiskType_7
        DiskTypes_DS4486(8) = cboDS4486_DiskType_8
        DiskTypes_DS4486(9) = cboDS4486_DiskType_9
        DiskTypes_DS4486(10) = cboDS4486_DiskType_10

        CabinetNumbers_DS4486(1) = nudDS4486_Cabinet_1
        CabinetNumbers_DS4486(2) = nudDS4486_Cabinet_2
        CabinetNumbers_DS4486(3) = nudDS4486_Cabinet_3
        CabinetNumbers_DS4486(4) = nudDS4486_Cabinet_4
        CabinetNumbers_DS4486(5) = nudDS4486_Cabinet_5
        CabinetNumbers_DS4486(6) = nudDS4486_Cabinet_6
        CabinetNumbers_DS4486(7) = nudDS4486_Cabinet_7
        CabinetNumbers_DS4486(8) = nudDS4486_Cabinet_8
        CabinetNumbers_DS4486(9) = nudDS4486_Cabinet_9
        CabinetNumbers_DS4486(10) = nudDS4486_Cabinet_10

        CabinetSlots_DS4486(1) = nudDS4486_Slot_1
        CabinetSlots_DS4486(2) = nudDS4486_Slot_2
        CabinetSlots_DS4486(3) = nudDS4486_Slot_3
        CabinetSlots_DS4486(4) = nudDS4486_Slot_4
        CabinetSlots_DS4486(5) = nudDS4486_Slot_5
        CabinetSlots_DS4486(6) = nudDS4486_Slot_6
        CabinetSlots_DS4486(7) = nudDS4486_Slot_7
        CabinetSlots_DS4486(8) = nudDS4486_Slot_8
        CabinetSlots_DS4486(9) = nudDS4486_Slot_9
        CabinetSlots_DS4486(10) = nudDS4486_Slot_10

        DiskCounts_DS4486(1) = nudDS4486_DiskCount_1
        DiskCounts_DS4486(2) = nudDS4486_DiskCount_2
        DiskCounts_DS4486(3) = nudDS4486_DiskCount_3
        DiskCounts_DS4486(4) = nudDS4486_DiskCount_4
        DiskCounts_DS4486(5) = nudDS4486_DiskCount_5
        DiskCounts_DS4486(6) = nudDS4486_DiskCount_6
        DiskCounts_DS4486(7) = nudDS4486_DiskCount_7
        DiskCounts_DS4486(8) = nudDS4486_DiskCount_8
        DiskCounts_DS4486(9) = nudDS4486_DiskCount_9
        DiskCounts_DS4486(10) = nudDS4486_DiskCount_10

        ShelfId_DS4486(1) = nudDS4486_ShelfId_1
        ShelfId_DS4486(2) = nudDS4486_ShelfId_2
        ShelfId_DS4486(3) = nudDS4486_ShelfId_3
        ShelfId_DS4486(4) = nudDS4486_ShelfId_4
        ShelfId_DS4486(5) = nudDS4486_ShelfId_5
        ShelfId_DS4486(6) = nudDS4486_ShelfId_6
        ShelfId_DS4486(7) = nudDS4486_ShelfId_7
        ShelfId_DS4486(8) = nudDS4486_ShelfId_8
        ShelfId_DS4486(9) = nudDS4486_ShelfId_9
        ShelfId_DS4486(10) = nudDS4486_ShelfId_10

        ' Here the label names follow the spinner pattern, with ShelfId_ and an underscore before
        ' the number, unlike the DS4243 and DS2246 labels.
        lblShelfId_DS4486(1) = lblDS4486_ShelfId_1
        lblShelfId_DS4486(2) = lblDS4486_ShelfId_2
        lblShelfId_DS4486(3) = lblDS4486_ShelfId_3
        lblShelfId_DS4486(4) = lblDS4486_ShelfId_4
        lblShelfId_DS4486(5) = lblDS4486_ShelfId_5
        lblShelfId_DS4486(6) = lblDS4486_ShelfId_6
        lblShelfId_DS4486(7) = lblDS4486_ShelfId_7
        lblShelfId_DS4486(8) = lblDS4486_ShelfId_8
        lblShelfId_DS4486(9) = lblDS4486_ShelfId_9
        lblShelfId_DS4486(10) = lblDS4486_ShelfId_10

        ThirdPartyCabinetNumbers_DS4486(1) = txtDS4486_Cabinet_1
        ThirdPartyCabinetNumbers_DS4486(2) = txtDS4486_Cabinet_2
        ThirdPartyCabinetNumbers_DS4486(3) = txtDS4486_Cabinet_3
        ThirdPartyCabinetNumbers_DS4486(4) = txtDS4486_Cabinet_4
        ThirdPartyCabinetNumbers_DS4486(5) = txtDS4486_Cabinet_5
        ThirdPartyCabinetNumbers_DS4486(6) = txtDS4486_Cabinet_6
        ThirdPartyCabinetNumbers_DS4486(7) = txtDS4486_Cabinet_7
        ThirdPartyCabinetNumbers_DS4486(8) = txtDS4486_Cabinet_8
        ThirdPartyCabinetNumbers_DS4486(9) = txtDS4486_Cabinet_9
        ThirdPartyCabinetNumbers_DS4486(10) = txtDS4486_Cabinet_10

        ' ========

        DiskTypes_DS4246(1) = cboDS4246_DiskType_1
        DiskTypes_DS4246(2) = cboDS4246_DiskType_2
        DiskTypes_DS4246(3) = cboDS4246_DiskType_3
        DiskTypes_DS4246(4) = cboDS4246_DiskType_4
        DiskTypes_DS4246(5) = cboDS4246_DiskType_5
        DiskTypes_DS4246(6) = cboDS4246_DiskType_6
        DiskTypes_DS4246(7) = cboDS4246_DiskType_7
        DiskTypes_DS4246(8) = cboDS4246_DiskType_8
        DiskTypes_DS4246(9) = cboDS4246_DiskType_9
        DiskTypes_DS4246(10) = cboDS4246_DiskType_10

        ' The DS4246 block, which starts with the disk type pickers above, uses the same short
        ' prefixes and ten-row layout as DS4486.
        CabinetNumbers_DS4246(1) = nudDS4246_Cabinet_1
        CabinetNumbers_DS4246(2) = nudDS4246_Cabinet_2
        CabinetNumbers_DS4246(3) = nudDS4246_Cabinet_3
        CabinetNumbers_DS4246(4) = nudDS4246_Cabinet_4
        CabinetNumbers_DS4246(5) = nudDS4246_Cabinet_5
        CabinetNumbers_DS4246(6) = nudDS4246_Cabinet_6
        CabinetNumbers_DS4246(7) = nudDS4246_Cabinet_7
        CabinetNumbers_DS4246(8) = nudDS4246_Cabinet_8
        CabinetNumbers_DS4246(9) = nudDS4246_Cabinet_9
        CabinetNumbers_DS4246(10) = nudDS4246_Cabinet_10

        CabinetSlots_DS4246(1) = nudDS4246_Slot_1
        CabinetSlots_DS4246(2) = nudDS4246_Slot_2
        CabinetSlots_DS4246(3) = nudDS4246_Slot_3
        CabinetSlots_DS4246(4) = nudDS4246_Slot_4
        CabinetSlots_DS4246(5) = nudDS4246_Slot_5
        CabinetSlots_DS4246(6) = nudDS4246_Slot_6
        CabinetSlots_DS4246(7) = nudDS4246_Slot_7
        CabinetSlots_DS4246(8) = nudDS4246_Slot_8
        CabinetSlots_DS4246(9) = nudDS4246_Slot_9
        CabinetSlots_DS4246(10) = nudDS4246_Slot_10

        DiskCounts_DS4246(1) = nudDS4246_DiskCount_1
        DiskCounts_DS4246(2) = nudDS4246_DiskCount_2
        DiskCounts_DS4246(3) = nudDS4246_DiskCount_3
        DiskCounts_DS4246(4) = nudDS4246_DiskCount_4
        DiskCounts_DS4246(5) = nudDS4246_DiskCount_5
        DiskCounts_DS4246(6) = nudDS4246_DiskCount_6
        DiskCounts_DS4246(7) = nudDS4246_DiskCount_7
        DiskCounts_DS4246(8) = nudDS4246_DiskCount_8
        DiskCounts_DS4246(9) = nudDS4246_DiskCount_9
        DiskCounts_DS4246(10) = nudDS4246_DiskCount_10

        ' The DS4246 shelf-ID spinners and their labels share indexes 1 to 10, like the other
        ' models. A row's caption is always found at the same index as its spinner.
        ShelfId_DS4246(1) = nudDS4246_ShelfId_1
        ShelfId_DS4246(2) = nudDS4246_ShelfId_2
        ShelfId_DS4246(3) = nudDS4246_ShelfId_3
        ShelfId_DS4246(4) = nudDS4246_ShelfId_4
        ShelfId_DS4246(5) = nudDS4246_ShelfId_5
        ShelfId_DS4246(6) = nudDS4246_ShelfId_6
        ShelfId_DS4246(7) = nudDS4246_ShelfId_7
        ShelfId_DS4246(8) = nudDS4246_ShelfId_8
        ShelfId_DS4246(9) = nudDS4246_ShelfId_9
        ShelfId_DS4246(10) = nudDS4246_ShelfId_10

        lblShelfId_DS4246(1) = lblDS4246_ShelfId_1
        lblShelfId_DS4246(2) = lblDS4246_ShelfId_2
        lblShelfId_DS4246(3) = lblDS4246_ShelfId_3
        lblShelfId_DS4246(4) = lblDS4246_ShelfId_4
        lblShelfId_DS4246(5) = lblDS4246_ShelfId_5
        lblShelfId_DS4246(6) = lblDS4246_ShelfId_6
        lblShelfId_DS4246(7) = lblDS4246_ShelfId_7
        lblShelfId_DS4246(8) = lblDS4246_ShelfId_8
        lblShelfId_DS4246(9) = lblDS4246_ShelfId_9
        lblShelfId_DS4246(10) = lblDS4246_ShelfId_10

        ' After this block, every element from 1 to its bound is set in all twenty-eight model
        ' arrays and in the five generic arrays. Index 0 of every array is still Nothing.
        ThirdPartyCabinetNumbers_DS4246(1) = txtDS4246_Cabinet_1
        ThirdPartyCabinetNumbers_DS4246(2) = txtDS4246_Cabinet_2
        ThirdPartyCabinetNumbers_DS4246(3) = txtDS4246_Cabinet_3
        ThirdPartyCabinetNumbers_DS4246(4) = txtDS4246_Cabinet_4
        ThirdPartyCabinetNumbers_DS4246(5) = txtDS4246_Cabinet_5
        ThirdPartyCabinetNumbers_DS4246(6) = txtDS4246_Cabinet_6
        ThirdPartyCabinetNumbers_DS4246(7) = txtDS4246_Cabinet_7
        ThirdPartyCabinetNumbers_DS4246(8) = txtDS4246_Cabinet_8
        ThirdPartyCabinetNumbers_DS4246(9) = txtDS4246_Cabinet_9
        ThirdPartyCabinetNumbers_DS4246(10) = txtDS4246_Cabinet_10

        ' Both IDs move from the Long default of 0 to -1 here, the same starting value
        ' currentStackID receives from its initializer.
        primaryID = -1
        partnerID = -1
        ' This restates the Boolean default, so the mouse-state flag starts False, like the other
        ' private flags in this class.
        mouseIsDown = False

    End Sub


End Class
