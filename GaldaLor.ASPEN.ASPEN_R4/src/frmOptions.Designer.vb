<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CheckBoxAdv_DefaultAutoSizeVolume = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.CheckBoxAdv_UseDefaultContainerNames = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.CheckBoxAdv_ShowEOAPlatforms = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.SpareRatios = New Syncfusion.Windows.Forms.Tools.TabControlAdv()
        Me.TabPageAdv_Defaults = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.CheckBox_DeleteCIFSDefaultHomeShare = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkSortWord = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.chkSortCLI = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.NumericUpDown_AutoSaveValue = New System.Windows.Forms.NumericUpDown()
        Me.lblAutoSave = New System.Windows.Forms.Label()
        Me.NumericUpDown_CabinetStartOffset = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxAdv_AutoIncreaseShelfRU = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Button_OutputPath = New System.Windows.Forms.Button()
        Me.TextBox_OutputPath = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPageAdv_AutoName = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.txtSnapVaultPostfix = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSnapMirrorPostfix = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox_DefaultLUNname = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_DefaultQtreeName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_DefaultAggrName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_DefaultVolumeName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageAdv2 = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDown_DefaultFlexvolSnapReserve = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumericUpDown_DefaultAggrSnapReserve = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPageAdv3 = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TabPageAdv4 = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TextBox_Phone = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox_ConsultantEmail = New System.Windows.Forms.TextBox()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckBoxAdv4 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.CheckBoxAdv5 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.CheckBoxAdv6 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.CheckBoxAdv7 = New Syncfusion.Windows.Forms.Tools.CheckBoxAdv()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.CheckBoxAdv_DefaultAutoSizeVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv_UseDefaultContainerNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv_ShowEOAPlatforms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpareRatios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpareRatios.SuspendLayout()
        Me.TabPageAdv_Defaults.SuspendLayout()
        CType(Me.CheckBox_DeleteCIFSDefaultHomeShare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSortWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSortCLI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_AutoSaveValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CabinetStartOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv_AutoIncreaseShelfRU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAdv_AutoName.SuspendLayout()
        Me.TabPageAdv2.SuspendLayout()
        CType(Me.NumericUpDown_DefaultFlexvolSnapReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DefaultAggrSnapReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAdv3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAdv4.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAdv7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBoxAdv_DefaultAutoSizeVolume
        '
        Me.CheckBoxAdv_DefaultAutoSizeVolume.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_DefaultAutoSizeVolume.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Checked = True
        Me.CheckBoxAdv_DefaultAutoSizeVolume.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv_DefaultAutoSizeVolume.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv_DefaultAutoSizeVolume.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv_DefaultAutoSizeVolume.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_DefaultAutoSizeVolume.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Name = "CheckBoxAdv_DefaultAutoSizeVolume"
        Me.CheckBoxAdv_DefaultAutoSizeVolume.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv_DefaultAutoSizeVolume.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Size = New System.Drawing.Size(294, 26)
        Me.CheckBoxAdv_DefaultAutoSizeVolume.TabIndex = 0
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Text = "Automatically Size Volume Containers"
        Me.CheckBoxAdv_DefaultAutoSizeVolume.ThemesEnabled = False
        Me.ToolTip1.SetToolTip(Me.CheckBoxAdv_DefaultAutoSizeVolume, "This will cause all Flexvol containers to be sized based on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the size of its contents.  ")
        '
        'CheckBoxAdv_UseDefaultContainerNames
        '
        Me.CheckBoxAdv_UseDefaultContainerNames.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_UseDefaultContainerNames.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv_UseDefaultContainerNames.Checked = True
        Me.CheckBoxAdv_UseDefaultContainerNames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv_UseDefaultContainerNames.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv_UseDefaultContainerNames.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv_UseDefaultContainerNames.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_UseDefaultContainerNames.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv_UseDefaultContainerNames.Location = New System.Drawing.Point(3, 34)
        Me.CheckBoxAdv_UseDefaultContainerNames.Name = "CheckBoxAdv_UseDefaultContainerNames"
        Me.CheckBoxAdv_UseDefaultContainerNames.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv_UseDefaultContainerNames.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv_UseDefaultContainerNames.Size = New System.Drawing.Size(294, 26)
        Me.CheckBoxAdv_UseDefaultContainerNames.TabIndex = 1
        Me.CheckBoxAdv_UseDefaultContainerNames.Text = "Apply Default Container Name Prefixes"
        Me.CheckBoxAdv_UseDefaultContainerNames.ThemesEnabled = False
        '
        'CheckBoxAdv_ShowEOAPlatforms
        '
        Me.CheckBoxAdv_ShowEOAPlatforms.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_ShowEOAPlatforms.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv_ShowEOAPlatforms.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv_ShowEOAPlatforms.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv_ShowEOAPlatforms.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_ShowEOAPlatforms.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv_ShowEOAPlatforms.Location = New System.Drawing.Point(3, 65)
        Me.CheckBoxAdv_ShowEOAPlatforms.Name = "CheckBoxAdv_ShowEOAPlatforms"
        Me.CheckBoxAdv_ShowEOAPlatforms.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv_ShowEOAPlatforms.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv_ShowEOAPlatforms.Size = New System.Drawing.Size(294, 26)
        Me.CheckBoxAdv_ShowEOAPlatforms.TabIndex = 2
        Me.CheckBoxAdv_ShowEOAPlatforms.Text = "Show EOA Platforms"
        Me.CheckBoxAdv_ShowEOAPlatforms.ThemesEnabled = False
        Me.ToolTip1.SetToolTip(Me.CheckBoxAdv_ShowEOAPlatforms, "This will show End of Availability (EOA) platforms in the controller model lists." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The default beha" &
                "vior is to show only the controllers that are currently being sold." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'SpareRatios
        '
        Me.SpareRatios.Controls.Add(Me.TabPageAdv_Defaults)
        Me.SpareRatios.Controls.Add(Me.TabPageAdv_AutoName)
        Me.SpareRatios.Controls.Add(Me.TabPageAdv2)
        Me.SpareRatios.Controls.Add(Me.TabPageAdv3)
        Me.SpareRatios.Controls.Add(Me.TabPageAdv4)
        Me.SpareRatios.Location = New System.Drawing.Point(14, 15)
        Me.SpareRatios.Name = "SpareRatios"
        Me.SpareRatios.Size = New System.Drawing.Size(672, 401)
        Me.SpareRatios.TabIndex = 4
        '
        'TabPageAdv_Defaults
        '
        Me.TabPageAdv_Defaults.Controls.Add(Me.CheckBox_DeleteCIFSDefaultHomeShare)
        Me.TabPageAdv_Defaults.Controls.Add(Me.Label21)
        Me.TabPageAdv_Defaults.Controls.Add(Me.chkSortWord)
        Me.TabPageAdv_Defaults.Controls.Add(Me.chkSortCLI)
        Me.TabPageAdv_Defaults.Controls.Add(Me.NumericUpDown_AutoSaveValue)
        Me.TabPageAdv_Defaults.Controls.Add(Me.lblAutoSave)
        Me.TabPageAdv_Defaults.Controls.Add(Me.NumericUpDown_CabinetStartOffset)
        Me.TabPageAdv_Defaults.Controls.Add(Me.CheckBoxAdv_AutoIncreaseShelfRU)
        Me.TabPageAdv_Defaults.Controls.Add(Me.Label29)
        Me.TabPageAdv_Defaults.Controls.Add(Me.Button_OutputPath)
        Me.TabPageAdv_Defaults.Controls.Add(Me.TextBox_OutputPath)
        Me.TabPageAdv_Defaults.Controls.Add(Me.Label9)
        Me.TabPageAdv_Defaults.Controls.Add(Me.CheckBoxAdv_DefaultAutoSizeVolume)
        Me.TabPageAdv_Defaults.Controls.Add(Me.CheckBoxAdv_UseDefaultContainerNames)
        Me.TabPageAdv_Defaults.Controls.Add(Me.CheckBoxAdv_ShowEOAPlatforms)
        Me.TabPageAdv_Defaults.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_Defaults.Name = "TabPageAdv_Defaults"
        Me.TabPageAdv_Defaults.Size = New System.Drawing.Size(669, 371)
        Me.TabPageAdv_Defaults.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_Defaults.TabIndex = 1
        Me.TabPageAdv_Defaults.Text = "Options"
        Me.TabPageAdv_Defaults.ThemesEnabled = False
        '
        'CheckBox_DeleteCIFSDefaultHomeShare
        '
        Me.CheckBox_DeleteCIFSDefaultHomeShare.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBox_DeleteCIFSDefaultHomeShare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_DeleteCIFSDefaultHomeShare.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBox_DeleteCIFSDefaultHomeShare.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBox_DeleteCIFSDefaultHomeShare.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBox_DeleteCIFSDefaultHomeShare.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBox_DeleteCIFSDefaultHomeShare.Location = New System.Drawing.Point(3, 261)
        Me.CheckBox_DeleteCIFSDefaultHomeShare.Name = "CheckBox_DeleteCIFSDefaultHomeShare"
        Me.CheckBox_DeleteCIFSDefaultHomeShare.ShadowColor = System.Drawing.Color.Black
        Me.CheckBox_DeleteCIFSDefaultHomeShare.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBox_DeleteCIFSDefaultHomeShare.Size = New System.Drawing.Size(290, 42)
        Me.CheckBox_DeleteCIFSDefaultHomeShare.TabIndex = 24
        Me.CheckBox_DeleteCIFSDefaultHomeShare.Text = "Delete CIFS Default Home Share (CLI Output)"
        Me.CheckBox_DeleteCIFSDefaultHomeShare.ThemesEnabled = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(306, 142)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(266, 16)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "(Increase 3 for DS14, Increase 4 for DS4243)"
        '
        'chkSortWord
        '
        Me.chkSortWord.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.chkSortWord.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSortWord.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.chkSortWord.GradientStart = System.Drawing.SystemColors.Control
        Me.chkSortWord.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.chkSortWord.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.chkSortWord.Location = New System.Drawing.Point(3, 227)
        Me.chkSortWord.Name = "chkSortWord"
        Me.chkSortWord.ShadowColor = System.Drawing.Color.Black
        Me.chkSortWord.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.chkSortWord.Size = New System.Drawing.Size(290, 26)
        Me.chkSortWord.TabIndex = 22
        Me.chkSortWord.Text = "Sort Word Output"
        Me.chkSortWord.ThemesEnabled = False
        '
        'chkSortCLI
        '
        Me.chkSortCLI.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.chkSortCLI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSortCLI.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.chkSortCLI.GradientStart = System.Drawing.SystemColors.Control
        Me.chkSortCLI.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.chkSortCLI.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.chkSortCLI.Location = New System.Drawing.Point(3, 197)
        Me.chkSortCLI.Name = "chkSortCLI"
        Me.chkSortCLI.ShadowColor = System.Drawing.Color.Black
        Me.chkSortCLI.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.chkSortCLI.Size = New System.Drawing.Size(290, 26)
        Me.chkSortCLI.TabIndex = 21
        Me.chkSortCLI.Text = "Sort Storage Container in CLI Output"
        Me.chkSortCLI.ThemesEnabled = False
        '
        'NumericUpDown_AutoSaveValue
        '
        Me.NumericUpDown_AutoSaveValue.Location = New System.Drawing.Point(278, 165)
        Me.NumericUpDown_AutoSaveValue.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_AutoSaveValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_AutoSaveValue.Name = "NumericUpDown_AutoSaveValue"
        Me.NumericUpDown_AutoSaveValue.Size = New System.Drawing.Size(38, 22)
        Me.NumericUpDown_AutoSaveValue.TabIndex = 20
        Me.NumericUpDown_AutoSaveValue.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblAutoSave
        '
        Me.lblAutoSave.AutoSize = True
        Me.lblAutoSave.Location = New System.Drawing.Point(3, 174)
        Me.lblAutoSave.Name = "lblAutoSave"
        Me.lblAutoSave.Size = New System.Drawing.Size(184, 16)
        Me.lblAutoSave.TabIndex = 19
        Me.lblAutoSave.Text = "Auto Save Project (in Minutes)"
        '
        'NumericUpDown_CabinetStartOffset
        '
        Me.NumericUpDown_CabinetStartOffset.Location = New System.Drawing.Point(278, 96)
        Me.NumericUpDown_CabinetStartOffset.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_CabinetStartOffset.Name = "NumericUpDown_CabinetStartOffset"
        Me.NumericUpDown_CabinetStartOffset.Size = New System.Drawing.Size(38, 22)
        Me.NumericUpDown_CabinetStartOffset.TabIndex = 18
        '
        'CheckBoxAdv_AutoIncreaseShelfRU
        '
        Me.CheckBoxAdv_AutoIncreaseShelfRU.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_AutoIncreaseShelfRU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv_AutoIncreaseShelfRU.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv_AutoIncreaseShelfRU.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv_AutoIncreaseShelfRU.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv_AutoIncreaseShelfRU.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv_AutoIncreaseShelfRU.Location = New System.Drawing.Point(3, 134)
        Me.CheckBoxAdv_AutoIncreaseShelfRU.Name = "CheckBoxAdv_AutoIncreaseShelfRU"
        Me.CheckBoxAdv_AutoIncreaseShelfRU.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv_AutoIncreaseShelfRU.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv_AutoIncreaseShelfRU.Size = New System.Drawing.Size(294, 26)
        Me.CheckBoxAdv_AutoIncreaseShelfRU.TabIndex = 17
        Me.CheckBoxAdv_AutoIncreaseShelfRU.Text = "Automatically Increase Shelf Location by 3/4"
        Me.CheckBoxAdv_AutoIncreaseShelfRU.ThemesEnabled = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 105)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(156, 16)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Cabinet Offset Start From"
        '
        'Button_OutputPath
        '
        Me.Button_OutputPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OutputPath.Location = New System.Drawing.Point(464, 325)
        Me.Button_OutputPath.Name = "Button_OutputPath"
        Me.Button_OutputPath.Size = New System.Drawing.Size(30, 25)
        Me.Button_OutputPath.TabIndex = 13
        Me.Button_OutputPath.Text = "..."
        Me.Button_OutputPath.UseVisualStyleBackColor = True
        '
        'TextBox_OutputPath
        '
        Me.TextBox_OutputPath.Location = New System.Drawing.Point(128, 325)
        Me.TextBox_OutputPath.Name = "TextBox_OutputPath"
        Me.TextBox_OutputPath.Size = New System.Drawing.Size(328, 22)
        Me.TextBox_OutputPath.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Output Path"
        '
        'TabPageAdv_AutoName
        '
        Me.TabPageAdv_AutoName.Controls.Add(Me.txtSnapVaultPostfix)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label31)
        Me.TabPageAdv_AutoName.Controls.Add(Me.txtSnapMirrorPostfix)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label30)
        Me.TabPageAdv_AutoName.Controls.Add(Me.TextBox_DefaultLUNname)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label8)
        Me.TabPageAdv_AutoName.Controls.Add(Me.TextBox_DefaultQtreeName)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label7)
        Me.TabPageAdv_AutoName.Controls.Add(Me.TextBox_DefaultAggrName)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label2)
        Me.TabPageAdv_AutoName.Controls.Add(Me.TextBox_DefaultVolumeName)
        Me.TabPageAdv_AutoName.Controls.Add(Me.Label1)
        Me.TabPageAdv_AutoName.Location = New System.Drawing.Point(1, 26)
        Me.TabPageAdv_AutoName.Name = "TabPageAdv_AutoName"
        Me.TabPageAdv_AutoName.Size = New System.Drawing.Size(669, 373)
        Me.TabPageAdv_AutoName.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv_AutoName.TabIndex = 1
        Me.TabPageAdv_AutoName.Text = "Container Name Prefix/Postfix"
        Me.TabPageAdv_AutoName.ThemesEnabled = False
        '
        'txtSnapVaultPostfix
        '
        Me.txtSnapVaultPostfix.Location = New System.Drawing.Point(500, 41)
        Me.txtSnapVaultPostfix.Name = "txtSnapVaultPostfix"
        Me.txtSnapVaultPostfix.Size = New System.Drawing.Size(130, 22)
        Me.txtSnapVaultPostfix.TabIndex = 14
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(285, 45)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(219, 16)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "SnapVault Destination Name Postfix"
        '
        'txtSnapMirrorPostfix
        '
        Me.txtSnapMirrorPostfix.Location = New System.Drawing.Point(500, 9)
        Me.txtSnapMirrorPostfix.Name = "txtSnapMirrorPostfix"
        Me.txtSnapMirrorPostfix.Size = New System.Drawing.Size(130, 22)
        Me.txtSnapMirrorPostfix.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(285, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(222, 16)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "SnapMirror Destination Name Postfix"
        '
        'TextBox_DefaultLUNname
        '
        Me.TextBox_DefaultLUNname.Location = New System.Drawing.Point(142, 106)
        Me.TextBox_DefaultLUNname.Name = "TextBox_DefaultLUNname"
        Me.TextBox_DefaultLUNname.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_DefaultLUNname.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "LUN Name Prefix"
        '
        'TextBox_DefaultQtreeName
        '
        Me.TextBox_DefaultQtreeName.Location = New System.Drawing.Point(142, 74)
        Me.TextBox_DefaultQtreeName.Name = "TextBox_DefaultQtreeName"
        Me.TextBox_DefaultQtreeName.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_DefaultQtreeName.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Qtree Name Prefix"
        '
        'TextBox_DefaultAggrName
        '
        Me.TextBox_DefaultAggrName.Location = New System.Drawing.Point(142, 10)
        Me.TextBox_DefaultAggrName.Name = "TextBox_DefaultAggrName"
        Me.TextBox_DefaultAggrName.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_DefaultAggrName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Aggregate Name Prefix"
        '
        'TextBox_DefaultVolumeName
        '
        Me.TextBox_DefaultVolumeName.Location = New System.Drawing.Point(142, 42)
        Me.TextBox_DefaultVolumeName.Name = "TextBox_DefaultVolumeName"
        Me.TextBox_DefaultVolumeName.Size = New System.Drawing.Size(116, 22)
        Me.TextBox_DefaultVolumeName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume Name Prefix"
        '
        'TabPageAdv2
        '
        Me.TabPageAdv2.Controls.Add(Me.Label18)
        Me.TabPageAdv2.Controls.Add(Me.NumericUpDown_DefaultFlexvolSnapReserve)
        Me.TabPageAdv2.Controls.Add(Me.Label17)
        Me.TabPageAdv2.Controls.Add(Me.Label15)
        Me.TabPageAdv2.Controls.Add(Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve)
        Me.TabPageAdv2.Controls.Add(Me.Label16)
        Me.TabPageAdv2.Controls.Add(Me.Label11)
        Me.TabPageAdv2.Controls.Add(Me.NumericUpDown_DefaultAggrSnapReserve)
        Me.TabPageAdv2.Controls.Add(Me.Label10)
        Me.TabPageAdv2.Location = New System.Drawing.Point(1, 26)
        Me.TabPageAdv2.Name = "TabPageAdv2"
        Me.TabPageAdv2.Size = New System.Drawing.Size(669, 373)
        Me.TabPageAdv2.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv2.TabIndex = 3
        Me.TabPageAdv2.Text = "Snap Reserves"
        Me.TabPageAdv2.ThemesEnabled = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(315, 87)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 16)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "%"
        '
        'NumericUpDown_DefaultFlexvolSnapReserve
        '
        Me.NumericUpDown_DefaultFlexvolSnapReserve.Location = New System.Drawing.Point(238, 85)
        Me.NumericUpDown_DefaultFlexvolSnapReserve.Name = "NumericUpDown_DefaultFlexvolSnapReserve"
        Me.NumericUpDown_DefaultFlexvolSnapReserve.Size = New System.Drawing.Size(70, 22)
        Me.NumericUpDown_DefaultFlexvolSnapReserve.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 16)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Flexvol SnapReserve"
        Me.ToolTip1.SetToolTip(Me.Label17, "Default Snap Reserve to apply to Flexvols")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(315, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "%"
        '
        'NumericUpDown_DefaultSyncMirrorAggrSnapReserve
        '
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve.Location = New System.Drawing.Point(238, 51)
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve.Name = "NumericUpDown_DefaultSyncMirrorAggrSnapReserve"
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve.Size = New System.Drawing.Size(70, 22)
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(151, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "SyncMirror SnapReserve"
        Me.ToolTip1.SetToolTip(Me.Label16, "Default Snap Reserve value to apply to aggregates that employ SyncMirror")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(315, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 16)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "%"
        '
        'NumericUpDown_DefaultAggrSnapReserve
        '
        Me.NumericUpDown_DefaultAggrSnapReserve.Location = New System.Drawing.Point(238, 16)
        Me.NumericUpDown_DefaultAggrSnapReserve.Name = "NumericUpDown_DefaultAggrSnapReserve"
        Me.NumericUpDown_DefaultAggrSnapReserve.Size = New System.Drawing.Size(70, 22)
        Me.NumericUpDown_DefaultAggrSnapReserve.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 16)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Aggregate SnapReserve"
        Me.ToolTip1.SetToolTip(Me.Label10, "Default Snap Reserve value to apply to new aggregates.")
        '
        'TabPageAdv3
        '
        Me.TabPageAdv3.Controls.Add(Me.Label24)
        Me.TabPageAdv3.Controls.Add(Me.Label25)
        Me.TabPageAdv3.Controls.Add(Me.NumericUpDown1)
        Me.TabPageAdv3.Location = New System.Drawing.Point(1, 26)
        Me.TabPageAdv3.Name = "TabPageAdv3"
        Me.TabPageAdv3.Size = New System.Drawing.Size(669, 373)
        Me.TabPageAdv3.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv3.TabIndex = 4
        Me.TabPageAdv3.Text = "Warning Levels"
        Me.TabPageAdv3.ThemesEnabled = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(314, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 16)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(174, 16)
        Me.Label25.TabIndex = 29
        Me.Label25.Text = "Aggregate Capacity Warning"
        Me.ToolTip1.SetToolTip(Me.Label25, "Default Snap Reserve value to apply to new aggregates.")
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(237, 16)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 22)
        Me.NumericUpDown1.TabIndex = 30
        '
        'TabPageAdv4
        '
        Me.TabPageAdv4.Controls.Add(Me.TextBox_Phone)
        Me.TabPageAdv4.Controls.Add(Me.Label26)
        Me.TabPageAdv4.Controls.Add(Me.Label27)
        Me.TabPageAdv4.Controls.Add(Me.Label28)
        Me.TabPageAdv4.Controls.Add(Me.TextBox_ConsultantEmail)
        Me.TabPageAdv4.Controls.Add(Me.TextBox_Name)
        Me.TabPageAdv4.Location = New System.Drawing.Point(1, 26)
        Me.TabPageAdv4.Name = "TabPageAdv4"
        Me.TabPageAdv4.Size = New System.Drawing.Size(669, 373)
        Me.TabPageAdv4.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAdv4.TabIndex = 5
        Me.TabPageAdv4.Text = "User Information"
        Me.TabPageAdv4.ThemesEnabled = False
        '
        'TextBox_Phone
        '
        Me.TextBox_Phone.Location = New System.Drawing.Point(176, 80)
        Me.TextBox_Phone.Name = "TextBox_Phone"
        Me.TextBox_Phone.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_Phone.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(17, 83)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 16)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Phone"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(17, 51)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 16)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "Email"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(17, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Name"
        '
        'TextBox_ConsultantEmail
        '
        Me.TextBox_ConsultantEmail.Location = New System.Drawing.Point(176, 48)
        Me.TextBox_ConsultantEmail.Name = "TextBox_ConsultantEmail"
        Me.TextBox_ConsultantEmail.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_ConsultantEmail.TabIndex = 15
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(176, 16)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(321, 22)
        Me.TextBox_Name.TabIndex = 14
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(122, 59)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 2
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(122, 7)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Controller Name Prefix"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(122, 33)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Aggregate Name Prefix"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Volume Name Prefix"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(504, 423)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(87, 29)
        Me.Button_OK.TabIndex = 5
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(598, 423)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(87, 29)
        Me.Button_Cancel.TabIndex = 6
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(550, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "%"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(484, 8)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown2.TabIndex = 15
        Me.NumericUpDown2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(294, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(161, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Default SnapLock SnapReserve"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(398, 264)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(110, 264)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(282, 20)
        Me.TextBox9.TabIndex = 12
        Me.TextBox9.Text = System.IO.Directory.GetDirectoryRoot(System.Environment.GetEnvironmentVariable("SystemDrive")) + "ASPEN\"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 267)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Output Path"
        '
        'CheckBoxAdv4
        '
        Me.CheckBoxAdv4.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv4.Checked = True
        Me.CheckBoxAdv4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv4.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv4.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv4.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv4.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv4.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxAdv4.Name = "CheckBoxAdv4"
        Me.CheckBoxAdv4.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv4.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv4.Size = New System.Drawing.Size(252, 21)
        Me.CheckBoxAdv4.TabIndex = 0
        Me.CheckBoxAdv4.Text = "Automatically Size Volume Containers"
        Me.CheckBoxAdv4.ThemesEnabled = False
        '
        'CheckBoxAdv5
        '
        Me.CheckBoxAdv5.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv5.Checked = True
        Me.CheckBoxAdv5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv5.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv5.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv5.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv5.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv5.Location = New System.Drawing.Point(3, 84)
        Me.CheckBoxAdv5.Name = "CheckBoxAdv5"
        Me.CheckBoxAdv5.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv5.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv5.Size = New System.Drawing.Size(252, 21)
        Me.CheckBoxAdv5.TabIndex = 3
        Me.CheckBoxAdv5.Text = "Automatically Size Volume Containers"
        Me.CheckBoxAdv5.ThemesEnabled = False
        '
        'CheckBoxAdv6
        '
        Me.CheckBoxAdv6.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv6.Checked = True
        Me.CheckBoxAdv6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv6.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv6.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv6.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv6.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv6.Location = New System.Drawing.Point(3, 30)
        Me.CheckBoxAdv6.Name = "CheckBoxAdv6"
        Me.CheckBoxAdv6.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv6.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv6.Size = New System.Drawing.Size(252, 21)
        Me.CheckBoxAdv6.TabIndex = 1
        Me.CheckBoxAdv6.Text = "Apply Default Container Name Prefixes"
        Me.CheckBoxAdv6.ThemesEnabled = False
        '
        'CheckBoxAdv7
        '
        Me.CheckBoxAdv7.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAdv7.Checked = True
        Me.CheckBoxAdv7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAdv7.GradientEnd = System.Drawing.SystemColors.ControlDark
        Me.CheckBoxAdv7.GradientStart = System.Drawing.SystemColors.Control
        Me.CheckBoxAdv7.HotBorderColor = System.Drawing.SystemColors.WindowFrame
        Me.CheckBoxAdv7.ImageCheckBoxSize = New System.Drawing.Size(13, 13)
        Me.CheckBoxAdv7.Location = New System.Drawing.Point(3, 57)
        Me.CheckBoxAdv7.Name = "CheckBoxAdv7"
        Me.CheckBoxAdv7.ShadowColor = System.Drawing.Color.Black
        Me.CheckBoxAdv7.ShadowOffset = New System.Drawing.Point(2, 2)
        Me.CheckBoxAdv7.Size = New System.Drawing.Size(252, 21)
        Me.CheckBoxAdv7.TabIndex = 2
        Me.CheckBoxAdv7.Text = "Show EOA Platforms"
        Me.CheckBoxAdv7.ThemesEnabled = False
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 466)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.SpareRatios)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "frmOptions"
        Me.Text = "SDS Options"
        CType(Me.CheckBoxAdv_DefaultAutoSizeVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv_UseDefaultContainerNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv_ShowEOAPlatforms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpareRatios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpareRatios.ResumeLayout(False)
        Me.TabPageAdv_Defaults.ResumeLayout(False)
        Me.TabPageAdv_Defaults.PerformLayout()
        CType(Me.CheckBox_DeleteCIFSDefaultHomeShare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSortWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSortCLI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_AutoSaveValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CabinetStartOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv_AutoIncreaseShelfRU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_AutoName.ResumeLayout(False)
        Me.TabPageAdv_AutoName.PerformLayout()
        Me.TabPageAdv2.ResumeLayout(False)
        Me.TabPageAdv2.PerformLayout()
        CType(Me.NumericUpDown_DefaultFlexvolSnapReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DefaultAggrSnapReserve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv3.ResumeLayout(False)
        Me.TabPageAdv3.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv4.ResumeLayout(False)
        Me.TabPageAdv4.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAdv7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBoxAdv_DefaultAutoSizeVolume As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents CheckBoxAdv_UseDefaultContainerNames As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents CheckBoxAdv_ShowEOAPlatforms As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents SpareRatios As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents TabPageAdv_Defaults As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabPageAdv_AutoName As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TextBox_DefaultVolumeName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DefaultLUNname As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DefaultQtreeName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DefaultAggrName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_OutputPath As System.Windows.Forms.Button
    Friend WithEvents TextBox_OutputPath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAdv4 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents CheckBoxAdv5 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents CheckBoxAdv6 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents CheckBoxAdv7 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents TabPageAdv2 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DefaultFlexvolSnapReserve As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DefaultSyncMirrorAggrSnapReserve As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DefaultAggrSnapReserve As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPageAdv3 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabPageAdv4 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TextBox_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ConsultantEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAdv_AutoIncreaseShelfRU As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents NumericUpDown_CabinetStartOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_AutoSaveValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAutoSave As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSnapMirrorPostfix As System.Windows.Forms.TextBox
    Friend WithEvents txtSnapVaultPostfix As System.Windows.Forms.TextBox
    Friend WithEvents chkSortCLI As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents chkSortWord As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_DeleteCIFSDefaultHomeShare As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
End Class
