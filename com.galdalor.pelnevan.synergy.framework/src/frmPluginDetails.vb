Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.common

''' <summary>
''' Dialog that fills the designer's PluginDetails table with one row per plugin from the plugin
''' manager, shows it in the grid sorted by name, and reacts to link clicks, header clicks and the
''' two buttons.
''' </summary>
Public Class frmPluginDetails


    '---------------------------------------------------------------------------------------
    ' Purpose:  closes the form.
    '
    '
    '---------------------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recipient address that btnReqEnt_Click passes to MailSender.
    ''' </summary>
    Private Const REQ_ENT_EMAIL_ID As String = "entitlement-requests@support.example"
    '---------------------------------------------------------------------------------------
    ' Purpose:  initializes the datatable with plugin information from plugin manager and
    '           bind it to data grid view
    '
    '
    '---------------------------------------------------------------------------------------
    Private Sub frmPluginDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The plugin manager is a shared singleton, so the grid lists whatever plugins it holds
        ' when the dialog loads.
        Dim pManager As SynergyPluginManager = SynergyPluginManager.getInstance()
        Dim plugins As SynergyPlugin() = pManager.getPlugins()

        ' Tables(0) is tabPluginDetails, the table the grid is bound to through DataMember
        ' "PluginDetails", so rows added here appear in the grid at once.
        Dim dtPluginDetails As DataTable = Me.dsPluginData.Tables(0)

        'align the header cell text
        Me.grdPluginDetails.Columns("colVersion").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The designer centres only the body cells of these columns, so their header cells are
        ' centred here to match.
        Me.grdPluginDetails.Columns("colCertificationLevel").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.grdPluginDetails.Columns("colCertificationImage").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.grdPluginDetails.Columns("colRunnable").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.grdPluginDetails.Columns("colVisible").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.grdPluginDetails.Columns("colEnabled").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Bind the properties into table
        For Each plugin As SynergyPlugin In plugins

            ' NewRow gives a row with this table's columns and defaults but not yet in it; the
            ' Rows.Add call below attaches it.
            Dim dtRowPluginData As DataRow = dtPluginDetails.NewRow()

            Dim blnRunnable As Boolean = False
            Dim blnVisible As Boolean = False
            Dim blnEnabled As Boolean = False
            Dim certLevelString As String = My.Resources.CERT_LEVEL_NONE


            ' Runnable is judged against the type of the current login, so the same plugin can
            ' show Yes for one user and No for another.
            Dim certLevel As PluginCertificationLevel = plugin.getCertificationLevel()
            blnRunnable = plugin.isPluginRunnable(LoginUtil.Instance.Type)
            blnVisible = plugin.isPluginVisible()
            blnEnabled = plugin.isPluginEnabled()

            ' Maps the enum to a display string; any level other than Bronze, Silver or Gold is
            ' shown as the "none" text.
            Select Case certLevel
                Case PluginCertificationLevel.Bronze
                    certLevelString = My.Resources.CERT_LEVEL_BRONZE
                Case PluginCertificationLevel.Silver
                    certLevelString = My.Resources.CERT_LEVEL_SILVER
                Case PluginCertificationLevel.Gold
                    certLevelString = My.Resources.CERT_LEVEL_GOLD
                Case Else
                    certLevelString = My.Resources.CERT_LEVEL_NONE
            End Select

            ' The plugin object goes in the Plugin column, which no grid column displays, so each
            ' grid row keeps a reference to its plugin.
            dtRowPluginData.Item("Plugin") = plugin
            dtRowPluginData.Item("Name") = plugin.getPluginName()
            dtRowPluginData.Item("Version") = plugin.getPluginVersion().ToString()
            ' Runnable, Visible and Enabled are text columns, so the flags are stored as "Yes" or
            ' "No" strings and sort as text.
            dtRowPluginData.Item("Runnable") = IIf(blnRunnable, "Yes", "No")
            dtRowPluginData.Item("Visible") = IIf(blnVisible, "Yes", "No")
            dtRowPluginData.Item("Enabled") = IIf(blnEnabled, "Yes", "No")
            dtRowPluginData.Item("CertificationLevel") = certLevelString
            ' Only colCertificationImage shows this image; the other image columns bound to
            ' CertificationImage are never added to the grid.
            dtRowPluginData.Item("CertificationImage") = plugin.getCertificationLevelImage()
            dtRowPluginData.Item("Author") = plugin.getPluginAuthor()
            dtRowPluginData.Item("Website") = plugin.getPluginWebsite()

            Me.dsPluginData.Tables(0).Rows.Add(dtRowPluginData)

        Next

        ' Starts with an ascending sort on Name. This also stores Ascending in the Name column's
        ' Tag, so the first click on that header sorts it descending.
        sortColumn(Me.grdPluginDetails.Columns("colName"))

    End Sub

    ''' <summary>
    ''' Because the grid's DataError event has a handler, the grid does not show its default error
    ''' dialog; binding errors here go unreported.
    ''' </summary>
    Private Sub grdPluginDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdPluginDetails.DataError

    End Sub

    '---------------------------------------------------------------------------------------
    ' Purpose:  opens the website of the clicked link cell in the default browser
    '
    '
    '---------------------------------------------------------------------------------------
    Private Sub grdPluginDetails_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPluginDetails.CellContentClick

        ' if the click is on header, return
        If e.ColumnIndex < 0 Then Exit Sub

        ' Header clicks have a RowIndex of -1, so the row check below also keeps them out of the
        ' link branch.
        Dim column As DataGridViewColumn = Me.grdPluginDetails.Columns(e.ColumnIndex)

        ' if the column is not found, return
        If column Is Nothing Then Exit Sub

        ' launch the website url in default browser if the clicked column is web site link
        If column.Name = "colWebsite" AndAlso e.RowIndex >= 0 Then
            ' The cast is valid because colWebsite is a DataGridViewLinkColumn, whose cells are
            ' link cells.
            Dim linkCell As DataGridViewLinkCell = DirectCast(Me.grdPluginDetails.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewLinkCell)
            If Not (linkCell Is Nothing) Then
                Dim url As String = linkCell.Value.ToString()
                If Not url Is Nothing Then
                    url = url.Trim()
                    ' Launches only when the website text is non-blank; for a row with DBNull,
                    ' ToString gives an empty string and nothing opens.
                    If (url.Length > 0) Then
                        ' Process.Start on a URL string hands it to the shell, which opens it with
                        ' the default browser.
                        System.Diagnostics.Process.Start(linkCell.Value)
                    End If
                End If
            End If


        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Purpose:  toggles the sort order upon clicking the header
    '
    '
    '---------------------------------------------------------------------------------------
    Private Sub grdPluginDetails_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdPluginDetails.ColumnHeaderMouseClick

        ' This runs for every column, including those marked NotSortable; sortColumn decides
        ' direction and glyph.
        Dim column As DataGridViewColumn = Me.grdPluginDetails.Columns(e.ColumnIndex)
        sortColumn(column)


    End Sub

    '---------------------------------------------------------------------------------------
    ' Purpose:  sorts the colum content
    '
    '
    '---------------------------------------------------------------------------------------
    Private Sub sortColumn(ByVal column As DataGridViewColumn)


        ' The image column has no sortable text, so clicks on it sort by the certification level
        ' text column instead.
        If column.Name = "colCertificationImage" Then
            column = Me.grdPluginDetails.Columns("colCertificationLevel")
        End If

        ' set the default sort direction
        Dim sortDirection As ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending
        Dim glyphOrder As SortOrder = SortOrder.Ascending

        ' Tag holds the direction last used on this column. Ascending equals 0, so an ascending
        ' column flips to descending, and any other Tag, including none, gives ascending. For
        ' example, three clicks on Author sort ascending, then descending, then ascending again.
        If TypeOf column.Tag Is ComponentModel.ListSortDirection AndAlso CInt(column.Tag) = 0 Then
            sortDirection = ComponentModel.ListSortDirection.Descending
            glyphOrder = SortOrder.Descending
        End If

        ' The new direction is stored in Tag after sorting so the next click on the same column
        ' reverses it; each column keeps its own Tag.
        Me.grdPluginDetails.Sort(column, sortDirection)
        column.Tag = sortDirection

        ' The glyph is set only on sortable columns, so sorting by certification level shows no
        ' arrow.
        If column.SortMode <> DataGridViewColumnSortMode.NotSortable Then
            column.HeaderCell.SortGlyphDirection = glyphOrder
        End If

    End Sub

    Private Sub btnReqEnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReqEnt.Click
        Dim objSender As New MailSender
        ' Sends the request with a fixed subject and an empty body.
        objSender.sendEmail(REQ_ENT_EMAIL_ID, "Synergy Entitlement Request", "")
    End Sub
End Class
