Imports com.galdalor.pelnevan.synergy.dbapi20

''' <summary>
''' Load fills the vendor and operating system lists, picking an operating system reloads the model
''' list, and picking a model fills the labels and builds tbHardwareName, which callers read after
''' the dialog closes.
''' </summary>
Public Class frmAddHardware
  ''' <summary>
  ''' Holds tbOriginalHardwareName's text as it was at the end of Load, so FormClosed can put it
  ''' back into tbHardwareName on cancel.
  ''' </summary>
  Dim originalText As String
  ''' <summary>
  ''' Starts True so any close that does not pass through doCloseForm(False), such as the title bar
  ''' close box, counts as a cancel.
  ''' </summary>
  Dim Cancelled As Boolean = True
#Region "Initialization"
  ''' <summary>
  ''' Creates a form for adding new hardware (mainly used for testing) 
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New()
    Me.New(Nothing, Nothing, Nothing)
  End Sub

  ''' <summary>
  ''' Creates a form that allows the user to change existing hardware. Pass in the nodes of the hardware to change
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New(ByVal vendor As Xml.XmlNode, ByVal os As Xml.XmlNode, ByVal platform As Xml.XmlNode)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.

  End Sub

#End Region
#Region "form Events"
  Private Sub frmAddHardware_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    If Cancelled Then tbHardwareName.Text = originalText
  End Sub

  Private Sub frmAddHardware_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim bbOK As New System.Windows.Forms.Button
    Dim bbCancel As New System.Windows.Forms.Button
    AddHandler bbOK.Click, AddressOf bbSave_Click
    AddHandler bbCancel.Click, AddressOf bbCancel_Click

    Me.AcceptButton = bbOK
    Me.CancelButton = bbCancel

    ' Vendors named "EMC" and "Custom" are never offered.
    For Each v In SynergyDataManager.getInstance.getVendor()
      If v.Name <> "EMC" And v.Name <> "Custom" Then
        cbVendor.Items.Add(v.Name)
      End If
    Next

    For Each os In SynergyDataManager.getInstance.getOS
      ' Several rows can share a version, and the check keeps each version in the list only once.
      If Not cbOperatingSystem.Items.Contains(os.Version) Then
        cbOperatingSystem.Items.Add(os.Version)
      End If
    Next

    'see if we're changing existing hardware:
    If Len(Trim(tbOriginalHardwareName.Text)) > 0 Then
      Me.Text = "Change Hardware"
      Dim iPos As Integer
      Dim sName As String

      'parse original hardware name into pieces 
      ' e.g. Dell.SC1430:windows 
      ' into Vendor (Dell), model (SC1430). 
      'it does not allow you to change the OS 
      'usually the vendor can switch between different OS's for the same model so this makes sense
      iPos = InStr(tbOriginalHardwareName.Text, ".")
      ' Only the first dot splits the name, e.g. "Dell.SC1430" gives iPos 5, vendor "Dell" and
      ' model "SC1430"; a name with no dot leaves both boxes unset.
      If iPos > 0 Then
        'get vendor 
        sName = Mid(tbOriginalHardwareName.Text, 1, iPos - 1)
        cbVendor.Text = sName

        'get model
        sName = Mid(tbOriginalHardwareName.Text, iPos + 1)
        cbPlatform.Text = sName
      End If
    End If
    ' A cancel restores exactly the name the caller passed in, even if picking a model has since
    ' rebuilt tbHardwareName.
    originalText = tbOriginalHardwareName.Text
  End Sub

  Private Sub cbVendor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbVendor.KeyPress, cbPlatform.KeyPress
    ' Enter in the vendor or platform box commits the dialog as OK.
    If e.KeyChar = ControlChars.Cr Then
      doCloseForm(False)
    End If
  End Sub

  Private Sub cbVendor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbVendor.SelectedIndexChanged
    ' Models are looked up by operating system only, so a vendor change reloads them, and with them
    ' the hardware name, once the operating system list is populated.
    If cbOperatingSystem.Items.Count > 0 Then
      'if we call this function early and operating systems combobox isn't 
      'populated yet (which it should be) it throws a nullpointerExceptoin 
      cbOperatingSystem_SelectedIndexChanged(cbOperatingSystem, Nothing)
    End If
  End Sub

  Private Sub cbOperatingSystem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOperatingSystem.SelectedIndexChanged
    '(re)populate models combo box based on new Operating System
    cbPlatform.DataSource = Nothing
    cbPlatform.Items.Clear()

    Dim bpors() As DM.BoundPlatformOSRow = SynergyDataManager.getInstance.getModelByOS(cbOperatingSystem.Text)
    cbPlatform.DataSource = bpors
    cbPlatform.DisplayMember = "PlatformModel"
  End Sub

  Private Sub cbPlatform_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPlatform.SelectedIndexChanged
    If cbPlatform.SelectedIndex = -1 Then Exit Sub
    ' Relies on the operating system handler having bound an array of rows as the data source.
    Dim bpors() As DM.BoundPlatformOSRow = cbPlatform.DataSource
    ' Matches on the display text and takes the first row with that model name.
    Dim selectedRow = bpors.FirstOrDefault(Function(p) p.PlatformModel = cbPlatform.Text)
    Dim vendor As String = cbVendor.Text

    ' With no match, the labels and tbHardwareName keep their earlier values.
    If Not selectedRow Is Nothing Then
      lblModel.Text = selectedRow.PlatformModel
      lblMaximumDisks.Text = selectedRow.MaxDriveCount
      ''one of both of these fields should hare the same value MaxDriveCount is more desirable to the user
      lblMaximumDriveCount.Text = selectedRow.MaxDriveCount
      lblMaximumExternalDiskShelves.Text = selectedRow.MaxExtDiskShelves
      ' E.g. 24000 GB shows as 24.
      lblMaximumCapacity.Text = selectedRow.MaxRawCapacity_GB / 1000 'divided by 1000 to translate into TB

      ' E.g. vendor "Dell" and model "SC1430" give "Dell.SC1430", the same form that Load splits
      ' back apart.
      tbHardwareName.Text = vendor & "." & selectedRow.PlatformModel
      tbHardwareName.Visible = True
    End If
    pbPlatformImage.Visible = False
    cbPlatform.Focus()
  End Sub
#End Region

#Region "Save/Cancel Buttons"
  Private Sub bbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbSave.Click
    doCloseForm(False)
  End Sub

  Private Sub bbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbCancel.Click
    doCloseForm(True)
  End Sub

  Private Sub doCloseForm(ByVal bCancelled As Boolean)
    ' Set before Close so the FormClosed handler knows whether to restore the original name.
    Me.Cancelled = bCancelled
    Me.DialogResult = CInt(IIf(bCancelled, System.Windows.Forms.DialogResult.Cancel, System.Windows.Forms.DialogResult.OK))
    Me.Close()
  End Sub

#End Region

End Class
