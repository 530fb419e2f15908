' Drives the capacity wizard form through its steps the way a user would, starting from the host's
' main window, and checks the numbers its gauges show. Each test runs inside OnUi and reaches
' controls by name through Member. A modal dialog is answered ahead of time: a handler is
' registered under the dialog's title in Dialogs before the click that opens it. The helpers
' openAtCapacityStep and enterCapacity follow the order the wizard needs: open it from the command
' link, step past step 1, then set the capacity through the number dialog that the gauge's click
' handler shows.
Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.plugins.capacityWizard
Imports Dundas.Gauges.WinControl
Imports ICreate.Controls.Bars
Imports Xunit

Public Class CapacityWizardTests

    ''' <summary>
    ''' Reads the number a gauge displays from its numeric indicator named Indicator1; the gauge
    ''' checks in these tests go through it, so their expected values are written as Double.
    ''' </summary>
    Private Shared Function indicator(ByVal frm As Form, ByVal strGauge As String) As Double
        Return CType(Member(frm, strGauge), GaugeContainer).NumericIndicators("Indicator1").Value
    End Function

    ''' <summary>
    ''' The named control is cast to Button, so each cl-prefixed wizard link clicked this way must
    ''' be a Button for PerformClick to reach its handler.
    ''' </summary>
    Private Shared Sub click(ByVal frm As Form, ByVal strLink As String)
        CType(Member(frm, strLink), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The Capacity Modeling link opens the wizard as a tab. Steps 1-6: 10 TB (base 10) on a FAS3140
    ''' with 300 GB FC drives gives 39 data, 6 parity (3 groups of 14+2) and 2 spare disks; the
    ''' report is printed, the result copied to My Portfolio and reopened from there.
    ''' </summary>
    <Fact>
    Public Sub WizardSizesACapacityAndReopensFromMyPortfolio()
        OnUi(Sub()
                 Dim main As frmMainSynergy = OpenMainWindow()
                 ' The wizard's link sits in the cgpnlModeling panel of the main window's command
                 ' bar pane, reached with two nested Member lookups.
                 Dim cgpnl As Control = Member(Member(main, "frmCommandBarPane"), "cgpnlModeling")
                 Dim link As CommandLink = cgpnl.Controls.OfType(Of CommandLink)().Single(Function(c) c.Text = "Capacity Wizard")
                 link.PerformClick()
                 ' Last takes the most recently opened wizard, so another wizard form that is
                 ' still open is not picked instead.
                 Dim frm As frmCapacityWizard = Application.OpenForms.OfType(Of frmCapacityWizard)().Last()
                 Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.Document, frm.DockState)
                 Dim lbl As Label = Member(frm, "lblCapacityWizardStep")
                 Assert.Equal("Step 1 of 6", lbl.Text)

                 click(frm, "clNextStep")
                 ' Base 10 is chosen before the number is entered, so the capacity counts in TB
                 ' rather than TiB.
                 CType(Member(frm, "rbBase10"), RadioButton).Checked = True
                 ' The answer has to exist before gcCapacity_Click raises the Enter Number dialog;
                 ' it sets 9 and presses OK.
                 Dialogs.Answers("Enter Number") = Sub(f)
                                                       CType(f.Controls.Find("nudValue", True)(0), NumericUpDown).Value = 9
                                                       CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                   End Sub
                 ' The gauge's click handler is called directly with the form as sender, and one
                 ' step up from 9 then gives the 10 checked below.
                 Invoke(frm, "gcCapacity_Click", frm, EventArgs.Empty)
                 click(frm, "clCapacityUp")
                 Assert.Equal(10.0, indicator(frm, "gcCapacity"))

                 click(frm, "clNextStep")
                 Dim lbPlatforms As ListBox = Member(frm, "lbPlatforms")
                 ' If the platform is missing, FindStringExact returns -1, which leaves the list
                 ' with no selection and the later steps with no platform.
                 lbPlatforms.SelectedIndex = lbPlatforms.FindStringExact("GaldaLor.FAS3140")
                 Dim lbOS As ListBox = Member(frm, "lbOperatingSystems")
                 ' Selecting the platform fills the operating system list, which must then offer
                 ' ONTAP 7.3.1.
                 Assert.Contains("ONTAP 7.3.1", lbOS.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                 click(frm, "clNextStep")
                 CType(Member(frm, "rbFibreChannelDisk"), RadioButton).Checked = True
                 click(frm, "clNextStep")
                 ' The counts add up: 39 data + 6 parity + 2 spare = 47 total disks.
                 Assert.Equal({39.0, 6.0, 2.0, 47.0}, {indicator(frm, "gcStep5DataDisks"), indicator(frm, "gcStep5ParityDisks"), indicator(frm, "gcStep5SpareDisks"), indicator(frm, "gcStep5TotalDisks")})
                 ' Raw capacity is 47 disks × 0.3 TB = 14.1; it is compared to 6 decimal places
                 ' because the product is a floating-point value.
                 Assert.Equal(47 * 0.3, indicator(frm, "gcStep5Raw"), 6)

                 ' Moving forward to step 6, back, and forward again checks that the step label
                 ' follows navigation both ways.
                 click(frm, "clNextStep")
                 click(frm, "clPreviousStep")
                 Assert.Equal("Step 5 of 6", lbl.Text)
                 click(frm, "clNextStep")
                 Assert.Equal("Step 6 of 6", lbl.Text)
                 Dim strReport As String = Nothing
                 ' The handler copies tbNumbers before it closes the report with Cancel; if the
                 ' report never opens, strReport stays Nothing and the Contains checks fail.
                 Dialogs.Answers("Capacity Wizard: Report") = Sub(f)
                                                                  strReport = f.Controls.Find("tbNumbers", True)(0).Text
                                                                  f.DialogResult = DialogResult.Cancel
                                                              End Sub
                 click(frm, "clPrintResults")
                 Assert.Contains("Total Disks: 47", strReport)
                 ' The system reserve counts all 47 disks, not the 39 data disks.
                 Assert.Contains(" = (((47 * ", strReport)

                 ' The copy link raises a save prompt, so OK is registered for it first.
                 Dialogs.Answer("Save to My Portfolio", DialogResult.OK)
                 click(frm, "clCopyToMyPortfolio")
                 Dim tv As TreeView = Member(frmProjects.Instance, "tvProjects")
                 ' Portfolio entries sit one level below the top nodes, and Last picks the newest
                 ' Capacity Wizard entry when more than one has that text.
                 Dim node As TreeNode = tv.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Last(Function(n) n.Text = "Capacity Wizard")
                 tv.SelectedNode = node
                 ClickMenu(frmProjects.Instance, "btnOpen")
                 Dim reopened As frmCapacityWizard = Application.OpenForms.OfType(Of frmCapacityWizard)().Last()
                 ' Opening the saved entry builds a new wizard form instead of bringing back the
                 ' one that was copied.
                 Assert.NotSame(frm, reopened)
                 ' The reopened wizard comes back at step 5, with its totals and platform, even
                 ' though the copy was made at step 6.
                 Assert.Equal("Step 5 of 6", CType(Member(reopened, "lblCapacityWizardStep"), Label).Text)
                 Assert.Equal(47.0, indicator(reopened, "gcStep5TotalDisks"))
                 Assert.Equal("GaldaLor.FAS3140", CType(Member(reopened, "lbPlatforms"), ListBox).Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' Opens the wizard from its command link and moves to step 2.
    ''' </summary>
    Private Shared Function openAtCapacityStep() As frmCapacityWizard
        Dim main As frmMainSynergy = OpenMainWindow()
        Dim cgpnl As Control = Member(Member(main, "frmCommandBarPane"), "cgpnlModeling")
        cgpnl.Controls.OfType(Of CommandLink)().Single(Function(c) c.Text = "Capacity Wizard").PerformClick()
        Dim frm As frmCapacityWizard = Application.OpenForms.OfType(Of frmCapacityWizard)().Last()
        ' One Next moves from step 1 to step 2, where the capacity gauge and its up and down links
        ' are.
        click(frm, "clNextStep")
        Return frm
    End Function

    Private Shared Sub enterCapacity(ByVal frm As frmCapacityWizard, ByVal n As Integer)
        ' The lambda captures n, so the handler registered by each call enters that call's value.
        Dialogs.Answers("Enter Number") = Sub(f)
                                              CType(f.Controls.Find("nudValue", True)(0), NumericUpDown).Value = n
                                              CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                          End Sub
        Invoke(frm, "gcCapacity_Click", frm, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' 200 TB needs more than the FAS2040's 136 drives with any drive, so it is not listed; on a
    ''' FAS3140 (420 drives) only 1 TB SATA drives stay few enough, so only SATA can be chosen.
    ''' </summary>
    <Fact>
    Public Sub CapacityDecidesWhichPlatformsAndDriveTypesQualify()
        OnUi(Sub()
                 Dim frm As frmCapacityWizard = openAtCapacityStep()
                 CType(Member(frm, "rbBase10"), RadioButton).Checked = True
                 ' 200 TB in base 10, which the summary above says is too much for the smaller
                 ' platform.
                 enterCapacity(frm, 200)
                 click(frm, "clNextStep")
                 Dim lbPlatforms As ListBox = Member(frm, "lbPlatforms")
                 Dim astrPlatforms As String() = lbPlatforms.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
                 Assert.DoesNotContain("GaldaLor.FAS2040", astrPlatforms)
                 lbPlatforms.SelectedIndex = Array.IndexOf(astrPlatforms, "GaldaLor.FAS3140")
                 ' The three radio buttons are checked in the order FC, SAS, SATA; only SATA may
                 ' remain enabled.
                 Assert.Equal({False, False, True}, {"rbFibreChannelDisk", "rbSASDisk", "rbSATADisk"}.Select(Function(rb) CType(Member(frm, rb), RadioButton).Enabled))
                 ' SATA ends up checked even though the test never selects it.
                 Assert.True(CType(Member(frm, "rbSATADisk"), RadioButton).Checked)
             End Sub)
    End Sub

    ''' <summary>
    ''' 1 TiB (base 2: 1.1 TB) on 300 GB FC drives fills one RAID group of 14; on the clustered
    ''' FAS3140HA that group gets double parity: 5 data, 4 parity, 1 spare.
    ''' </summary>
    <Fact>
    Public Sub ClusteredPlatformWithOneRaidGroupGetsDoubleParity()
        OnUi(Sub()
                 Dim frm As frmCapacityWizard = openAtCapacityStep()
                 CType(Member(frm, "rbBase10"), RadioButton).Checked = True
                 ' The unit label follows the base: TB for base 10, TiB for base 2.
                 Assert.Equal("TB", CType(Member(frm, "Label2"), Label).Text)
                 CType(Member(frm, "rbBase2"), RadioButton).Checked = True
                 Assert.Equal("TiB", CType(Member(frm, "Label2"), Label).Text)
                 ' 1 is entered after base 2 is chosen, so it means 1 TiB.
                 enterCapacity(frm, 1)
                 click(frm, "clNextStep")
                 Dim lbPlatforms As ListBox = Member(frm, "lbPlatforms")
                 lbPlatforms.SelectedIndex = lbPlatforms.FindStringExact("GaldaLor.FAS3140HA")
                 click(frm, "clNextStep")
                 CType(Member(frm, "rbFibreChannelDisk"), RadioButton).Checked = True
                 click(frm, "clNextStep")
                 ' 5 data + 4 parity + 1 spare = 10 total disks.
                 Assert.Equal({5.0, 4.0, 1.0, 10.0}, {indicator(frm, "gcStep5DataDisks"), indicator(frm, "gcStep5ParityDisks"), indicator(frm, "gcStep5SpareDisks"), indicator(frm, "gcStep5TotalDisks")})
             End Sub)
    End Sub

    ''' <summary>
    ''' The capacity stays between 1 and the gauge's 1000: the down link stops at 1, the up link at
    ''' 1000, and a cancelled number dialog changes nothing.
    ''' </summary>
    <Fact>
    Public Sub CapacityStaysBetweenOneAndTheGaugeMaximum()
        OnUi(Sub()
                 Dim frm As frmCapacityWizard = openAtCapacityStep()
                 ' Stepping down from the starting capacity stops at 1, the lower bound.
                 click(frm, "clCapacityDown")
                 Assert.Equal(1.0, indicator(frm, "gcCapacity"))
                 enterCapacity(frm, 1000)
                 ' At 1000, the up link leaves the value at the gauge maximum.
                 click(frm, "clCapacityUp")
                 Assert.Equal(1000.0, indicator(frm, "gcCapacity"))
                 ' Cancelling the number dialog must leave the 1000 set before it untouched.
                 Dialogs.Answer("Enter Number", DialogResult.Cancel)
                 Invoke(frm, "gcCapacity_Click", frm, EventArgs.Empty)
                 Assert.Equal(1000.0, indicator(frm, "gcCapacity"))
             End Sub)
    End Sub

End Class
