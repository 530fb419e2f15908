Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Imports com.galdalor.pelnevan.synergy.dbapi20

Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.commonUtils
Imports com.galdalor.service.synergy.common

Imports ICreate.Ntap.UI

Imports cv = com.galdalor.pelnevan.synergy.pluginAPI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdHocCapacityVisualizer : Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base form always releases its own window and resources.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' because during finalization other managed objects may already have been collected.
            ' The null check covers a form whose designer added no container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed up, so the base form decides for itself whether to
            ' release managed state.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEffRightSizedSymbol As System.Windows.Forms.Label
    Friend WithEvents cbOperatingSystem As System.Windows.Forms.ComboBox
    Friend WithEvents lblOperatingSystem As System.Windows.Forms.Label
    Friend WithEvents lblSNIA As System.Windows.Forms.Label
    Friend WithEvents lblGaldaLor As System.Windows.Forms.Label
    Friend WithEvents pbComputationalBaseHelp As System.Windows.Forms.PictureBox
    Friend WithEvents tcSnapshotMirroring As System.Windows.Forms.TabControl
    Friend WithEvents Snapshot As System.Windows.Forms.TabPage
    Friend WithEvents Mirroring As System.Windows.Forms.TabPage
    Friend WithEvents lblPctSnapShotReserve As System.Windows.Forms.Label
    ''' <summary>
    ''' Each child's cell is a row and column setting on its parent TableLayoutPanel, so a control
    ''' moved to a different panel needs its cell assigned again.
    ''' </summary>
    Friend WithEvents layoutSelections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutCompBase As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutPlatformOS As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutDiskAllocations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutCalculations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutCapacity As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlMirrorSeparator As System.Windows.Forms.Panel
    Friend WithEvents pnlNetUsableSeparator As System.Windows.Forms.Panel
    Friend WithEvents pnlDiskTotalSeparator As System.Windows.Forms.Panel
    Friend WithEvents layoutForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutEfficiency As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutAllocations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutOperationalConfig As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutHotSpares As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutDisksPerGroup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutMirroring As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutSnapshot As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnitUsable As System.Windows.Forms.Label
    Friend WithEvents lblUnitRightSized As System.Windows.Forms.Label
    Friend WithEvents lblUnitMarketingRaw As System.Windows.Forms.Label
    Friend WithEvents lblUnitNetUsable As System.Windows.Forms.Label
    Friend WithEvents lblUnitSmartCopy As System.Windows.Forms.Label
    Friend WithEvents lblUnitSystem As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading it as a count needs a conversion such as CInt.
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so code that
    ''' narrows a limit must bring Value into range first.
    ''' </summary>
    Friend WithEvents nUpDnPctSnapShotReserve As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDnHotSpares As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDnDrivesPerRAIDGroup As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents clPctSnapshotReserve As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clDrivesPerRAIDGroup As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clHotSpares As ICreate.Controls.Bars.CommandLink
    ''' <summary>
    ''' From here on the fields use short type names such as TabControl and Label. These must
    ''' resolve through a project-level import, since the Imports at the top of this file do not
    ''' name System.Windows.Forms.
    ''' </summary>
    Friend WithEvents tcDisksPerShelf As TabControl
    Friend WithEvents tabPageExternalDisks As TabPage
    Friend WithEvents layoutDisksShelves As TableLayoutPanel
    Friend WithEvents lblDriveType As Label
    Friend WithEvents lblQtyShelves As Label
    Friend WithEvents cbDriveType As ComboBox
    Friend WithEvents lblShelfType As Label
    Friend WithEvents cbQtyShelves As ComboBox
    Friend WithEvents cbNumberOfDisksPerShelf As ComboBox
    Friend WithEvents tabPageInternalDisks As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblInternalDriveType As Label
    Friend WithEvents labelDebug As Label
    Friend WithEvents upDownDebug As NumericUpDown
    Friend WithEvents lblInternalCapacity As Label
    Friend WithEvents lblNoCompatibleInternalDisksMoreInfo As System.Windows.Forms.Label
    Friend WithEvents btnNoCompatibleInternalDisksMoreInfo As System.Windows.Forms.Button
    Friend WithEvents cbInternalDriveType As System.Windows.Forms.ComboBox
    Friend WithEvents txtInternalCapacity As System.Windows.Forms.Label

#Region "Constants"
    ''' <summary>
    ''' Define conversion of Tebibytes (base 2) to Terabytes (base 10). See Microsoft KB316683: http://support.microsoft.com/kb/316683
    ''' TiB2MB = (1024 * 1024 * 1024 * 1024) / (1000 * 1000 * 1000 * 1000), or 1,099,511,627,776/1,000,000,000,000
    ''' In future, this can be extended to any magnitude of powers of 2 GiB, TiB, PiB = ((131072/125)^x, with x = 3, 4, 5, ...
    ''' </summary>
