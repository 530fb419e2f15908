Imports Syncfusion.Windows.Forms.Tools
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.common

''' <summary>
''' Shows one saved portfolio entry across tabs. setDetailsData clears every view, fills the
''' selections and results trees through setTreeView and the specifications grid through
''' setGridView, then keeps the node in mpData. Toggling the hidden-data box calls setDetailsData
''' again with that same node, so the trees are rebuilt with or without hidden nodes. The Model tab
''' is present only when the entry has a model and bDeveloperFlag is set. On the results tree, nodes
''' of type "xmlInputResultForMyPortfolio" offer a menu that copies their TextData to the clipboard.
''' </summary>
Public Class frmMyPortfolioPluginDetails
    Private mpData As MyPortfolioNode = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        wbXmlViewer.ScriptErrorsSuppressed = True

    End Sub

    Public Sub setDetailsData(ByVal mpNode As MyPortfolioNode)
        tvSelections.Nodes.Clear()
        tvResults.Nodes.Clear()
        gridMetaData.Rows.Clear()
        gridMetaData.ColumnCount = 2

        'Do not want to unnecessarily reset already established states
        If mpNode IsNot mpData Then
            chkDisplayHiddenData.Checked = False
            tabControl.SelectTab( 0 )
        End If

        If Not mpNode Is Nothing AndAlso TypeOf mpNode Is MyPortfolioDataRootNode Then
            Dim mpDataRoot As MyPortfolioDataRootNode = mpNode
            'Populate
            Me.setTreeView(tvSelections, mpDataRoot.UserSelections)
            Me.setTreeView(tvResults, mpDataRoot.Results)
            Me.setGridView(gridMetaData, mpDataRoot.Specifications)
            If mpDataRoot.Model Is Nothing Or Not bDeveloperFlag Then
                tabControl.Controls.Remove(tabModel)
            Else
                ' Without this check a second Add would duplicate the tab; a re-added tab goes to
                ' the end of the strip.
                If Not tabControl.Controls.Contains(tabModel) Then
                    tabControl.Controls.Add(tabModel)
                End If
                Dim sXML As String = mpDataRoot.Model.GetXml
                modXmlUtil.SetWebBrowserXML(wbXmlViewer, sXML)
            End If
        End If
        mpData = mpNode

    End Sub

    Private Sub setTreeView(ByVal tv As TreeViewAdv, ByVal mpNode As MyPortfolioNode)
        tv.BeginUpdate()
        SynergyImages.setTreeViewImages(tv)
        tv.Nodes.Clear()

        If Not mpNode Is Nothing Then
            ' The flag is read only while a tree is being built, so a change of the checkbox takes
            ' effect only through the rebuild in its handler.
            Dim bIncludeNonInputNodes As Boolean = chkDisplayHiddenData.Checked

            Dim tn As TreeNodeAdv = MyPortfolioNodeFactory.Instance.createTreeNodeAdv(mpNode, Nothing, bIncludeNonInputNodes, True)
            If Not tn Is Nothing Then
                tv.Nodes.Add(tn)
                tv.ExpandAll()
                tv.SelectedNode = tv.Nodes.Item(0)
                tv.EnsureVisible(tv.SelectedNode)
            End If
        End If

        tv.EndUpdate()

    End Sub

    Private Sub setGridView(ByVal gv As DataGridView, ByVal mpNode As MyPortfolioNode)
        gv.Rows.Clear()
        Dim lstLabels As New ArrayList
        ' Each child label is split at its first colon, for example "Size : Large" becomes "Size"
        ' and "Large"; a label with no colon gives the whole label as the key and an empty value.
        For Each mpItem As MyPortfolioNode In mpNode.Children
            Dim sLabel As String = mpItem.Label
            Dim iPos As Integer = sLabel.IndexOf( ":" )
            Dim sKey As String = If( iPos >= 0, sLabel.Substring( 0, iPos ), sLabel ).Trim
            Dim sValue As String = If( iPos >= 0, sLabel.Substring( iPos + 1 ), String.Empty ).Trim
            Dim iIns As Integer = -1
            Dim i As Integer
            ' Insertion sort on the key: the new pair goes before the first key that compares
            ' greater. With keys Color and Weight, Size sorts after Color and before Weight, so
            ' iIns is 1; equal keys stay in arrival order.
            For i = 0 To lstLabels.Count - 1
                Dim sArray() As String = lstLabels( i )
                Dim sCheck As String = sArray( 0 )
                If sKey.CompareTo( sCheck ) < 0 Then
                    iIns = i
                    Exit For
                End If
            Next

            ' An iIns of -1 means no greater key was found, so the pair is appended.
            If iIns >= 0 Then
                lstLabels.Insert( iIns, New String() {sKey, sValue} )
            Else
                lstLabels.Add( New String() {sKey, sValue} )
            End If
        Next
        For Each s As String() In lstLabels
            ' Each two-element array fills the two columns set in setDetailsData.
            gv.Rows.Add( s )
        Next

    End Sub

    Private Sub chkDisplayHiddenData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayHiddenData.CheckedChanged
        setDetailsData( Me.mpData )
    End Sub

    Private Sub tvResults_ShowContextMenu(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.ShowContextMenuEventArgs) Handles tvResults.ShowContextMenu
        Dim cm As ContextMenuStrip = mnuPluginDetails
        Dim tn As TreeNodeAdv = tvResults.SelectedNode
        If Not cm Is Nothing AndAlso Not tn Is Nothing Then
            Dim mpNode As MyPortfolioNode = CType(tn.Tag, MyPortfolioNode)
            If mpNode.NodeType = "xmlInputResultForMyPortfolio" Then
                ' The event point is in screen coordinates; it is converted to tree coordinates
                ' and shifted 5 pixels right.
                Dim pt As Point = tvResults.PointToClient(e.Point)
                pt.X = pt.X + 5
                cm.Show(tvResults, pt)
            End If
        End If
        ' Set on every path, so the event counts as handled even when no menu is shown.
        e.Cancel = True
    End Sub

    Private Sub mnuPluginDetailsCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPluginDetailsCopyToClipboard.Click
        Dim tn As TreeNodeAdv = tvResults.SelectedNode
        If Not tn Is Nothing Then
            Dim mpNode As MyPortfolioNode = CType(tn.Tag, MyPortfolioNode)
            ' Clipboard.SetText rejects an empty string, so empty text leaves the clipboard
            ' unchanged.
            If Not String.IsNullOrEmpty( mpNode.TextData ) Then
                Clipboard.SetText( mpNode.TextData )
            End If
        End If
    End Sub
End Class
