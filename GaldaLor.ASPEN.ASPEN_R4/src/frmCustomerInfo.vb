Imports CalreRix.CustomerDataSet

''' <summary>
''' Edits an existing customer row in the shared customer dataset or adds a new one, then writes the
''' whole dataset to XML; call Populate first to edit, otherwise Save creates a new customer.
''' </summary>
Public Class frmCustomerInfo
    ''' <summary>
    ''' Stays -1 until Populate stores the edited row's ID; only a value above zero takes the edit
    ''' path in MakeDataRows, so an ID of 0 is handled as a new customer.
    ''' </summary>
    Private CurrentRecordID As Long = -1
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    Public Property CustomerName() As String
        Get
            Return TextBox_CompanyName.Text
        End Get
        Set(ByVal value As String)
            TextBox_CompanyName.Text = value
        End Set
    End Property

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        If Not (CalreRix.ASPEN_Util.IsValidCustProjName(CustomerName)) Then
            Dim answer As MsgBoxResult = MsgBox("Invalid Company Name", MsgBoxStyle.Critical + _
                         MsgBoxStyle.YesNo + _
                         MsgBoxStyle.OkCancel + _
                         MsgBoxStyle.Question, _
                         "Invalid Name")

            ' Retry puts focus back in the name box with its text selected; on any answer the form
            ' stays open, since only the valid branch closes it.
            If answer = MsgBoxResult.Retry Then
                TextBox_CompanyName.Focus()
                TextBox_CompanyName.SelectAll()
                Exit Sub
            End If
        Else
            ' An empty string means the row was stored and the file written; any other text is
            ' shown and the form stays open.
            Dim ErrorString As String = MakeDataRows()
            If ErrorString.Length > 0 Then
                MessageBox.Show(ErrorString)
            Else
                Me.Close()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Function MakeDataRows() As String
        Dim customerRow As CustomerRow
        ' Edits skip the duplicate-name check; for a new row, single quotes are doubled so a name
        ' like O'Neil forms a valid DataTable.Select filter, and any row with exactly that Name
        ' rejects the save.
        If CurrentRecordID > 0 Then 'record already exists
            customerRow = CalreRix.SDS_Globals.CustomerDS.Customer.FindByCustomerID(CInt(CurrentRecordID))
            customerRow.BeginEdit()
            customerRow.Name = TextBox_CompanyName.Text.Trim
            customerRow.Address = TextBox_CompanyAddress.Text
            customerRow.CityStatePostal = TextBox_CompanyCityStatePostal.Text
            customerRow.EndEdit()
        Else
            'New Record
            If CalreRix.SDS_Globals.CustomerDS.Customer.Select("Name='" + TextBox_CompanyName.Text.Trim.Replace("'", "''") + "'").Length > 0 Then
                Return "A same customer name already exist. Please input a new customer name."
            End If
            createNewCustomer(TextBox_CompanyName.Text, TextBox_CompanyAddress.Text, TextBox_CompanyCityStatePostal.Text)
        End If
        ' Listeners hear of the change before the file is written; with SystemDrive C: the path
        ' below becomes C:\Aspen\Customers.xml, and the whole dataset is saved, not just this row.
        RaiseEvent Updated(Me, EventArgs.Empty)
        'Saves the Entire Database File(s)
        CalreRix.SDS_Globals.CustomerDS.WriteXml(System.IO.Directory.GetDirectoryRoot(Environment.GetEnvironmentVariable("SystemDrive")) & "Aspen\Customers.xml")
        Return String.Empty
    End Function

    ''' <summary>
    ''' Adds the row to the shared dataset only, without raising Updated or writing the file, and
    ''' returns the CustomerID the row holds once added.
    ''' </summary>
    Public Shared Function createNewCustomer(ByVal name As String, ByVal address As String, ByVal cityStatePostal As String) As Integer
        Dim customerRow As CustomerRow
        customerRow = CalreRix.SDS_Globals.CustomerDS.Customer.NewCustomerRow
        customerRow.Name = name.Trim.Trim
        customerRow.Address = address
        customerRow.CityStatePostal = cityStatePostal
        CalreRix.SDS_Globals.CustomerDS.Customer.AddCustomerRow(customerRow)
        Return customerRow.CustomerID
    End Function

    ''' <summary>
    ''' A null Address or CityStatePostal leaves that box with whatever text it already had.
    ''' </summary>
    Public Sub Populate(ByVal aDataRow As CalreRix.CustomerDataSet.CustomerRow)
        CurrentRecordID = aDataRow.CustomerID
        TextBox_CompanyName.Text = aDataRow.Name
        If Not aDataRow.IsAddressNull Then
            TextBox_CompanyAddress.Text = aDataRow.Address
        End If
        If Not aDataRow.IsCityStatePostalNull Then
            TextBox_CompanyCityStatePostal.Text = aDataRow.CityStatePostal
        End If
    End Sub
End Class
