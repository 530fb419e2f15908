#Region "Imports"

Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports ICreate.Controls.Bars
Imports Dundas.Gauges.WinControl
Imports Dundas.Charting.WinControl
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.synergyCommonForms
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdalor.pelnevan.synergy.db
#End Region
Partial Public Class frmCapacityWizard
    Inherits SynergyForm

#Region "Declarations"

    Private lastPortfolioItemName As String
    Private lastBase2Checked As Boolean
    Private printForm As New frmCapacityWizardPrint


#End Region

#Region "Initializations"
    ''' <summary>
    ''' Passes the plugin and the optional portfolio source straight to SynergyForm; all control
    ''' setup happens in the initializeForm override, not here.
    ''' </summary>
    Public Sub New(ByVal plugin As SynergyPlugin, Optional ByVal mpSource As MyPortfolioDataRootNode = Nothing)

        MyBase.New(plugin, mpSource)

    End Sub
    ''' <summary>
    ''' The order here matters: the unit strings must be set before Populate_Controls, because
    ''' the Step 5 tooltip text is built from sT at that moment and is not rebuilt if sT changes
    ''' later.
    ''' </summary>
    Protected Overrides Sub initializeForm()

        db = LoadDataManagerBasics()
        isInitialized = False
        sG = "GB"
        sT = "TB"
        sM = "MB"
        lastCapacityRequestedVisible = False

        InitializeComponent()
        Populate_Controls()

        ' Starts on step 1; the screen itself is drawn later, from the Load handler.
        CapacityWizardStep = 1

        ' Hides the tab headers, so the user can only move between pages with the Previous and
        ' Next links, which keep the step number and the selected tab in agreement.
        TabControl1.ShowTabs = False

        isInitialized = True

    End Sub


    ''' <summary>
    ''' Runs after initializeForm, once the designer images exist, and draws the first step.
    ''' </summary>
    Private Sub frmCapacityWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Keeps the check mark and warning images in fields so other code can reuse them
        ' without loading them again.
        imgCheckbox = lblYourChoicesCheckMarkCapacityRequested.Image
        imgWarning = pbNoPlatformFoundWarning.Image

        lblYourChoicesCheckMarkCapacityRequested.InitialImage = imgCheckbox

        ' Draws step 1: the tab, the summary rows and which navigation links are enabled.
        UpdateCapacityWizardScreen()

        pbMagicWand.Focus()

    End Sub

    ''' <summary>
    ''' Sets the defaults and help text once; it runs only from initializeForm, after
    ''' InitializeComponent has created the controls.
    ''' </summary>
    Private Sub Populate_Controls()

        ' One drive type and one drive mix are preselected, so when steps 5 and 6 copy the
        ' checked option into the summary, each group always has a checked button to copy.
        rbFibreChannelDisk.Checked = True
        rbLotsofDisks.Checked = True

        ' The linear gauge covers 0 to 1000, matching the 1 to 1000 range in the Step 2 help,
        ' and its pointer starts at 1.
        gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = 1
        gcLinearCapacity.LinearGauges("GalleryGauge").Scales("Default").Minimum = 0
        gcLinearCapacity.LinearGauges("GalleryGauge").Scales("Default").Maximum = 1000

        ' An interactive pointer lets the user drag the value; a snapping interval of 1 keeps
        ' the value a whole number, so dragging from 41 ends on 42, not 41.7.
        gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Interactive = True
        gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").SnappingEnabled = True
        gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").SnappingInterval = 1

        ' The numeric display starts at 1; step 3 later reads the requested capacity from this
        ' indicator, not from the linear gauge.
        gcCapacity.NumericIndicators("Indicator1").Value = 1

        ' Each help icon gets fixed tooltip text here; none of it is rebuilt later, so text
        ' that depends on user choices cannot appear in these tips.
        ToolTip1.SetToolTip(pbStep1Help1, _
                            "To proceed to the next step in this wizard," & Environment.NewLine & _
                            "click on the green right arrow at the bottom" & Environment.NewLine & _
                            "of this form labeled 'Next Step'.")

        ToolTip1.SetToolTip(pbStep2Help1, _
                            "Enter a whole number between 1 and 1000" & Environment.NewLine & _
                            "that represents the amount of usable capacity" & Environment.NewLine & _
                            "you will need. This can be expressed in terabytes (TB)" & Environment.NewLine & _
                            "or tebibytes (TiB)." & Environment.NewLine & Environment.NewLine & _
                            "You can enter this value directly by clicking" & Environment.NewLine & _
                            "on the digital display, or by dragging the green" & Environment.NewLine & _
                            "index arrow left and right, or clicking on the" & Environment.NewLine & _
                            "blue up and down arrows.")

        ToolTip1.SetToolTip(pbStep3Help1, _
                           "Now the fun stuff." & Environment.NewLine & Environment.NewLine & _
                           "The list below represents only platforms that" & Environment.NewLine & _
                           "can address the amount of usable capacity you" & Environment.NewLine & _
                           "specified in Step 2." & Environment.NewLine & Environment.NewLine & _
                           "Select one platform from the list.")

        ' Warning shown when no platform in the list can address the requested capacity; the
        ' text sends the user back to Step 2.
        ToolTip1.SetToolTip(pbNoPlatformFoundWarning, _
                           "No platforms were found that are able to address" & Environment.NewLine & _
                           "the capacity you specified in Step 2.  Click the" & Environment.NewLine & _
                           "green left arrow at the bollom of this form" & Environment.NewLine & _
                           "labeled 'Previous Step' to go back and reduce" & Environment.NewLine & _
                           "the amount of capacity.")

        ' Warning for the case where the chosen capacity, platform and operating system leave
        ' no usable disk drive; the text suggests another OS version first.
        ToolTip1.SetToolTip(pbNoDiskDrivesFoundWarning, _
                           "No disk drives were found that are able to address" & Environment.NewLine & _
                           "the capacity, platform and OS combination.  You may" & Environment.NewLine & _
                           "be able to correct this by selecting a different" & Environment.NewLine & _
                           "version of operating system.  If that does not work," & Environment.NewLine & _
                           "click the green left arrow to revise your choices.")

        ToolTip1.SetToolTip(pbStep4Help1, _
                            "Let's fine tune your configuration." & Environment.NewLine & Environment.NewLine & _
                            "There are three major categories of disk drives" & Environment.NewLine & _
                            "supported by Synergy.  Each category has unique" & Environment.NewLine & _
                            "qualities and characteristics.  Broadly speaking," & Environment.NewLine & _
                            "they differ from each other by price and performance." & Environment.NewLine & Environment.NewLine & _
                            "Fibre Channel Disk is generally faster but more expensive." & Environment.NewLine & Environment.NewLine & _
                            "SAS and SATA Disk are available in larger capacities but." & Environment.NewLine & _
                            "may be slower.  As a concession for speed, they are" & Environment.NewLine & _
                            "potentially less expensive." & Environment.NewLine & Environment.NewLine & _
                             "Select one drive type.")

        ToolTip1.SetToolTip(pbStep4Help2, _
                            "We now need to specify general performance requirements." & Environment.NewLine & Environment.NewLine & _
                            "While not always true, it is generally understood that" & Environment.NewLine & _
                            "a higher quantity of disk drives provides more performance" & Environment.NewLine & _
                            "or I/Os for the same amount of capacity as compared to" & Environment.NewLine & _
                            "fewer high capacity drives." & Environment.NewLine & Environment.NewLine & _
                            "Conversly, fewer disk drives, of a higher capacity, can be" & Environment.NewLine & _
                            "a financially economical way to build a configuration." & Environment.NewLine & _
                            "You need to balance this decision with your specific" & Environment.NewLine & _
                            "business requirements." & Environment.NewLine & Environment.NewLine & _
                            "When in doubt, ask your Storage Administrator or" & Environment.NewLine & _
                            "qualified GaldaLor Systems Engineer." & Environment.NewLine & Environment.NewLine & _
                            "Select your prefered drive characteristic.")

        ' This tip reads sT when Populate_Controls runs, so the unit shown in it is fixed from
        ' then on.
        ToolTip1.SetToolTip(pbStep5Help1, _
                            "Alright!  You did it." & Environment.NewLine & Environment.NewLine & _
                            "There are two areas to focus in on." & Environment.NewLine & Environment.NewLine & _
                            "Make note of both 'Total Disks' and 'Net Usable'." & Environment.NewLine & Environment.NewLine & _
                            "The 'Total Disks' value represents the combined total" & Environment.NewLine & _
                            "of 'Parity Disks', 'Data Disks', and 'Spare Disks'." & Environment.NewLine & _
                            "This is the number of disks required to support the" & Environment.NewLine & _
                            "capacity requested back at Step 2." & Environment.NewLine & Environment.NewLine & _
                            "The 'Net Usable' value represents the amount of capacity" & Environment.NewLine & _
                            "expressed in Terrabytes (" & sT & ") that is either equal to or." & Environment.NewLine & _
                            "greater than the amount of capacity requested back at Step 2." & Environment.NewLine & _
                            "It is completely normal that the 'Raw' value is larger than the" & Environment.NewLine & _
                            "'Net Usable'.  The margin between those two values is usually" & Environment.NewLine & _
                            "attributable to right sizing and data protection.")

        ' The conversion in this tip divides by 1024 cubed; for example, 1000 GB in base 10 is
        ' 1,000,000,000,000 bytes, and dividing by 1,073,741,824 gives about 931.32 GB in base
        ' 2.
        ToolTip1.SetToolTip(pbStep5Help2, _
                            "Synergy uses the following simple formula to convert from Base 10 to Base 2:" & Environment.NewLine & _
                            Environment.NewLine & "Base 2 Capacity GB = (Base 10 Capacity GB) * 1000000000) / 1073741824" & Environment.NewLine & Environment.NewLine & _
                            "1073741824 = 1024 * 1024 * 1024" & Environment.NewLine & Environment.NewLine & _
                            "For further reading on this topic, check out these web sites:" & Environment.NewLine & _
                            "http://en.wikipedia.org/wiki/Binary_numeral_system" & Environment.NewLine & _
                            "http://www.diskview.com/disk-size-discrepancy.htm" & Environment.NewLine & _
                            "http://www.wiebetech.com/whitepapers/BillionEqualBillion.pdf" _
                           )

        ' Describes the three choices on the last step; only the print choice is enabled by
        ' code in this form, in step 6 of UpdateCapacityWizardScreen.
        ToolTip1.SetToolTip(pbStep6Help1, _
                            "For maximum flexibility choose 'Paste into the Advanced Capacity Visualizer'." & Environment.NewLine & _
                            "From there, you can save the results for future viewing in 'My Portfolio'." & Environment.NewLine & Environment.NewLine & _
                            "'Print Results' simply prints the results shown in Step 5." & Environment.NewLine & Environment.NewLine & _
                            "The last choice, 'Nothing - Discard Results', does just that.  Choosing this" & Environment.NewLine & _
                            "abandons the results and exits the wizard.")


    End Sub

    Private Sub frmCapacityWizard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Goes back one step unless already on step 1; the step being left is saved first, so
    ''' CapacityWizardPreviousStep always holds the step the user came from.
    ''' </summary>
    Private Sub clPreviousStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clPreviousStep.Click

        If (CapacityWizardStep > 1) Then

            CapacityWizardPreviousStep = CapacityWizardStep
            CapacityWizardStep = CapacityWizardStep - 1

            ' Redraws the whole screen for the new step; tab, summary and link states are all
            ' derived from CapacityWizardStep alone.
            UpdateCapacityWizardScreen()

        End If

    End Sub

    ''' <summary>
    ''' Goes forward one step up to step 6, the last step; a click on step 6 changes nothing,
    ''' and step 6 also disables this link.
    ''' </summary>
    Private Sub clNextStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clNextStep.Click

        If (CapacityWizardStep < 6) Then

            CapacityWizardPreviousStep = CapacityWizardStep
            CapacityWizardStep = CapacityWizardStep + 1

            UpdateCapacityWizardScreen()

        End If


    End Sub

    ''' <summary>
    ''' Passes the same sender and event args on to lbPlatforms_SelectedIndexChangedDmb, which
    ''' handles the platform selection.
    ''' </summary>
    Private Sub lbPlatforms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPlatforms.SelectedIndexChanged

        lbPlatforms_SelectedIndexChangedDmb(sender, e)

    End Sub

