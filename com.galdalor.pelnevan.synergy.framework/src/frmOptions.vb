Option Strict Off
Option Explicit On
Imports SynergyCommonForms
Imports SynergyModelPortability
Imports SynergyBootStrap
Imports SynergyCommon
Imports SynergyMetrics
Imports SynergyDatabase
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The bar and its save and cancel buttons are declared WithEvents, so any method of this class
    ''' can bind to their Click events with a Handles clause. Assigning a new object to such a field
    ''' unhooks the handlers from the old one and rehooks them to the new one.
    ''' </summary>
    Friend WithEvents ButtonBar1 As ICreate.Controls.Bars.ButtonBar
    Friend WithEvents bbSave As ICreate.Controls.Bars.ButtonBarButton
    Friend WithEvents bbCancel As ICreate.Controls.Bars.ButtonBarButton
    ''' <summary>
    ''' These numbered labels, combo boxes, check boxes, group boxes, picture boxes and text boxes
    ''' have no code shown here beyond their declaration. Check any reference to them before
    ''' renaming or removing one, since a Handles clause or a lookup elsewhere in the class would
    ''' break.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' SaveFileDialog1 and ToolTip1 are components rather than controls, so they sit on the form
    ''' without being placed inside any tab page.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' The support tab holds three groups: user information, system information and support
    ''' options. Each caption label (lblX) is paired with a matching lblXValue label that shows the
    ''' reading beside it.
    ''' </summary>
    Friend WithEvents tabSupport As System.Windows.Forms.TabPage
    Friend WithEvents grpUserInformation As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoginNameValue As System.Windows.Forms.Label
    Friend WithEvents lblLoginName As System.Windows.Forms.Label
    Friend WithEvents lblContextDetectedValue As System.Windows.Forms.Label
    Friend WithEvents lblContextDetected As System.Windows.Forms.Label
    Friend WithEvents lblSynergyVersionValue As System.Windows.Forms.Label
    Friend WithEvents lblSynergyVersion As System.Windows.Forms.Label
    ''' <summary>
    ''' The metrics tab shows usage counts, such as the total number of launches of the core
    ''' framework, through a caption and value label pair.
    ''' </summary>
    Friend WithEvents tabMetrics As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMetricCoreFrameworkTotalLaunches As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' rbBase10 and rbBase2 share GroupBox2, so Windows Forms keeps at most one of them checked.
    ''' The choice changes how capacity formulas read units: 1 TB is 1,000,000,000,000 bytes in base
    ''' 10 but 2^40 = 1,099,511,627,776 bytes in base 2, about 10% more.
    ''' </summary>
    Friend WithEvents tabFormulaTweaks As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' pbComputationalBaseHelp is an image placed next to the base choice. Its naming matches the
    ''' other picture boxes that sit beside options.
    ''' </summary>
    Friend WithEvents pbComputationalBaseHelp As System.Windows.Forms.PictureBox
    Friend WithEvents rbBase10 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBase2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The localization tab pairs cbLocalizationLanguage, the language chooser, with
    ''' lblLocalizationLanguageSample, the label placed next to it for a sample of text.
    ''' </summary>
    Friend WithEvents tabLocalization As System.Windows.Forms.TabPage
    Friend WithEvents gbLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblLocalizationLanguageSample As System.Windows.Forms.Label
    Friend WithEvents cbLocalizationLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabNetwork As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The auto-complete tab turns auto-naming of storage objects on or off with cbUseAutoComplete.
    ''' It holds one base-name text box per object kind (traditional volume, aggregate, flexible
    ''' volume, LUN, meta LUN), each with its own example label.
    ''' </summary>
    Friend WithEvents tabAutoComplete As System.Windows.Forms.TabPage
    Friend WithEvents cbUseAutoComplete As System.Windows.Forms.CheckBox
    Friend WithEvents gbSuffixes As System.Windows.Forms.GroupBox
    Friend WithEvents pbNumericalSuffix As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' btnReqEnt is the button for requesting entitlements.
    ''' </summary>
    Friend WithEvents btnReqEnt As System.Windows.Forms.Button

    ''' <summary>
    ''' The support address is an ordinary instance field rather than a constant, so code in this
    ''' class can reassign it before it is used.
    ''' </summary>
    Private strSynergySupportURL As String = "https://support-portal.example/"
    ''' <summary>
    ''' The entitlement request address is a private compile-time constant, reachable only inside
    ''' this class. Changing it means rebuilding.
    ''' </summary>
    Private Const REQ_ENT_EMAIL_ID As String = "tools-helpdesk@vendor.example"

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above. Until it returns,
    ''' these fields are Nothing, so any setup that touches a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try and Finally make sure the base class is always disposed, even if disposing the
        ' component container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' must not be touched. The Nothing check covers a form that never created a component
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container also disposes every component that was added to it.
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and releases the window handle. It must
            ' run last so that no control is used after its handle is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
