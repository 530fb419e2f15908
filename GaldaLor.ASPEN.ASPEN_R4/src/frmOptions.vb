Imports Microsoft.Win32
Imports System.IO
Imports CalreRix.SDS_Globals
''' <summary>
''' Holds the options dialog: Load copies each shared setting into its control, OK copies every
''' control back under the same key, and Cancel writes nothing.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Raised only from the OK handler, after every setting has been written.
    ''' </summary>
    Event OptionUpdated(ByVal sender As Object)
    ''' <summary>
    ''' Raised straight after OptionUpdated; its EventArgs is always Nothing, so handlers must not
    ''' read it.
    ''' </summary>
    Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Each NumericUpDown throws if the stored value is outside its range: cabinet offset allows 0
    ''' to 1, auto-save 1 to 10, and the others keep the default 0 to 100.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CheckBoxAdv_DefaultAutoSizeVolume.Checked = ASPEN_Settings("OptionAutoSizeVolumeContainer")
        Me.CheckBoxAdv_UseDefaultContainerNames.Checked = ASPEN_Settings("OptionApplyDefaultContainerNames")
        Me.CheckBoxAdv_ShowEOAPlatforms.Checked = ASPEN_Settings("OptionShowEOAPlatforms")
        Me.TextBox_OutputPath.Text = ASPEN_Settings("OutputPath")
        Me.TextBox_DefaultLUNname.Text = ASPEN_Settings("PrefixLUN")
        Me.TextBox_DefaultQtreeName.Text = ASPEN_Settings("PrefixQtree")
        Me.TextBox_DefaultAggrName.Text = ASPEN_Settings("PrefixAggregate")
        Me.TextBox_DefaultVolumeName.Text = ASPEN_Settings("PrefixVolume")
        Me.NumericUpDown_DefaultFlexvolSnapReserve.Value = ASPEN_Settings("DefaultSnapReserveVolume")
        Me.NumericUpDown_DefaultSyncMirrorAggrSnapReserve.Value = ASPEN_Settings("DefaultSnapReserveSyncMirrorAggregate")
        Me.NumericUpDown_DefaultAggrSnapReserve.Value = ASPEN_Settings("DefaultSnapReserveAggr")
        Me.NumericUpDown1.Value = ASPEN_Settings("WarningAggregateCapacity")
        Me.TextBox_Phone.Text = ASPEN_Settings("EngineerPhone")
        Me.TextBox_ConsultantEmail.Text = ASPEN_Settings("EngineerEmail")
        Me.TextBox_Name.Text = ASPEN_Settings("EngineerName")
        Me.NumericUpDown_CabinetStartOffset.Value = ASPEN_Settings("OptionCabinetStartOffset")
        Me.CheckBoxAdv_AutoIncreaseShelfRU.Checked = ASPEN_Settings("OptionAutoIncreaseShelfRU")
        Me.NumericUpDown_AutoSaveValue.Value = ASPEN_Settings("OptionAutoSaveProjectIntervals")
        Me.txtSnapMirrorPostfix.Text = ASPEN_Settings("OptionSnapMirrorPostfix")
        Me.txtSnapVaultPostfix.Text = ASPEN_Settings("OptionSnapVaultPostfix")
        Me.chkSortCLI.Checked = ASPEN_Settings("OptionSortCLIOutput")
        Me.chkSortWord.Checked = ASPEN_Settings("OptionSortWordOutput")

        Me.CheckBox_DeleteCIFSDefaultHomeShare.Checked = ASPEN_Settings("DeleteCIFSDefaultHomeShare")
    End Sub


    Public Function GetRegValueInt(ByVal key As String) As Integer
        Return 0
    End Function

    Public Function GetRegValueStr(ByVal key As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the per-user key for writing and creates it when it is absent, so regKey is set before
    ''' SetValue runs.
    ''' </summary>
    Public Sub SetRegValue(ByVal key As String, ByVal val As Object)
        Dim regKey As RegistryKey
        regKey = Registry.CurrentUser.OpenSubKey("Software\\GaldaLor\\ASPENStorageDesignStudio", True)
        If regKey Is Nothing Then
            regKey = Registry.CurrentUser.CreateSubKey("Software\\GaldaLor\\ASPENStorageDesignStudio")
        End If
        Try
            regKey.SetValue(key, val)
        Finally
            regKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The browser always starts at the fixed default folder, not at the path already in the text
    ''' box.
    ''' </summary>
    Private Sub Button_OutputPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OutputPath.Click
        Dim FolderBrowser As New FolderBrowserDialog
        ' Descriptive text. 
        FolderBrowser.Description = "Choose the Storage Design Studio output folder."
        FolderBrowser.ShowNewFolderButton = True
        ' With SystemDrive "C:", GetDirectoryRoot yields "C:\" and the start folder becomes
        ' "C:\ASPEN\".
        FolderBrowser.SelectedPath = Directory.GetDirectoryRoot(System.Environment.GetEnvironmentVariable("SystemDrive")) & "ASPEN\"
        ' Show the FolderBrowserDialog. 
        Dim result As DialogResult = FolderBrowser.ShowDialog()
        ' Cancelling the browser leaves the existing output path untouched.
        If (result = DialogResult.OK) Then
            TextBox_OutputPath.Text = FolderBrowser.SelectedPath
        End If
        FolderBrowser.Dispose()
        FolderBrowser = Nothing
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' The EOA flag is compared before it is written, so the restart message appears only when
        ' the value actually changes.
        If Not CheckBoxAdv_ShowEOAPlatforms.Checked = ASPEN_Settings("OptionShowEOAPlatforms") Then
            ASPEN_Settings("OptionShowEOAPlatforms") = CheckBoxAdv_ShowEOAPlatforms.Checked
            MessageBox.Show("Option 'Show EOA Platforms' has been changed. You will need restart all opened SDS instance to make this change take effect!")
        End If
        ' Setting DialogResult first means a caller using ShowDialog sees OK even though more work
        ' follows in this handler.
        DialogResult = Windows.Forms.DialogResult.OK
        ASPEN_Settings("OptionAutoSizeVolumeContainer") = CheckBoxAdv_DefaultAutoSizeVolume.Checked
        ASPEN_Settings("OptionApplyDefaultContainerNames") = CheckBoxAdv_UseDefaultContainerNames.Checked
        ASPEN_Settings("OutputPath") = TextBox_OutputPath.Text
        ASPEN_Settings("PrefixLUN") = TextBox_DefaultLUNname.Text
        ASPEN_Settings("PrefixQtree") = TextBox_DefaultQtreeName.Text
        ASPEN_Settings("PrefixAggregate") = TextBox_DefaultAggrName.Text
        ASPEN_Settings("PrefixVolume") = TextBox_DefaultVolumeName.Text
        ' Numeric settings are stored as the Decimal that NumericUpDown.Value returns.
        ASPEN_Settings("DefaultSnapReserveVolume") = NumericUpDown_DefaultFlexvolSnapReserve.Value
        ASPEN_Settings("DefaultSnapReserveSyncMirrorAggregate") = NumericUpDown_DefaultSyncMirrorAggrSnapReserve.Value
        ASPEN_Settings("DefaultSnapReserveAggr") = NumericUpDown_DefaultAggrSnapReserve.Value
        ASPEN_Settings("WarningAggregateCapacity") = NumericUpDown1.Value
        ASPEN_Settings("EngineerPhone") = TextBox_Phone.Text
        ASPEN_Settings("EngineerEmail") = TextBox_ConsultantEmail.Text
        ASPEN_Settings("EngineerName") = TextBox_Name.Text
        ASPEN_Settings("OptionAutoIncreaseShelfRU") = Me.CheckBoxAdv_AutoIncreaseShelfRU.Checked
        ASPEN_Settings("OptionCabinetStartOffset") = Me.NumericUpDown_CabinetStartOffset.Value
        ASPEN_Settings("OptionAutoSaveProjectIntervals") = Me.NumericUpDown_AutoSaveValue.Value
        ASPEN_Settings("OptionSnapMirrorPostfix") = Me.txtSnapMirrorPostfix.Text
        ASPEN_Settings("OptionSnapVaultPostfix") = Me.txtSnapVaultPostfix.Text
        ASPEN_Settings("OptionSortCLIOutput") = Me.chkSortCLI.Checked
        ASPEN_Settings("OptionSortWordOutput") = Me.chkSortWord.Checked

        ASPEN_Settings("DeleteCIFSDefaultHomeShare") = Me.CheckBox_DeleteCIFSDefaultHomeShare.Checked

        ' Both events fire only after every write, so listeners that read ASPEN_Settings see the
        ' new values.
        RaiseEvent OptionUpdated(Me)
        RaiseEvent Updated(Me, Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves ASPEN_Settings exactly as Load found it and raises no events.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