#Region "Constant: TiB2TB"
    ''' <summary>
    ''' Multiply a TiB figure by this ratio to get TB: 2 TiB × 1.099511627776 = 2.199023255552 TB.
    ''' Divide to go the other way, so a 4 TB drive shows as about 3.638 TiB. The ratio also equals
    ''' GiB2GB × 1.024.
    ''' </summary>
    Public Const TiB2TB As Double = 1.099511627776         'Conversion TiB to TB
#End Region

    ''' <summary>
    ''' Define conversion of Gibibytes (base 2) to Gigabytes (base 10). See Microsoft KB316683: http://support.microsoft.com/kb/316683
    ''' GiB2GB = (1024 * 1024 * 1024) / (1000 * 1000 * 1000), or 1,073,741,824/1,000,000,000
    ''' In future, this can be extended to any magnitude of powers of 2 GiB, TiB, PiB = ((131072/125)^x, with x = 3, 4, 5, ...
    ''' </summary>
#Region "Constant: GiB2GB"
    ''' <summary>
    ''' Dividing a decimal GB figure by this ratio gives binary GiB: a 500 GB drive comes to 500 /
    ''' 1.073741824 ≈ 465.66 GiB. The ratio equals MiB2MB × 1.024, so the three constants step up
    ''' consistently.
    ''' </summary>
    Public Const GiB2GB As Double = 1.073741824            'Conversion GiB to GB
#End Region

    ''' <summary>
    ''' Define conversion of Mebibytes (base 2) to Megabytes (base 10). See Microsoft KB316683: http://support.microsoft.com/kb/316683
    ''' MiB2MB = (1024 * 1024) / (1000 * 1000), or 1,048,576/1,000,000
    ''' In future, this can be extended to any magnitude of powers of 2 GiB, TiB, PiB = ((131072/125)^x, with x = 3, 4, 5, ...
    ''' </summary>
#Region "Constant: MiB2MB"
    ''' <summary>
    ''' Dividing a decimal figure by this ratio gives the binary one: 1000 MB / 1.048576 ≈ 953.67
    ''' MiB.
    ''' </summary>
    Public Const MiB2MB As Double = 1.048576
#End Region

