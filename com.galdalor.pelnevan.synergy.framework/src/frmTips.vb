Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports ICreate.Controls.Bars

''' <summary>
''' Welcome form whose buttons each either open the portfolio or start a plug-in looked up by ID,
''' then close the form.
''' </summary>
Public Class frmTips
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    ''' <summary>
    ''' Every label has exactly three lines, padded with a space where text runs out, so all buttons
    ''' are the same text height; "My Portfolio" becomes "My Portfolio", " ", " ".
    ''' </summary>
    Private Const MyPortfolioLabel As String = "My Portfolio" & vbCrLf & " " & vbCrLf & " "
    Private Const QuickPlatformSelectorLabel As String = "Quick" & vbCrLf & "Platform" & vbCrLf & "Selector"
    Private Const AdHocLabel As String = "Ad Hoc" & vbCrLf & "Capacity" & vbCrLf & "Visualizer"
    Private Const StorageDesignStudioLabel As String = "Storage" & vbCrLf & "Design" & vbCrLf & "Studio"
    Private Const StorageEfficiencyLabel As String = "Storage" & vbCrLf & "Efficiency" & vbCrLf & "Proposer"
    Private Const GreenVisualizerLabel As String = "Green" & vbCrLf & "Visualizer" & vbCrLf & " "
    Private Const HardwareUniverseLabel As String = "Hardware" & vbCrLf & "Universe" & vbCrLf & "Viewer"

    ''' <summary>
    ''' Tooltip texts are assigned in the Load handler, so a button whose plug-in is not found still
    ''' shows its tooltip.
    ''' </summary>
    Private Const MyPortfolioTooltip As String = "My Portfolio is your personal centralized collection of projects and solutions. " & vbCrLf & _
    "Store all of your solutions in one convenient place. Collaborate with other GaldaLor Synergy users."
    Private Const QuickPlatformSelectorTooltip As String = "The Quick Platform Selector replaces Capacity Wizard as the entry level capacity sizing tool. " & vbCrLf & _
    "As a second generation plug-in, Quick Platform Selector streamlines quick capacity modeling to one screen."
    Private Const AdHocTooltip As String = "The original plug-in for GaldaLor Synergy is still popular for users looking for rapid capacity modeling and detailed provisioning breakdowns. " & vbCrLf & _
    "Ad Hoc Capacity Visualizer is perfect for users looking for more detail than Capacity Wizard or Quick Platform Selector. " & vbCrLf & _
    "It sacrifices the rich granularity of Storage Design Studio in order to strike a nice balance between speed and detail."
    Private Const StorageDesignStudioTooltip As String = "Storage Design Studio is the premier plug-in within GaldaLor Synergy. " & vbCrLf & _
    "It offers the most comprehensive level of detail when performing capacity modeling and storage provisioning. " & vbCrLf & _
    "It allows users to generate Visio diagrams, command –line scripts, and Word documents."
    Private Const StorageEfficiencyTooltip As String = "The Storage Efficiency plug-in was designed from the ground up to reconcile with RISE. " & vbCrLf & _
    "It is the official storage efficiency plug-in in GaldaLor Synergy and is endorsed by the GaldaLor Storage Efficiency committee. " & vbCrLf & _
    "Users can add multiple workloads, sites, and storage pools. " & vbCrLf & _
    "The plug-in boasts are broad set of report outputs with finely detailed graphs."
    Private Const GreenVisualizerTooltip As String = "Green Visualizer traces its heritage to Rack Advisor. " & vbCrLf & _
    "It is a tool used to calculate power, weight, space, and cost given a selected stack of equipment in a specified rack. " & vbCrLf & _
    "Using this tool, it’s easy to identify when an additional rack is necessary and provide customers with energy and OPEX costs."
    Private Const HardwareUniverseTooltip As String = "The Hardware Universe Viewer is the ultimate GaldaLor reference. " & vbCrLf & _
    "It allows you to view the most current version of GaldaLor technical specifications as convenient 8 ½"" x 11"" high resolution images. " & vbCrLf & _
    "You can also print out these reference sheets."

    Public Sub New()
        MyBase.New(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The designer's InitializeComponent runs from this override rather than from New; the Load
    ''' handler below needs the controls it creates, so it must have run first.
    ''' </summary>
    Protected Overrides Sub initializeForm()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Makes the focus and scroll reset in the Shown handler happen only on the first Shown event.
    ''' </summary>
    Dim shownOnce As Boolean = False

    Private Sub frmTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Button positions are fixed by the designer grid, with links 1 to 5 in the bottom row and
        ' 6 beside the portfolio button in the top row; these calls decide which plug-in each
        ' position launches.
        ConfigureCommandLink(PluginCommandLink1, "GaldaLor.Synergy.QuickPlatformSelector", QuickPlatformSelectorLabel, QuickPlatformSelectorTooltip)
        ConfigureCommandLink(PluginCommandLink2, "com.galdalor.sepo.synergy.AdHocCapacityVisualizerPlugin", AdHocLabel, AdHocTooltip)
        ConfigureCommandLink(PluginCommandLink3, "com.galdalor.ngs.StroageDesignStudio", StorageDesignStudioLabel, StorageDesignStudioTooltip)
        ConfigureCommandLink(PluginCommandLink4, "GaldaLor.Synergy.EfficiencyPlugin", StorageEfficiencyLabel, StorageEfficiencyTooltip)
        ConfigureCommandLink(PluginCommandLink5, "com.galdalor.sepo.synergy.GreenVisualizerPlugin", GreenVisualizerLabel, GreenVisualizerTooltip)
        ConfigureCommandLink(PluginCommandLink6, "com.galdalor.ngs.HardwareUniverse", HardwareUniverseLabel, HardwareUniverseTooltip)

        ' The portfolio button has no plug-in behind it, so only its text and tooltip are set, and
        ' its click goes through its own handler.
        clMyPortfolio.Text = MyPortfolioLabel

        ToolTip1.SetToolTip(clMyPortfolio, MyPortfolioTooltip)
    End Sub

    Private Sub frmTips_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not shownOnce Then
            shownOnce = True
            ' Focus goes to the portfolio button first; the scroll positions are reset after that,
            ' because moving focus can scroll the form.
            clMyPortfolio.Focus()
            'do this twice in an attempt to ensure things are set correctly
            '.net *must* be setting these values any time the form is shown.  Once the commandlinks take the focus, the code
            'below has no affect.  Note that the first time it's (probably) getting set due to the focus being set on the
            'command link, that caue this entire mess.
            HorizontalScroll.Value = 0
            HorizontalScroll.Value = 0
            ' Resetting to 0 shows the top-left of the 727x539 scroll area set by
            ' AutoScrollMinSize.
            VerticalScroll.Value = 0
            VerticalScroll.Value = 0
        End If
    End Sub

    Private Sub clMyPortfolio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clMyPortfolio.Click
        ' Passes Nothing to ShowMyPortfolio and closes this form once that call returns.
        frmMainSynergy.Instance.ShowMyPortfolio(Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all six plug-in buttons; the plug-in to run is read from the clicked
    ''' button's Tag, not from which button it was.
    ''' </summary>
    Private Sub PluginCommandLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PluginCommandLink1.Click, PluginCommandLink2.Click, PluginCommandLink3.Click, PluginCommandLink4.Click, PluginCommandLink5.Click, PluginCommandLink6.Click
        Dim cmdLink As CommandLink = TryCast(sender, CommandLink)
        If cmdLink IsNot Nothing Then
            Dim plugin As SynergyPlugin = TryCast(cmdLink.Tag, SynergyPlugin)
            ' A button whose plug-in was not found has no plug-in in its Tag, so clicking it does
            ' nothing and the form stays open.
            If plugin IsNot Nothing Then
                Dim handler As EventHandler = plugin.getCommandLinkHandler()
                ' The plug-in's handler receives the original button and event args; Close runs
                ' only after it returns, so if it throws, the form stays open.
                handler(sender, e)
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up pluginID in SynergyPluginManager and stores the plug-in in the button's Tag for the
    ''' click handler.
    ''' </summary>
    Private Sub ConfigureCommandLink(ByVal cmdLink As CommandLink, ByVal pluginID As String, ByVal label As String, ByVal tooltip As String)
        Dim plugin As SynergyPlugin = SynergyPluginManager.findPlugin(pluginID)
        If plugin IsNot Nothing Then
            cmdLink.Tag = plugin
            ' The plug-in's large bitmap replaces the designer's placeholder image; if the plug-in
            ' is missing, the placeholder stays.
            cmdLink.Image = plugin.GetLargeBitmap()
        End If
        ' Text and tooltip are set whether or not the plug-in was found.
        cmdLink.Text = label
        ToolTip1.SetToolTip(cmdLink, tooltip)
    End Sub
End Class
