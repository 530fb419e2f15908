Imports GaldaLor.Synergy.Model.Portability
Imports GaldaLor.Synergy.Asup.Wrangler

''' <summary>
''' Encapsulates an imported model with common ZAPI export pulls from an ASUP.
''' 
''' See the comment on the ASUP Wrangler Assembly (AsupWrangler.dll) for 
'''  usage details.
''' </summary>
Public Class frmAsupImporter

    ''' <summary>
    ''' Holds the parsed model from an accepted search; it stays Nothing until ResultsAccepted fires
    ''' and is set back to Nothing on cancel.
    ''' </summary>
    Private model As GaldaLor.Synergy.Model.Portability.PortableModel
    Private isSearchEnabled As Boolean

    ''' <summary>
    ''' Read this after the dialog closes: it returns the accepted model, or Nothing after a cancel
    ''' or if neither event fired.
    ''' </summary>
    Public Function getAsupImportResult() As GaldaLor.Synergy.Model.Portability.PortableModel
        Return model
    End Function

    Public Property SearchEnabled As Boolean
        Get
            Return isSearchEnabled
        End Get
        Set(value As Boolean)
            isSearchEnabled = value
            ' Copies the value onto the embedded control, which the designer starts with search
            ' off.
            If Not SDS_AsupSearchControl Is Nothing Then SDS_AsupSearchControl.SearchEnabled = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub SDS_AsupSearchControl_CancelRequested(sender As Object, e As EventArgs) Handles SDS_AsupSearchControl.CancelRequested
        model = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SDS_AsupSearchControl_ResultsAccepted(sender As Object, e As AsupSearchAndParseControl.ResultsAcceptedEventArgs) Handles SDS_AsupSearchControl.ResultsAccepted
        ' Stores the model before closing, so getAsupImportResult can return it once ShowDialog
        ' reports OK.
        model = e.Model
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
