Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    Friend WithEvents Label_DS2246_ShelfID4 As System.Windows.Forms.Label
    Friend WithEvents Label_DS2246_ShelfID3 As System.Windows.Forms.Label
    Friend WithEvents Label_DS2246_ShelfID2 As System.Windows.Forms.Label
    Friend WithEvents Label_DS2246_ShelfID1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS2246_Slot_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_Cabinet_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS2246_DiskType_6 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS2246_Slot_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_Cabinet_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS2246_DiskType_5 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS2246_Slot_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_Cabinet_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS2246_DiskType_4 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS2246_Slot_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_Cabinet_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS2246_DiskType_3 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS2246_Slot_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_Cabinet_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS2246_DiskType_2 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS2246_Slot_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_DiskCount_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DS2246_DiskType_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DS2246_cabinet1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS2246_cabinet6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS2246_cabinet5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS2246_cabinet4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS2246_cabinet3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS2246_cabinet2 As System.Windows.Forms.TextBox
    Friend WithEvents TabPageAdv_DS4486 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents gbxDS4486 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDS4486_AssignShelfId As System.Windows.Forms.Button
    Friend WithEvents nudDS4486_ShelfId_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDS4486_ShelfId_2 As System.Windows.Forms.NumericUpDown

End Class
