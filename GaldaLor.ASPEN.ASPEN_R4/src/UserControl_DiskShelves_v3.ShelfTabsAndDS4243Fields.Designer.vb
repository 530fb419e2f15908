Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    Friend WithEvents TabControlAdv1 As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents TabPageAdv_DS14 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabPageAdv_DS4243 As Syncfusion.Windows.Forms.Tools.TabPageAdv

    Friend WithEvents GroupBox_DS4243 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_DS4243_CabinetType As System.Windows.Forms.GroupBox
    Friend WithEvents RB_DS4243_CabinetType As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_DS4243_CabinetBottom As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_CabinetTop As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_Decrement_Cab As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_Increment_Cab As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_DS4243_Cabinet_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_DS4243_Status As System.Windows.Forms.Label
    Friend WithEvents Button_DS4243_ClearShelf1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_2000ATA As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_1000ATA As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_600SAS As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_450SAS As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button_DS4243_ClearShelf6 As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_ClearShelf5 As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_ClearShelf4 As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_ClearShelf3 As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_ClearShelf2 As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_AddStack As System.Windows.Forms.Button
    Friend WithEvents Button_DS4243_ClearDiskTypes As System.Windows.Forms.Button
    Friend WithEvents Label_DS4243_ShelfID6 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_ShelfID5 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_ShelfID4 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_ShelfID3 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_ShelfID2 As System.Windows.Forms.Label
    Friend WithEvents Label_DS4243_ShelfID1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DS4243_Slot_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_6 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS4243_Slot_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_DS4243_DiskType_5 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DS4243_Slot_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_Cabinet_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DS4243_DiskCount_4 As System.Windows.Forms.NumericUpDown
End Class