#End Region

#Region "Delegates"
    ''' <summary>
    ''' The single place that turns CapacityWizardStep into what the user sees: it resets the
    ''' links, sets the summary rows from the step number, selects the matching tab, and then
    ''' applies the step's own rules in the Select Case.
    ''' </summary>
    Private Sub UpdateCapacityWizardScreen()

        lblCapacityWizardStep.Text = "Step " & CapacityWizardStep & " of 6"

        ' Both links start disabled; each case enables only the ones its step allows, so for a
        ' step outside 1 to 6 (Case Else) both stay disabled.
        clPreviousStep.Enabled = False
        clNextStep.Enabled = False

        ' Focus is moved to pbMagicWand before controls are enabled or disabled below.
        pbMagicWand.Focus()

        ' All step group boxes stay visible; the hidden tab headers and tab selection decide
        ' which page the user actually sees.
        gbStep1.Visible = True
        gbStep2.Visible = True
        gbStep3.Visible = True
        gbStep4.Visible = True
        gbStep5.Visible = True
        gbStep6.Visible = True


        ' Summary rows appear only for steps already finished: capacity after step 2, platform
        ' and OS after step 3, drive type and mix after step 4, net usable after step 5. On
        ' step 4, for example, the capacity and platform rows show and the other two rows are
        ' hidden.
        lblYourChoicesCheckMarkCapacityRequested.Visible = CapacityWizardStep > 2
        lblYourChoicesCapacityRequested.Visible = CapacityWizardStep > 2
        lastCapacityRequestedVisible = CapacityWizardStep > 2
        lblCapacity.Visible = CapacityWizardStep > 2

        lblYourChoicesCheckMarkPlatformSelected.Visible = CapacityWizardStep > 3
        lblYourChoicesPlatformSelected.Visible = CapacityWizardStep > 3
        lblPlatform.Visible = CapacityWizardStep > 3
        lblOperatingSystem.Visible = CapacityWizardStep > 3

        lblYourChoicesCheckMarkDiskDriveTypeSelected.Visible = CapacityWizardStep > 4
        lblYourChoicesDiskDriveTypeSelected.Visible = CapacityWizardStep > 4
        lblDiskDriveType.Visible = CapacityWizardStep > 4
        lblDiskDriveMix.Visible = CapacityWizardStep > 4

        lblYourChoicesCheckMarkNetUsable.Visible = CapacityWizardStep > 5
        lblYourChoicesNetUsable.Visible = CapacityWizardStep > 5
        lblNetUsable.Visible = CapacityWizardStep > 5


        ' Steps are numbered from 1 and tabs from 0, so step 3 selects tab index 2; the range
        ' check keeps SelectTab from getting an index outside the tab collection.
        If CapacityWizardStep > 0 And CapacityWizardStep <= TabControl1.TabCount Then
            TabControl1.SelectTab(CapacityWizardStep - 1)
        End If

        Select Case CapacityWizardStep

            ' First page: nothing to go back to, and printing is off because nothing has been
            ' calculated yet.
            Case 1

                clPreviousStep.Enabled = False
                clNextStep.Enabled = True

                gbStep1.Enabled = True
                gbStep1.Visible = True

                clPrintResults.Enabled = False

            Case 2

                ' The platform list is refilled on entering step 2, and again on step 3 after
                ' the capacity has been confirmed.
                PopulatePlatformList()

                clPreviousStep.Enabled = True
                clNextStep.Enabled = True

                gbStep2.Enabled = True
                gbStep2.Visible = True

                ' Printing is enabled only in Case 6; every other step turns it off, so going
                ' back from step 6 disables it again.
                clPrintResults.Enabled = False


            Case 3

                ' Copies the requested capacity into the summary from the numeric indicator,
                ' plus the unit suffix; a value of 250 shows as "250 TB".
                lblCapacity.Text = gcCapacity.NumericIndicators("Indicator1").Value & " " & sT

                ' Sets the capacity row on explicitly, together with its tracking flag, in the
                ' same way as the threshold rule above.
                lblYourChoicesCheckMarkCapacityRequested.Visible = True
                lblYourChoicesCapacityRequested.Visible = True
                lastCapacityRequestedVisible = True
                lblCapacity.Visible = True

                ' Filled again for the capacity just confirmed, so the list matches what Step
                ' 3's help describes: only platforms that can address that capacity.
                PopulatePlatformList()

                clPreviousStep.Enabled = True


                gbStep3.Enabled = True
                gbStep3.Visible = True

                clPrintResults.Enabled = False

            ' The chosen platform and operating system are copied from the two list boxes'
            ' current text into the summary before the drive-type page is shown.
            Case 4

                lblYourChoicesCheckMarkCapacityRequested.Visible = True
                lblYourChoicesCapacityRequested.Visible = True
                lastCapacityRequestedVisible = True
                lblCapacity.Visible = True

                ' If nothing is selected in a list, the summary shows whatever Text that list
                ' box reports.
                lblPlatform.Text = lbPlatforms.Text
                lblOperatingSystem.Text = lbOperatingSystems.Text

                lblYourChoicesCheckMarkPlatformSelected.Visible = True
                lblYourChoicesPlatformSelected.Visible = True
                lblPlatform.Visible = True
                lblOperatingSystem.Visible = True


                clPreviousStep.Enabled = True
                clNextStep.Enabled = True

                gbStep4.Enabled = True
                gbStep4.Visible = True

                clPrintResults.Enabled = False

            ' Entering the results page copies the drive choices into the summary and then
            ' works out the configuration.
            Case 5

                lblYourChoicesCheckMarkCapacityRequested.Visible = True
                lblYourChoicesCapacityRequested.Visible = True
                lastCapacityRequestedVisible = True
                lblCapacity.Visible = True

                lblYourChoicesCheckMarkPlatformSelected.Visible = True
                lblYourChoicesPlatformSelected.Visible = True
                lblPlatform.Visible = True
                lblOperatingSystem.Visible = True

                ' Only the first checked drive-type button is copied; if none were checked the
                ' label would keep its old text, which the defaults set in Populate_Controls
                ' prevent.
                If rbFibreChannelDisk.Checked Then
                    lblDiskDriveType.Text = rbFibreChannelDisk.Text
                ElseIf rbSASDisk.Checked Then
                    lblDiskDriveType.Text = rbSASDisk.Text
                ElseIf rbSATADisk.Checked Then
                    lblDiskDriveType.Text = rbSATADisk.Text
                End If

                If rbLotsofDisks.Checked Then
                    lblDiskDriveMix.Text = rbLotsofDisks.Text
                ElseIf rbHigherCapacityDisks.Checked Then
                    lblDiskDriveMix.Text = rbHigherCapacityDisks.Text
                End If

                ' Runs before Recalculate, so any state it sets from the chosen drive type is
                ' in place when the result is computed.
                UpdateSelectedDriveType()

                ' The result is computed each time step 5 is entered, so changes made on
                ' earlier steps are always reflected when the user comes forward again.
                Recalculate()


                clPreviousStep.Enabled = True
                clNextStep.Enabled = True

                gbStep5.Enabled = True
                gbStep5.Visible = True

                clPrintResults.Enabled = False

            ' Last step: every summary row is shown, the result is computed again, Next is
            ' disabled because there is no step 7, and printing becomes available.
            Case 6

                lblYourChoicesCheckMarkCapacityRequested.Visible = True
                lblYourChoicesCapacityRequested.Visible = True
                lastCapacityRequestedVisible = True
                lblCapacity.Visible = True

                lblYourChoicesCheckMarkPlatformSelected.Visible = True
                lblYourChoicesPlatformSelected.Visible = True
                lblPlatform.Visible = True
                lblOperatingSystem.Visible = True

                ' Copies the drive type and mix again, so the summary is right even though
                ' step 6 can only be reached from step 5.
                If rbFibreChannelDisk.Checked Then
                    lblDiskDriveType.Text = rbFibreChannelDisk.Text
                ElseIf rbSASDisk.Checked Then
                    lblDiskDriveType.Text = rbSASDisk.Text
                ElseIf rbSATADisk.Checked Then
                    lblDiskDriveType.Text = rbSATADisk.Text
                End If

                If rbLotsofDisks.Checked Then
                    lblDiskDriveMix.Text = rbLotsofDisks.Text
                ElseIf rbHigherCapacityDisks.Checked Then
                    lblDiskDriveMix.Text = rbHigherCapacityDisks.Text
                End If

                lblYourChoicesCheckMarkDiskDriveTypeSelected.Visible = True
                lblYourChoicesDiskDriveTypeSelected.Visible = True
                lblDiskDriveType.Visible = True
                lblDiskDriveMix.Visible = True

                lblYourChoicesCheckMarkNetUsable.Visible = True
                lblYourChoicesNetUsable.Visible = True
                lblNetUsable.Visible = True

                ' These rows were already made visible earlier in this case; setting them
                ' again has no further effect.
                lblYourChoicesCheckMarkCapacityRequested.Visible = True
                lblYourChoicesCapacityRequested.Visible = True
                lastCapacityRequestedVisible = True
                lblCapacity.Visible = True
                lblYourChoicesCheckMarkPlatformSelected.Visible = True
                lblYourChoicesPlatformSelected.Visible = True
                lblPlatform.Visible = True
                lblYourChoicesCheckMarkDiskDriveTypeSelected.Visible = True
                lblYourChoicesDiskDriveTypeSelected.Visible = True
                lblDiskDriveType.Visible = True
                lblDiskDriveMix.Visible = True

                ' Computes again on entering step 6, so what is printed matches the current
                ' choices and not only the last step-5 calculation.
                Recalculate()

                clPreviousStep.Enabled = True
                ' Next is turned off on the final step; clNextStep_Click also refuses to go
                ' past step 6.
                clNextStep.Enabled = False

                gbStep6.Enabled = True
                gbStep6.Visible = True

                clPrintResults.Enabled = True


            ' Any other step number leaves both links disabled from the reset at the top, and
            ' no group is enabled.
            Case Else

        End Select

        ' Focus goes back to pbMagicWand after the changes, so it ends on the same control
        ' whichever controls this step enabled or disabled.
        pbMagicWand.Focus()


    End Sub

#End Region

End Class
