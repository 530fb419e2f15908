Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    Friend WithEvents ComboBox_DS4243_DiskType_4 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS4243_Slot_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_3 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS4243_Slot_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_2 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS4243_Slot_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DS4243_DiskType_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DS4243_cabinet1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS4243_cabinet6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS4243_cabinet5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS4243_cabinet4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS4243_cabinet3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DS4243_cabinet2 As System.Windows.Forms.TextBox
    Friend WithEvents Button_DS4243_ClearShelf9 As System.Windows.Forms.Button
    Friend WithEvents Label_DS4243_ShelfID9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_Slot_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_9 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_DS4243_cabinet9 As System.Windows.Forms.TextBox
    Friend WithEvents Button_DS4243_ClearShelf8 As System.Windows.Forms.Button
    Friend WithEvents Label_DS4243_ShelfID8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_Slot_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_8 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_DS4243_cabinet8 As System.Windows.Forms.TextBox
    Friend WithEvents Button_DS4243_ClearShelf7 As System.Windows.Forms.Button
    Friend WithEvents Label_DS4243_ShelfID7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_Slot_7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_7 As System.Windows.Forms.NumericUpDown
End Class
