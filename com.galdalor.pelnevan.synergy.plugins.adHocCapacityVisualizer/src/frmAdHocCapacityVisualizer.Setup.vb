Option Explicit On

Imports System.Xml

Imports Dundas.Charting.WinControl
Imports Dundas.Gauges.WinControl

Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.common.forms
Imports com.galdalor.pelnevan.synergy.controls
Imports com.galdalor.pelnevan.synergy.database
Imports com.galdalor.pelnevan.synergy.dbApi20
Imports com.galdalor.pelnevan.synergy.pluginApi
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmAdHocCapacityVisualizer
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    ''' <summary>
    ''' Shared ReadOnly fixes each array reference once for the class, but its elements can still be
    ''' assigned. None of the code here writes to them.
    ''' </summary>
    Private Shared ReadOnly EMC_RAID_TYPES() As String = {EMC_RAID_0, EMC_RAID_1, EMC_RAID_10, EMC_RAID_3, EMC_RAID_5, EMC_RAID_6}

    Private Shared ReadOnly GALDALOR_RAID_TYPES() As String = {GALDALOR_RAID_4, GALDALOR_RAID_DP}

    Private Shared ReadOnly GALDALOR_RAID_MIRROR_TYPES() As String = {GALDALOR_RAID_4_MIRROR, GALDALOR_RAID_DP_MIRROR}

    ''' <summary>
    ''' Starts at 2, the same hot spare count that Populate_Controls selects as the default.
    ''' </summary>
    Dim lastHotSparesIntention As Integer = 2

    Private n As New frmAdHocCapacityVisualizerPrint()

    ''' <summary>
    ''' The plugin and the optional data root go straight to the SynergyForm base constructor. When
    ''' no data root is passed, mpSource is Nothing.
    ''' </summary>
    Public Sub New(ByVal plugin As com.galdalor.pelnevan.synergy.pluginAPI.SynergyPlugin, Optional ByVal mpSource As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode = Nothing)
        MyBase.New(plugin, mpSource)

    End Sub

    Dim bDisableUpdateSpecs As Boolean = False
    ''' <summary>
    ''' Populate_Controls sets this flag back to False between its two setDrivesPerRaidGroup(16)
    ''' calls, so the second call always runs with it cleared.
    ''' </summary>
    Dim nUpDnDrivesPerRAIDGroupUserSpecd As Boolean = False

    Dim strDisabledInternalDrivesMoreInfoMessage As String = "uninitialized"

    ''' <summary>
    ''' Holds a tab index and starts at 0, the first tab.
    ''' </summary>
    Dim intExternalDriveTabNdx As Integer = 0

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean


    ''' <summary>
    ''' Initializes the form. All form instantiation logic should go here.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub initializeForm()

        'This call is required by the Windows Form Designer. 
        InitializeComponent()

        ' The debug label and its up-down control are hidden on every start, whatever their
        ' designer setting is.
        labelDebug.Visible = False
        upDownDebug.Visible = False

        ' Load the data layer.
        db = dbApi20.ResourceLoader.LoadDataManagerBasics()

        ' Populate items to the select
        Populate_Controls()

        ' SyncNumericUpDownControlLimits runs inside Populate_Controls after the default of 2 is
        ' chosen. Lowering a NumericUpDown's Maximum below its Value pulls the Value down to the
        ' new Maximum. This line puts the value back to 2 only when 2 fits. For example, Maximum 5
        ' with Value 0 becomes 2, while Maximum 0 leaves the value at 0. VB's And evaluates both
        ' tests.
        If nUpDnHotSpares.Value < 1 And nUpDnHotSpares.Maximum > 2 Then nUpDnHotSpares.Value = 2

        ' Only the Snapshot page stays visible. The Mirroring page object is kept in its field, so
        ' it can be added back to the tab control later.
        tcSnapshotMirroring.TabPages.Remove(Mirroring)

        'Change the form icon
        Dim hIcon As IntPtr = My.Resources.resAdHocCapacityVisualizer.AdHoc16x16.GetHicon()
        Using iconFromHandle As Icon = Icon.FromHandle(hIcon)
            Me.Icon = CType(iconFromHandle.Clone(), Icon)
        End Using
        ' The form keeps a copy; the Windows handle is destroyed (user32 exists on Windows only).
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)


    End Sub

    ''' <summary>
    ''' The order matters here. The computational base and the gauge behaviour are set up first,
    ''' then the defaults, then the drives-per-group setting, then the control limits, and vendors
    ''' are loaded last. All of this runs between SuspendLayout and ResumeLayout, so the form lays
    ''' itself out once instead of after every change.
    ''' </summary>
    Private Sub Populate_Controls()
        Dim nBase As Object

        ' Set the user's computational base
        Me.SuspendLayout()
        ' nBase is an Object, so the comparison below is late-bound. Only a stored value of
        ' exactly 1000 selects base 10. Any other value, such as 1024, selects base 2.
        nBase = myPlugin.getApplicationProfileInteger("nComputationalBase")
        If nBase = 1000 Then
            rbBase10.Checked = True
        Else
            rbBase2.Checked = True
        End If
        ' With interactive pointers and a snapping interval of 1.0, a drag on either linear gauge
        ' always lands on a whole number of drives.
        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").Interactive = True
        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").SnappingEnabled = True
        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").SnappingInterval = 1.0

        gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Pointers("Default").Interactive = True
        gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Pointers("Default").SnappingEnabled = True
        gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Pointers("Default").SnappingInterval = 1.0

        ' Select the most common value
        nUpDnPctSnapShotReserve.Value = 20
        ' The knob is driven from the up-down control. Its Decimal value is converted to the
        ' Double that the gauge knob uses, so both start at 20.
        gcKnobPctSnapShotReserve.CircularGauges.Item("Default").Knobs("Default").Value = Convert.ToDouble(nUpDnPctSnapShotReserve.Value)
        ' Select the most common value
        nUpDnHotSpares.Value = 2
        ' The numeric indicator and the linear pointer are both set to 2 here, so they start in
        ' step with nUpDnHotSpares.
        gcTotalHotSpares.NumericIndicators.Item("Indicator1").Value = 2
        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").Value = 2

        ' Select the most common Drives Per Raid Group value
        setDrivesPerRaidGroup(16)
        nUpDnDrivesPerRAIDGroupUserSpecd = False
        setDrivesPerRaidGroup(16)

        ' Synchronize control maxima
        SyncNumericUpDownControlLimits()

        ' Set tool tips
        ToolTip1.SetToolTip(Me.cbRAIDType, "In order to build a RAID group, a minimum" & vbNewLine & "number of disk drives must be allocated." & vbNewLine & vbNewLine & "GaldaLor Supported RAID:" & vbNewLine & "RAID-4   Dedicated parity disk drive using 2 or more disk drives." & vbNewLine & "RAID-DP  Dedicated superset parity disk drive of RAID-4 using 3 or more disk drives.")
        ' Worked example of the formula in the tip: 1000 GB in base 10 gives 1000 × 1000000000 /
        ' 1073741824, which is about 931.32 GB in base 2.
        ToolTip1.SetToolTip(Me.pbComputationalBaseHelp, "Synergy uses the following simple formula to convert from Base 10 to Base 2:" & vbNewLine & vbNewLine & "Base 2 Capacity GB = (Base 10 Capacity GB) * 1000000000) / 1073741824" & vbNewLine & vbNewLine & "1073741824 = 1024 * 1024 * 1024" & vbNewLine & vbNewLine & "For further reading on this topic, check out these web sites:" & vbNewLine & "http://en.wikipedia.org/wiki/Binary_numeral_system" & vbNewLine & "http://www.diskview.com/disk-size-discrepancy.htm" & vbNewLine & "http://www.wiebetech.com/whitepapers/BillionEqualBillion.pdf")

        ' Populate vendor combo box
        populateVendors()
        ' This pairs with the SuspendLayout call at the top of the method, so the pending layout
        ' is applied once all controls have their values.
        Me.ResumeLayout()
        Return

    End Sub

    ''' <summary>
    ''' The vendor list is cleared before it is refilled, so calling this more than once never
    ''' duplicates vendor entries.
    ''' </summary>
    Private Sub populateVendors()
        cbVendor.Items.Clear()
        populateVendorsDmb()
    End Sub

    ''' <summary>
    ''' Reads vendors from Synergy XML and stores each one as a cbVendor entry.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub populateVendorsXml()
        Dim vendors As XmlNodeList
        Dim configXmlNode As XmlNode

        ' The XML document is loaded once here and then passed to GetVendors, which selects the
        ' vendor nodes from it.
        Dim synergyConfigXmlDoc As XmlDocument = modXmlSynergy.GetSynergyXML(False)

        vendors = modXmlSynergy.GetVendors(synergyConfigXmlDoc)
        For Each configXmlNode In vendors
            ' Each vendor node is wrapped in a SynergyDataItem whose second argument is Nothing,
            ' and the combo box list holds those wrappers.
            cbVendor.Items.Add(New SynergyDataItem(configXmlNode, Nothing))

        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, so any handler on cbVendor runs
        ' straight away. If no vendor nodes were found, setting index 0 on the empty list throws
        ' ArgumentOutOfRangeException.
        cbVendor.SelectedIndex = 0

    End Sub

End Class