#End Region

    Private StringToPrint As String
    Private DrivesPerShelf As Integer

    ''' <summary>
    ''' Because this is a Const, its value is fixed at build time, and any branch that tests it
    ''' cannot be switched while the plug-in runs.
    ''' </summary>
    Public Const useDataManager As Boolean = True

    ''' <summary>
    ''' flag to enable or disable debugging statements
    ''' </summary>
    Public Const DEBUG As Boolean = False
    ''' <summary>
    ''' Enforces to force one spare disk per shelf. Disk e.g. R12: 1TB SATA, SSD etc.
    ''' </summary>
    ''' <remarks>
    ''' Applies to a RootDisk in a bootable disk config else hot spares can be 0-n.
    ''' Only for R particular disk types, applies to all shelf types and platforms.
    ''' Root disk include the following Flash, SATA 1TB, SATA 2TB 7.2 K, SATA 3TB 7.2 K etc.
    ''' </remarks>
    Public Const defaultHotSpares As Integer = 2
    ' to keep track of number of hotspares
    ' Data Manager interface instance
    Private db As DM
    Private sr As StreamWriter
    Private mpOriginalData As MyPortfolioDataRootNode
    '
    'this variable is somewhat of a kludge. Ideally the first time you fill in the drives per group here 
    'it should automatically set to the architectural max capacity. But the algorithm in 
    'updateResults has to deal with the possibility that the user specified a max drives per group that was less than the 
    'computed algorithmic max. So the first time we fall into that algorithm we are uncertain
    'whether to set the userMaxOverride to the incompatible max capacity message or an actual number, it depends on the size of the
    'shelf. So I use this boolean to selectively control that behavior.
    'give some more information on why there were no compatible internal disks
    ''' <summary>
    ''' Both tab indexes are Integer fields that start at 0, so they refer to the first tab until
    ''' they are assigned.
    ''' </summary>
    Private intSnapshotMirroringEnabledTabNdx As Integer

#Region "Constants: RAID_Types"
    ''' <summary>
    ''' Each constant is the exact text of a RAID level. Under VB's default Option Compare Binary,
    ''' string comparisons against these values are case- and punctuation-sensitive, so "RAID-1/0"
    ''' must keep its slash wherever it is matched.
    ''' </summary>
    Private Const EMC_RAID_0 As String = "RAID-0"                 'Define VMAX RAID-0 as global constant
    Private Const EMC_RAID_1 As String = "RAID-1"                 'Define VMAX RAID-1 as global constant
    Private Const EMC_RAID_10 As String = "RAID-1/0"              'Define VMAX RAID-10 as global constant
    Private Const EMC_RAID_3 As String = "RAID-3"                 'Define VMAX RAID-3 as global constant
    Private Const EMC_RAID_5 As String = "RAID-5"                 'Define VMAX RAID-5 as global constant
    Private Const EMC_RAID_6 As String = "RAID-6"                 'Define VMAX RAID-6 as global constant

    ''' <summary>
    ''' These are the level labels for the second vendor, kept apart from the VMAX set above.
    ''' </summary>
    Private Const GALDALOR_RAID_4 As String = "RAID-4"              'Define FAS RAID-4 as global constant
    Private Const GALDALOR_RAID_DP As String = "RAID-DP"            'Define FAS RAID-DP as global constant
    ''' <summary>
    ''' The mirrored variants name a parity level combined with a RAID-1 SyncMirror copy, and their
    ''' text begins with the plain level's label exactly.
    ''' </summary>
    Private Const GALDALOR_RAID_4_MIRROR As String = "RAID-4 + RAID-1 (SyncMirror)"
    Private Const GALDALOR_RAID_DP_MIRROR As String = "RAID-DP + RAID-1 (SyncMirror)"

#End Region

#Region "Screen Print External Screen from PrintScreen button is pressed"
    ''' <summary>
    ''' These are Win32 entry points for capturing screen pixels, and Declare Auto lets the runtime
    ''' pick the ANSI or Unicode export where a function has both. A device context obtained from
    ''' GetDC (IntPtr.Zero means the whole screen) must be handed back with ReleaseDC for the same
    ''' window handle, or the DC leaks.
    ''' </summary>
    Declare Auto Function GetDC Lib "user32.dll" Alias "GetDC" (ByVal hWnd As IntPtr) As IntPtr
    ''' <summary>
    ''' The bitmap takes the color format of the DC passed in, and its width and height are in
    ''' pixels.
    ''' </summary>
    Declare Auto Function CreateCompatibleBitmap Lib "gdi32.dll" Alias "CreateCompatibleBitmap" (ByVal hDC As IntPtr, ByVal width As Integer, ByVal height As Integer) As IntPtr
    ''' <summary>
    ''' SendMessage blocks until the target window's procedure returns. Because lParam is declared
    ''' as Integer here, only 32-bit values can be passed through it.
    ''' </summary>
    Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As IntPtr
    ''' <summary>
    ''' The message that turns a window's redrawing off (wParam 0) and on again (wParam 1).
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB
    ''' <summary>
    ''' ReleaseDC must receive the same hWnd that was given to GetDC when that DC was obtained.
    ''' </summary>
    Declare Auto Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As IntPtr

#End Region

End Class
