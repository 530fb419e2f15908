' Checks that the Options dialog writes its choices to the settings file and that its support tab
' reports system and user details. The dialog is answered from a handler that is registered before
' the menu click opens it. That handler fills the fields, copies the support labels and presses
' Save All. After the dialog closes, the settings are reloaded and each stored value is compared
' with what was entered.
Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.common
Imports Xunit

Public Class OptionsTests

    <Fact>
    Public Sub OptionsAreKeptInSettingsFileAndSupportTabShowsSystemAndUser()
        OnUi(Sub()
                 Dim frm As Form = OpenMainWindow()
                 Dim support As New Dictionary(Of String, String)
                 Dialogs.Answers("Options") = Sub(f)
                                                  ' Searches nested controls by name and takes the
                                                  ' first match; it returns Object, so the property
                                                  ' accesses below are late-bound.
                                                  Dim c As Func(Of String, Object) = Function(n) f.Controls.Find(n, True)(0)
                                                  c("cbShowTips").Checked = False
                                                  c("cbShowNews").Checked = False
                                                  ' The spin box value 7 is read back later as the
                                                  ' string "7", while the suffix text "3" comes back
                                                  ' as the number 3, so each key keeps its own stored
                                                  ' type.
                                                  c("NumericUpDown_AutoSaveValue").Value = 7
                                                  c("tbAutoCompleteBaseNameLUN").Text = "Lun"
                                                  c("tbAutoCompleteNumericalSuffix").Text = "3"
                                                  c("cbSaveCredentials").Checked = True
                                                  c("txtUsername").Text = "alice"
                                                  c("txtPassword").Text = "synergy"
                                                  c("rbBase10").Checked = True
                                                  ' These labels are read inside the handler because
                                                  ' the dialog is gone once Save All is pressed.
                                                  For Each strName As String In {"lblOperatingSystemValue", "lblRuntimeVersionValue", "lblPhysicalMemoryValue", "lblEntitlementsValue", "lblMetricCoreFrameworkTotalLaunches"}
                                                      support(strName) = c(strName).Text
                                                  Next
                                                  CType(c("ButtonBar1"), Control).Controls.OfType(Of Button)().First(Function(b) b.Text = "Save All").PerformClick()
                                              End Sub
                 ClickMenu(frm, "OptionsToolStripMenuItem")

                 Dim ss As SynergySettings = SynergySettings.Instance
                 ' Reloading makes the assertions check what reached the file rather than what is
                 ' held in memory.
                 ss.load()
                 Assert.Equal(False, ss.getValue("Startup", "bShowTips"))
                 Assert.Equal(False, ss.getValue("Startup", "bShowNews"))
                 Assert.Equal("7", ss.getValue("MyPortfolio", "AutoSaveBackupFileInterval"))
                 Assert.Equal("Lun", ss.getValue("AutoComplete", "AutoCompleteBaseNameLUN"))
                 Assert.Equal(3, ss.getValue("AutoComplete", "nAutoCompleteNumericalSuffix"))
                 Assert.Equal(True, ss.getValue("Authentication", "bSaveCredentials"))
                 ' The username is stored encrypted, so it is compared after decryption.
                 Assert.Equal("alice", Crypto.Instance.decryptIniValue(ss.getValue("Authentication", "strUsername")))
                 ' Selecting rbBase10 is expected to store 1000 as the computational base.
                 Assert.Equal(1000, ss.getValue("Public", "nComputationalBase"))

                 Assert.Equal(Environment.Version.ToString(), support("lblRuntimeVersionValue"))
                 Assert.NotEmpty(support("lblOperatingSystemValue"))
                 Assert.EndsWith(" MB", support("lblPhysicalMemoryValue"))
                 Assert.Contains("synergy_base", support("lblEntitlementsValue"))
                 ' The launch counter shown on the support tab must equal the stored metric,
                 ' converted to text.
                 Assert.Equal(CStr(ss.getValue("Metrics", "nMetricCoreFrameworkTotalLaunches")), support("lblMetricCoreFrameworkTotalLaunches"))
             End Sub)
    End Sub

End Class
