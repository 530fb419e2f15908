Imports CalreRix
Public Class frmFabricMCSwitch

    ''' <summary>
    ''' Set to True only by the OK button, so Cancel or closing the window leaves it False; the
    ''' caller reads it after the form closes.
    ''' </summary>
    Public buttonOK As Boolean = False
    ''' <summary>
    ''' Stays empty until setOntapVersionNubmer is called, and every disk-count calculation below
    ''' passes it through.
    ''' </summary>
    Private ONTAPVersion As String = ""
    Public ReadOnly Property SwitchModel As String
        Get
            ' Reads the Model column of the selected row, which can be Nothing when no row is
            ' selected.
            Return ASPEN_Util.GetComboBoxValue(ComboBox_SwitchModel, "Model")
        End Get
    End Property

    Public ReadOnly Property SwitchVendorName As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBox_SwitchModel, "Vendor")
        End Get
    End Property
    Private Sub ComboBox_SwitchModel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_SwitchModel.SelectedIndexChanged
        If ComboBox_SwitchModel.SelectedIndex <> -1 Then
            Label_MaxDisks.Visible = True
            Label1.Visible = True
        Else
            Label_MaxDisks.Visible = False
            Label1.Visible = False
        End If
        ' When the new Maximum is below the current Value, NumericUpDown clamps the Value down to
        ' it. For example, 32 ports on a 24-port switch becomes 24.
        NumericUpDown1.Minimum = 8
        If SwitchModel IsNot Nothing Then
            NumericUpDown1.Maximum = SynergyDataManager.getInstance().getFCSwitch(SwitchModel).FCPortCount
        End If
        ' Recomputed here because the port count may not change, and then ValueChanged would not
        ' refresh the label.
        Label_MaxDisks.Text = ASPEN_Util.getMaxNumberOfDiskOfFMC(NumericUpDown1.Value, ONTAPVersion)

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Label_MaxDisks.Text = ASPEN_Util.getMaxNumberOfDiskOfFMC(NumericUpDown1.Value, ONTAPVersion)
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ComboBox_SwitchModel.DataSource = SynergyDataManager.getInstance().getFCSwitchDataView(True)
        ' Users see FullModelName, but selection values come from Model.
        ComboBox_SwitchModel.DisplayMember = "FullModelName"
        ComboBox_SwitchModel.ValueMember = "Model"
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        buttonOK = True
        Me.Close()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

    Public Sub setOntapVersionNubmer(ByVal version As String)
        ONTAPVersion = version
    End Sub
End Class
