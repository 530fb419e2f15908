Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.commonForms
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.metrics
Imports System.IO
Imports System.Text
Imports ICreate.Controls.Bars

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load copies each stored setting from the shared SynergySettings instance into its control,
    ''' one section at a time, and then fills the read-only support tab. Every getValue call passes
    ''' a fallback value as its third argument. Nothing is written back until bbSave_Click runs.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim settings As SynergySettings = SynergySettings.Instance

        '************************************************** General
        Dim bShowTips As Boolean = settings.getValue("Startup", "bShowTips", True)
        Dim bShowNews As Boolean = settings.getValue("Startup", "bShowNews", True)
        cbShowTips.Checked = bShowTips
        cbShowNews.Checked = bShowNews

        '************************************************** MyPortfolio
        Dim MyPortfolio As String = settings.getValue("MyPortfolio", "MyPortfolioDefault", Nothing)
        Dim AutoSaveInterval As Integer = settings.getValue("MyPortfolio", "AutoSaveBackupFileInterval", 5)

        ' The application directory is shown for reference only. bbSave_Click never writes it
        ' back.
        tbApplicationPath.Text = AssemblyUtil.Instance.getApplicationDirectory

        tbMyPortfolioDefault.Text = MyPortfolio

        ' The backup path is not read from the stored MyPortfolioBackupFile key. frmProjects
        ' derives it from the default portfolio path, so the box always shows the name computed
        ' from the current default.
        tbMyPortfolioBackupDirectory.Text = frmProjects.Instance.getBackupFileName(MyPortfolio)

        ' NumericUpDown throws when Value is set outside Minimum..Maximum. A stored interval
        ' outside the control's range is therefore skipped, and the designer's value stays.
        If New Decimal(AutoSaveInterval) >= NumericUpDown_AutoSaveValue.Minimum And New Decimal(AutoSaveInterval) <= NumericUpDown_AutoSaveValue.Maximum Then
            NumericUpDown_AutoSaveValue.Value = AutoSaveInterval
        End If
        '************************************************** AutoComplete
        Dim bUseAutoComplete As Boolean = settings.getValue("AutoComplete", "bUseAutoComplete", True)
        Dim bUseAutoCompleteNumericalSuffix As Boolean = settings.getValue("AutoComplete", "bUseAutoCompleteNumericalSuffix", True)
        Dim nAutoCompleteNumericalSuffix As Integer = settings.getValue("AutoComplete", "nAutoCompleteNumericalSuffix", 1)
        Dim AutoCompleteBaseNameTradVol As String = settings.getValue("AutoComplete", "AutoCompleteBaseNameTradVol", "TradVol")
        Dim AutoCompleteBaseNameAggregate As String = settings.getValue("AutoComplete", "AutoCompleteBaseNameAggregate", "Aggr")
        Dim AutoCompleteBaseNameFlexVol As String = settings.getValue("AutoComplete", "AutoCompleteBaseNameFlexVol", "FlexVol")
        Dim AutoCompleteBaseNameLUN As String = settings.getValue("AutoComplete", "AutoCompleteBaseNameLUN", "LUN")
        Dim AutoCompleteBaseNameMetaLUN As String = settings.getValue("AutoComplete", "AutoCompleteBaseNameMetaLUN", "MetaLUN")
        cbUseAutoComplete.Checked = bUseAutoComplete
        cbUseAutoCompleteNumericalSuffix.Checked = bUseAutoCompleteNumericalSuffix
        ' The Integer goes into Text through implicit conversion, so a stored suffix of 1 shows as
        ' "1".
        tbAutoCompleteNumericalSuffix.Text = nAutoCompleteNumericalSuffix
        tbAutoCompleteBaseNameTradVol.Text = AutoCompleteBaseNameTradVol
        tbAutoCompleteBaseNameAggregate.Text = AutoCompleteBaseNameAggregate
        tbAutoCompleteBaseNameFlexVol.Text = AutoCompleteBaseNameFlexVol
        tbAutoCompleteBaseNameLUN.Text = AutoCompleteBaseNameLUN
        tbAutoCompleteBaseNameMetaLUN.Text = AutoCompleteBaseNameMetaLUN
        ' Setting Checked only raises CheckedChanged when the value actually changes. When the
        ' stored flag equals the designer's state, the handler never runs, so the group boxes are
        ' enabled here directly.
        If cbUseAutoComplete.Checked Then
            gbSuffixes.Enabled = True
            gbBaseNames.Enabled = True
        Else : gbSuffixes.Enabled = False
            gbBaseNames.Enabled = False
        End If
        ' This is explicit for the same reason as the group boxes above: the suffix box must match
        ' the stored flag even if no CheckedChanged event fired.
        If cbUseAutoCompleteNumericalSuffix.Checked Then
            tbAutoCompleteNumericalSuffix.Enabled = True
        Else
            tbAutoCompleteNumericalSuffix.Enabled = False
        End If

        '************************************************** Authentication
        Dim bSaveCredentials As Boolean = settings.getValue("Authentication", "bSaveCredentials", False)
        ' The user name and password are stored encrypted and are decrypted here through Crypto.
        ' An empty string is passed as the fallback when nothing is stored.
        Dim strUsername As String = Crypto.Instance.decryptIniValue(CStr(settings.getValue("Authentication", "strUsername", "")))
        Dim strPassword As String = Crypto.Instance.decryptIniValue(CStr(settings.getValue("Authentication", "strPassword", "")))
        cbSaveCredentials.Checked = bSaveCredentials
        txtUsername.Text = strUsername
        txtPassword.Text = strPassword
        ' enableLoginFields must follow the checkbox assignment, because both helpers read
        ' cbSaveCredentials.Checked. enableButtons then disables Save when saving is on but either
        ' field is blank.
        enableLoginFields()
        enableButtons()

        '************************************************** Localization
        Dim LocalizationLanguage As String = settings.getValue("Public", "LocalizationLanguage", "enUS")
        ' Items are added in a fixed order. RefreshLocalizationLanguageSample maps each index to
        ' its sample text, so the two lists must stay in the same order.
        cbLocalizationLanguage.Items.Add("English(US)")
        cbLocalizationLanguage.Items.Add("English(UK)")
        cbLocalizationLanguage.Items.Add("Español")
        cbLocalizationLanguage.Items.Add("Deutsch")
        cbLocalizationLanguage.Items.Add("Français")
        cbLocalizationLanguage.Items.Add("Italiano")
        ' The first entry is always selected here, whatever LocalizationLanguage holds. The sample
        ' label is then filled to match.
        cbLocalizationLanguage.Text = cbLocalizationLanguage.Items.Item(0)
        RefreshLocalizationLanguageSample()
        ' The Localization tab is removed after it is populated, so the user never sees it. Its
        ' controls still exist, and bbSave_Click stores no language.
        tcOptions.TabPages.Remove(tabLocalization)

        '************************************************** Calculations
        Dim nComputationalBase As Integer = settings.getValue("Public", "nComputationalBase", 1024)
        ' Only a stored value of 1024 selects the binary base. Any other value, including the 1000
        ' that bbSave_Click writes, selects base 10.
        If nComputationalBase = "1024" Then
            rbBase2.Checked = True
        Else
            rbBase10.Checked = True
        End If
        ' The tooltip describes the conversion from decimal to binary gigabytes. For example, 100
        ' GB in base 10 is 100 * 1000000000 / 1073741824, about 93.13 GB in base 2.
        ToolTip1.SetToolTip(pbComputationalBaseHelp,
                            "Synergy uses the following simple formula to convert from Base 10 to Base 2:" + vbCrLf + vbCrLf + _
                            "Base 2 Capacity GB = (Base 10 Capacity GB) * 1000000000) / 1073741824" + vbCrLf + vbCrLf + _
                                    "1073741824 = 1024 * 1024 * 1024" + vbCrLf + vbCrLf + _
                                    "For further reading on this topic, check out these web sites:" + vbCrLf + _
                                    "http://en.wikipedia.org/wiki/Binary_numeral_system" + vbCrLf + _
                                    "http://www.diskview.com/disk-size-discrepancy.htm" + vbCrLf + _
                                    "http://www.wiebetech.com/whitepapers/BillionEqualBillion.pdf")
        '************************************************** SupportData
        Dim MetricCoreFrameworkTotalLaunches As Integer = settings.getValue("Metrics", "nMetricCoreFrameworkTotalLaunches", 0)
        ' The launch count from the Metrics section is shown as is, with 0 as the fallback when
        ' nothing is recorded.
        lblMetricCoreFrameworkTotalLaunches.Text = MetricCoreFrameworkTotalLaunches

        Dim computerInfo As New Microsoft.VisualBasic.Devices.ComputerInfo()
        ' WorkingArea leaves out the taskbar and docked bars of the screen that holds this form.
        ' The "resolution" shown is therefore the usable desktop, not the full monitor size.
        Dim workingArea As Rectangle = Screen.FromControl(Me).WorkingArea
        ' The root of the system directory names its drive. For example, C:\Windows gives "C:\",
        ' whose drive is then queried for size and free space (Mono has no system directory: "/").
        Dim diskInfo As DriveInfo = My.Computer.FileSystem.GetDriveInfo(Path.GetPathRoot(System.Environment.SystemDirectory & Path.DirectorySeparatorChar))
        Dim luLogin As LoginUtil = LoginUtil.Instance
        ' Memory byte counts are divided by 1024 twice to give binary megabytes, and CInt rounds
        ' the result. For example, 8589934592 bytes becomes 8192. The labels read total /
        ' available.
        Dim totalPhysicalMemory As Integer = CInt(computerInfo.TotalPhysicalMemory / 1024 / 1024)
        Dim availablePhysicalMemory As Integer = CInt(computerInfo.AvailablePhysicalMemory / 1024 / 1024)
        Dim totalVirtualMemory As Integer = CInt(computerInfo.TotalVirtualMemory / 1024 / 1024)
        Dim availableVirtualMemory As Integer = CInt(computerInfo.AvailableVirtualMemory / 1024 / 1024)
        ' Disk sizes are divided by 1000 three times, giving decimal gigabytes rather than the
        ' binary units used for memory. For example, 500107862016 bytes becomes 500.
        Dim totalDiskSpace As Integer = CInt(diskInfo.TotalSize / 1000 / 1000 / 1000)
        Dim availableDiskSpace As Integer = CInt(diskInfo.TotalFreeSpace / 1000 / 1000 / 1000)

        lblSynergyVersionValue.Text = AssemblyUtil.Instance.getSynergyVersion.ToString
        lblFrameworkVersionValue.Text = AssemblyUtil.Instance.getSynergyFrameworkVersion.ToString
        lblOperatingSystemValue.Text = String.Format("{0}  ({1})", computerInfo.OSFullName, System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE"))
        lblRuntimeVersionValue.Text = System.Environment.Version.ToString()
        lblLanguageValue.Text = computerInfo.InstalledUICulture.DisplayName
        lblScreenResolutionValue.Text = String.Format("{0} x {1}", workingArea.Width, workingArea.Height)
        ' The N0 format adds group separators and no decimals, so 16384 shows as "16,384" under an
        ' English culture.
        lblPhysicalMemoryValue.Text = String.Format("{0:N0} MB / {1:N0} MB", totalPhysicalMemory, availablePhysicalMemory)
        lblVirtualMemoryValue.Text = String.Format("{0:N0} MB / {1:N0} MB", totalVirtualMemory, availableVirtualMemory)
        lblDiskSpaceValue.Text = String.Format("{0:N0} GB / {1:N0} GB", totalDiskSpace, availableDiskSpace)

        ' When no metrics response can be built from the default file, the environment box is left
        ' empty. Otherwise each ampersand in EnvDump becomes a line break, so "a=1&b=2" shows as
        ' two lines.
        Dim metricsData As SynergyMetricsResponse = SynergyMetricsResponse.createFromDefaultFile()
        Dim environmentDumpData As String = String.Empty
        If metricsData IsNot Nothing Then
            environmentDumpData = metricsData.EnvDump.Replace("&", System.Environment.NewLine)
        End If

        ' The login name, detected context and entitlements all come from the LoginUtil singleton
        ' and are displayed as text only.
        lblLoginNameValue.Text = luLogin.LoginName
        lblContextDetectedValue.Text = luLogin.ContextString
        lblEntitlementsValue.Text = luLogin.getEntitlements
        txtEnvironmentDataValue.Text = environmentDumpData

    End Sub

    ''' <summary>
    ''' Closing without saving drops every edit. Only bbSave_Click writes to SynergySettings, so the
    ''' stored values stay as they were.
    ''' </summary>
    Private Sub bbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbCancel.Click
        Me.Close()

    End Sub

    Private Sub cbLocalizationLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocalizationLanguage.SelectedIndexChanged
        RefreshLocalizationLanguageSample()
    End Sub

    ''' <summary>
    ''' Each combo index selects one fixed sample sentence. An index of -1 or one past the list
    ''' matches no Case, and the label keeps its current text.
    ''' </summary>
    Private Sub RefreshLocalizationLanguageSample()
        Select Case cbLocalizationLanguage.SelectedIndex
            Case 0
                lblLocalizationLanguageSample.Text = "the cow jumped over the moon (US)"
            Case 1
                lblLocalizationLanguageSample.Text = "the cow jumped over the moon (UK)"
            Case 2
                lblLocalizationLanguageSample.Text = "la vaca saltó sobre la luna"
            Case 3
                lblLocalizationLanguageSample.Text = "de koe die over de maan is gesprongen"
            Case 4
                lblLocalizationLanguageSample.Text = "la vache sautée au-dessus de la lune"
            Case 5
                lblLocalizationLanguageSample.Text = "la mucca saltata sopra la luna"
        End Select
    End Sub

    ''' <summary>
    ''' Builds a preview name for each object type by joining the base name and the suffix text. For
    ''' example, "FlexVol" and "1" give "FlexVol1". With the suffix turned off only the base name is
    ''' shown, and with autocomplete off all previews are cleared. Every related TextChanged and
    ''' CheckedChanged handler calls this.
    ''' </summary>
    Private Sub RefreshAutoCompleteExamples()
        If cbUseAutoComplete.Checked Then
            If cbUseAutoCompleteNumericalSuffix.Checked Then
                lblAutoCompleteBaseNameTradVolExample.Text = tbAutoCompleteBaseNameTradVol.Text + tbAutoCompleteNumericalSuffix.Text
                lblAutoCompleteBaseNameAggregateExample.Text = tbAutoCompleteBaseNameAggregate.Text + tbAutoCompleteNumericalSuffix.Text
                lblAutoCompleteBaseNameFlexVolExample.Text = tbAutoCompleteBaseNameFlexVol.Text + tbAutoCompleteNumericalSuffix.Text
                lblAutoCompleteBaseNameLUNExample.Text = tbAutoCompleteBaseNameLUN.Text + tbAutoCompleteNumericalSuffix.Text
                lblAutoCompleteBaseNameMetaLUNExample.Text = tbAutoCompleteBaseNameMetaLUN.Text + tbAutoCompleteNumericalSuffix.Text
            Else
                lblAutoCompleteBaseNameTradVolExample.Text = tbAutoCompleteBaseNameTradVol.Text
                lblAutoCompleteBaseNameAggregateExample.Text = tbAutoCompleteBaseNameAggregate.Text
                lblAutoCompleteBaseNameFlexVolExample.Text = tbAutoCompleteBaseNameFlexVol.Text
                lblAutoCompleteBaseNameLUNExample.Text = tbAutoCompleteBaseNameLUN.Text
                lblAutoCompleteBaseNameMetaLUNExample.Text = tbAutoCompleteBaseNameMetaLUN.Text
            End If
        Else : lblAutoCompleteBaseNameTradVolExample.Text = ""
            lblAutoCompleteBaseNameAggregateExample.Text = ""
            lblAutoCompleteBaseNameFlexVolExample.Text = ""
            lblAutoCompleteBaseNameLUNExample.Text = ""
            lblAutoCompleteBaseNameMetaLUNExample.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each control's value is written into the settings object first. A single save call then
    ''' persists them all, and DialogResult OK tells the caller the dialog was accepted.
    ''' </summary>
    Private Sub bbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbSave.Click

        Dim settings As SynergySettings = SynergySettings.Instance

        '************************************************** MyPortfolio
        settings.setValue("MyPortfolio", "MyPortfolioDefault", tbMyPortfolioDefault.Text)
        ' The computed backup path is stored alongside the default, so the stored key always
        ' matches the name shown in the dialog.
        settings.setValue("MyPortfolio", "MyPortfolioBackupFile", tbMyPortfolioBackupDirectory.Text)
        settings.setValue("MyPortfolio", "AutoSaveBackupFileInterval", NumericUpDown_AutoSaveValue.Value.ToString)

        '************************************************** General
        settings.setValue("Startup", "bShowTips", cbShowTips.Checked)
        settings.setValue("Startup", "bShowNews", cbShowNews.Checked)

        '************************************************** Authentication
        settings.setValue("Authentication", "bSaveCredentials", cbSaveCredentials.Checked)
        ' Credentials are encrypted only when saving is on. Otherwise both keys are set to
        ' Nothing, which replaces any previously stored user name and password.
        If cbSaveCredentials.Checked Then
            settings.setValue("Authentication", "strUsername", Crypto.Instance.encryptIniValue(txtUsername.Text))
            settings.setValue("Authentication", "strPassword", Crypto.Instance.encryptIniValue(txtPassword.Text))
        Else
            settings.setValue("Authentication", "strUsername", Nothing)
            settings.setValue("Authentication", "strPassword", Nothing)
        End If

        '************************************************** AutoComplete
        settings.setValue("AutoComplete", "bUseAutoComplete", cbUseAutoComplete.Checked)
        settings.setValue("AutoComplete", "bUseAutoCompleteNumericalSuffix", cbUseAutoCompleteNumericalSuffix.Checked)
        Dim val As Integer = 1
        ' TryParse fails on an empty box or on a number larger than Integer allows. The KeyPress
        ' filter lets up to 256 digits through, so this can happen. In that case the stored suffix
        ' is left as it was.
        If Integer.TryParse(tbAutoCompleteNumericalSuffix.Text, val) Then
            settings.setValue("AutoComplete", "nAutoCompleteNumericalSuffix", val)
        End If
        settings.setValue("AutoComplete", "AutoCompleteBaseNameTradVol", tbAutoCompleteBaseNameTradVol.Text)
        settings.setValue("AutoComplete", "AutoCompleteBaseNameAggregate", tbAutoCompleteBaseNameAggregate.Text)
        settings.setValue("AutoComplete", "AutoCompleteBaseNameFlexVol", tbAutoCompleteBaseNameFlexVol.Text)
        settings.setValue("AutoComplete", "AutoCompleteBaseNameLUN", tbAutoCompleteBaseNameLUN.Text)
        settings.setValue("AutoComplete", "AutoCompleteBaseNameMetaLUN", tbAutoCompleteBaseNameMetaLUN.Text)

        '************************************************** Calculations
        Dim nComputationalBase As Integer = IIf(rbBase2.Checked, 1024, 1000)
        settings.setValue("Public", "nComputationalBase", nComputationalBase)

        '************************************************** Attempt to save the settings to the file indicated in SynergySettings class
        settings.save()

        '****************************************************************** Close the form
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Disabling a group box also disables every control inside it. The previews are then rebuilt,
    ''' so they clear or refill to match the new state.
    ''' </summary>
    Private Sub cbUseAutoComplete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUseAutoComplete.CheckedChanged
        If cbUseAutoComplete.Checked Then
            gbSuffixes.Enabled = True
            gbBaseNames.Enabled = True
        Else : gbSuffixes.Enabled = False
            gbBaseNames.Enabled = False
        End If
        RefreshAutoCompleteExamples()
    End Sub

    Private Sub cbUseAutoCompleteNumericalSuffix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUseAutoCompleteNumericalSuffix.CheckedChanged
        ' The suffix box is only editable while the numeric suffix is in use. The previews are
        ' rebuilt either way.
        If cbUseAutoCompleteNumericalSuffix.Checked Then tbAutoCompleteNumericalSuffix.Enabled = True Else tbAutoCompleteNumericalSuffix.Enabled = False
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Keystroke filter for the numeric suffix. ENTER, BACKSPACE and DELETE always pass. Otherwise
    ''' the box accepts only digits, and the first one must be 1-9, so a typed suffix cannot start
    ''' with zero. Any other key is swallowed.
    ''' </summary>
    Private Sub tbAutoCompleteNumericalSuffix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteNumericalSuffix.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        ' The length check uses the current text, before the key is added. Once the box holds 256
        ' characters, only the three control keys above get through.
        If Len(tbAutoCompleteNumericalSuffix.Text) < 256 Then
            If Len(tbAutoCompleteNumericalSuffix.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar > Chr(48) And e.KeyChar < Chr(58) Then  '1-9
                    GoTo NOERROR
                End If
            Else
                'we are entering the rest of the characters
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then  '0-9
                    GoTo NOERROR
                End If
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

' NOERROR is the shared exit that lets the key through unchanged. Every accepted case jumps here
' past the line that swallows the key.
NOERROR: Exit Sub
    End Sub

    ''' <summary>
    ''' Clicking the suffix box opens frmEnterNumber with a range of 0 to 9999999. A returned value
    ''' replaces the text, and the resulting TextChanged rebuilds the previews. A result equal to
    ''' Nothing leaves the box unchanged.
    ''' </summary>
    Private Sub tbAutoCompleteNumericalSuffix_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbAutoCompleteNumericalSuffix.MouseClick
        Dim frm As New frmEnterNumber(0, 9999999)

        frm.ShowDialog(Me)

        If (frm.getValue <> Nothing) Then
            Dim nAutoCompleteNumericalSuffix As Integer = frm.getValue
            tbAutoCompleteNumericalSuffix.Text = nAutoCompleteNumericalSuffix
            ' Refresh repaints the whole form so the new suffix and previews are drawn at once.
            Refresh()
        End If

        frm.Close()
        frm.Dispose()
    End Sub

    Private Sub tbAutoCompleteNumericalSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteNumericalSuffix.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Keystroke filter for base names. The first character must be a letter or underscore, and
    ''' later characters may also be digits. For example, "Vol_01" is accepted, while typing "1"
    ''' into an empty box is rejected. The four base-name filters below repeat these rules, so
    ''' change all five together.
    ''' </summary>
    Private Sub tbAutoCompleteBaseNameTradVol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteBaseNameTradVol.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        ' The 256-character cap works as in the suffix filter. At that length only ENTER,
        ' BACKSPACE and DELETE get through.
        If Len(tbAutoCompleteBaseNameTradVol.Text) < 256 Then
            If Len(tbAutoCompleteBaseNameTradVol.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            Else
                'we are entering the rest of the characters
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then GoTo NOERROR '0-9
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

NOERROR: Exit Sub
    End Sub

    Private Sub tbAutoCompleteBaseNameTradVol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteBaseNameTradVol.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Applies the same base-name rules to the aggregate box: a letter or underscore first, then
    ''' letters, digits or underscores.
    ''' </summary>
    Private Sub tbAutoCompleteBaseNameAggregate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteBaseNameAggregate.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        ' The cap and the first-character branch both use the box's current length, as in the
        ' other filters.
        If Len(tbAutoCompleteBaseNameAggregate.Text) < 256 Then
            If Len(tbAutoCompleteBaseNameAggregate.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            Else
                'we are entering the rest of the characters
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then GoTo NOERROR '0-9
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

NOERROR: Exit Sub
    End Sub

    Private Sub tbAutoCompleteBaseNameAggregate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteBaseNameAggregate.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Applies the same base-name rules to the FlexVol box.
    ''' </summary>
    Private Sub tbAutoCompleteBaseNameFlexVol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteBaseNameFlexVol.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        If Len(tbAutoCompleteBaseNameFlexVol.Text) < 256 Then
            If Len(tbAutoCompleteBaseNameFlexVol.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            Else
                'we are entering the rest of the characters
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then GoTo NOERROR '0-9
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

NOERROR: Exit Sub
    End Sub

    Private Sub tbAutoCompleteBaseNameFlexVol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteBaseNameFlexVol.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Applies the same base-name rules to the LUN box.
    ''' </summary>
    Private Sub tbAutoCompleteBaseNameLUN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteBaseNameLUN.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        If Len(tbAutoCompleteBaseNameLUN.Text) < 256 Then
            If Len(tbAutoCompleteBaseNameLUN.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            Else
                'we are entering the rest of the characters
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then GoTo NOERROR '0-9
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR  'a-z
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

NOERROR: Exit Sub
    End Sub

    Private Sub tbAutoCompleteBaseNameLUN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteBaseNameLUN.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' Applies the same base-name rules to the MetaLUN box.
    ''' </summary>
    Private Sub tbAutoCompleteBaseNameMetaLUN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbAutoCompleteBaseNameMetaLUN.KeyPress
        'ENTER
        If e.KeyChar = ControlChars.Cr Then
            GoTo NOERROR
        End If
        'BACKSPACE
        If e.KeyChar = ControlChars.Back Then
            GoTo NOERROR
        End If
        'DELETE
        If e.KeyChar = Chr(127) Then
            GoTo NOERROR
        End If

        If Len(tbAutoCompleteBaseNameMetaLUN.Text) < 256 Then
            If Len(tbAutoCompleteBaseNameMetaLUN.Text) < 1 Then
                'we are entering the first character
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            Else
                'we are entering the rest of the characters
                If e.KeyChar = Chr(95) Then GoTo NOERROR '_
                If e.KeyChar > Chr(47) And e.KeyChar < Chr(58) Then GoTo NOERROR '0-9
                If e.KeyChar > Chr(64) And e.KeyChar < Chr(91) Then GoTo NOERROR  'A-Z
                If e.KeyChar > Chr(96) And e.KeyChar < Chr(123) Then GoTo NOERROR   'a-z
            End If
        End If

        e.KeyChar = ControlChars.NullChar       'skip the character, ie don't enter it
        Exit Sub

NOERROR: Exit Sub
    End Sub

    Private Sub tbAutoCompleteBaseNameMetaLUN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAutoCompleteBaseNameMetaLUN.TextChanged
        RefreshAutoCompleteExamples()
    End Sub

    ''' <summary>
    ''' The picture button opens the same number dialog, with the same range, as clicking the suffix
    ''' box. Keep the two handlers alike.
    ''' </summary>
    Private Sub pbNumericalSuffix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNumericalSuffix.Click
        Dim frm As New frmEnterNumber(0, 9999999)
        frm.ShowDialog(Me)
        If (frm.getValue <> Nothing) Then
            Dim nAutoCompleteNumericalSuffix As Integer = frm.getValue
            tbAutoCompleteNumericalSuffix.Text = nAutoCompleteNumericalSuffix
            Refresh()
        End If
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' A save dialog is used so that a file which does not exist yet can be chosen. OverwritePrompt
    ''' asks for confirmation when the chosen file already exists.
    ''' </summary>
    Private Sub clSetMyPortfolioDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clSetMyPortfolioDefault.Click

        SaveFileDialog1.Title = "Select My Portfolio Default File"
        SaveFileDialog1.Filter = "CLV files (*.clv)|*.clv"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.FileName = tbMyPortfolioDefault.Text
        If (SaveFileDialog1.ShowDialog(Me) = DialogResult.OK) Then
            Dim fileDirectory As String

            ' The directory is everything before the last separator. For example, "C:\Data\p.clv"
            ' gives "C:\Data". The current backup path is split the same way.
            fileDirectory = IO.Path.GetDirectoryName(SaveFileDialog1.FileName.Trim)
            Dim fileBackDirectory As String = IO.Path.GetDirectoryName(tbMyPortfolioBackupDirectory.Text.Trim)

            ' The comparison is a plain, case-sensitive string match. When the two directories
            ' match, the choice is refused and both boxes keep their old values.
            If fileDirectory = fileBackDirectory Then
                MsgBox("Directory Location for Default and Backup file can not be same")
            Else
                tbMyPortfolioDefault.Text = SaveFileDialog1.FileName
                ' After a new default is accepted, the backup name is recomputed from it. Save
                ' later stores both.
                tbMyPortfolioBackupDirectory.Text = frmProjects.Instance.getBackupFileName(tbMyPortfolioDefault.Text)
            End If
        End If

    End Sub

    Private Sub txtproductName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Toggling the checkbox greys or enables the login fields, then rechecks whether Save may be
    ''' pressed.
    ''' </summary>
    Private Sub cbSaveCredentials_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSaveCredentials.CheckedChanged
        enableLoginFields()
        enableButtons()
    End Sub

    ''' <summary>
    ''' Save is enabled when credentials are not being saved. When they are, both the user name and
    ''' the password must contain non-blank text after trimming. For example, a user name of "  "
    ''' keeps Save disabled.
    ''' </summary>
    Private Sub enableButtons()

        Dim saveEnabled As Boolean = False
        Dim checked As Boolean = cbSaveCredentials.Checked

        If checked Then
            If txtUsername.Text.Trim.Length > 0 And txtPassword.Text.Trim.Length > 0 Then
                saveEnabled = True
            End If
        Else
            saveEnabled = True
        End If

        bbSave.Enabled = saveEnabled

    End Sub

    ''' <summary>
    ''' Disabling the fields keeps their text. bbSave_Click ignores that text while the checkbox is
    ''' off.
    ''' </summary>
    Private Sub enableLoginFields()

        Dim checked As Boolean = cbSaveCredentials.Checked

        lblUsername.Enabled = checked
        lblPassword.Enabled = checked
        txtUsername.Enabled = checked
        txtPassword.Enabled = checked

    End Sub

    ''' <summary>
    ''' Builds a plain-text report for support. Each group caption is followed by one line per label
    ''' and value, with a blank line between the system and user groups. The result replaces the
    ''' current clipboard contents.
    ''' </summary>
    Private Sub btnCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToClipboard.Click

        Dim sb As New StringBuilder()

        sb.AppendLine(grpSystemInformation.Text)
        AppendSupportData(lblSynergyVersion, lblSynergyVersionValue, sb)
        AppendSupportData(lblFrameworkVersion, lblFrameworkVersionValue, sb)
        AppendSupportData(lblOperatingSystem, lblOperatingSystemValue, sb)
        AppendSupportData(lblRuntimeVersion, lblRuntimeVersionValue, sb)
        AppendSupportData(lblLanguage, lblLanguageValue, sb)
        AppendSupportData(lblScreenResolution, lblScreenResolutionValue, sb)
        AppendSupportData(lblPhysicalMemory, lblPhysicalMemoryValue, sb)
        AppendSupportData(lblVirtualMemory, lblVirtualMemoryValue, sb)
        AppendSupportData(lblDiskSpace, lblDiskSpaceValue, sb)
        sb.AppendLine()
        sb.AppendLine(grpUserInformation.Text)
        AppendSupportData(lblLoginName, lblLoginNameValue, sb)
        AppendSupportData(lblContextDetected, lblContextDetectedValue, sb)
        AppendSupportData(lblEntitlements, lblEntitlementsValue, sb)
        AppendSupportData(lblEnvironmentData, txtEnvironmentDataValue, sb)

        Clipboard.SetText(sb.ToString)

    End Sub

    ''' <summary>
    ''' Each line is the label text, two spaces, the control's text and a newline. For example,
    ''' "Disk Space:" and "500 GB / 120 GB" give "Disk Space:  500 GB / 120 GB". Multi-line
    ''' environment text is copied as it stands.
    ''' </summary>
    Private Sub AppendSupportData(ByVal lblLabel As Label, ByVal ctrlValue As Control, ByVal sbData As StringBuilder)
        sbData.AppendFormat("{0}  {1}{2}", lblLabel.Text, ctrlValue.Text, System.Environment.NewLine)
    End Sub

    Private Sub btnOnlineSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnlineSupport.Click
        ' Process.Start with an address string passes it to the shell, which opens it in the
        ' default handler.
        System.Diagnostics.Process.Start(strSynergySupportURL)
    End Sub

    Private Sub btnReqEnt_Click(sender As Object, e As EventArgs) Handles btnReqEnt.Click
        ' Sends an entitlement request with a fixed subject and an empty body to REQ_ENT_EMAIL_ID
        ' through MailSender.
        Dim mailSender As New MailSender
        mailSender.sendEmail(REQ_ENT_EMAIL_ID, "Synergy Entitlement Request", "")
    End Sub

    ''' <summary>
    ''' One handler serves both login fields, so the Save button's enabled state follows every edit
    ''' to either box.
    ''' </summary>
    Private Sub handle_TextChanged(sender As Object, e As EventArgs) Handles txtUsername.TextChanged, txtPassword.TextChanged
        enableButtons()
    End Sub


End Class
