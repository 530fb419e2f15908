Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    Friend WithEvents NumericUpDown_DS4243_DiskCount_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_7 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_DS4243_cabinet7 As System.Windows.Forms.TextBox
    Friend WithEvents Button_DS4243_ClearShelf10 As System.Windows.Forms.Button
    Friend WithEvents Label_DS4243_ShelfID10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_Slot_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_10 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_DS4243_cabinet10 As System.Windows.Forms.TextBox
    Friend WithEvents TreeViewAdv_SwitchPorts_B As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents Label_Message As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_ShelfId_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_ShelfId_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_DS4243_AssignShelfId As System.Windows.Forms.Button
    Friend WithEvents TabPageAdv_DS2246 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents GroupBox_DS2246 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_DS2246_AssignShelfId As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_DS2246_ShelfId_10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS2246_ShelfId_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_DS2246_ClearShelf10 As System.Windows.Forms.Button
    Friend WithEvents Label_DS2246_ShelfID10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS2246_Slot_10 As System.Windows.Forms.NumericUpDown
End Class
