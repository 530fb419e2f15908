Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.commonForms
Imports com.galdalor.pelnevan.synergy.common
Imports Dundas.UITypeEditors
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports com.galdalor.pelnevan.synergy.plugins.common

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

    ''' <summary>
    ''' Handles the capacity form's user interaction: nearly every input change, whether a radio
    ''' button, check box, numeric box, combo or pop-up number entry, ends in Recalculate, often
    ''' after the matching gauge is synced to the numeric value. The first tree node's Tag holds the
    ''' root data node that Clone, Copy to My Portfolio, Export to XML and the Load snapshot all
    ''' read, so the tree must have a node before any of them run. cloneFromData writes a saved root
    ''' back into the controls with bDisableUpdateSpecs set, then clears the flag and recalculates
    ''' once; Reset replays it with the copy taken at Load. Printing and tree imaging copy the
    ''' visible state of the form rather than the data.
    ''' </summary>
    Private Sub rbBase2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase2.CheckedChanged
        Recalculate()
    End Sub

    Private Sub rbBase10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase10.CheckedChanged
        Recalculate()
    End Sub

    Private Sub bbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbRefresh.Click
        Recalculate()
    End Sub

    ''' <summary>
    ''' Fills n from the live form: the StringToPrint text, the print document of each of the four
    ''' charts, and a copy of the whole tree, which is then expanded before n is shown with
    ''' ShowDialog. Nodes are rebuilt rather than moved, because a TreeNode can belong to only one
    ''' tree at a time.
    ''' </summary>
    Private Sub bbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbPrint.Click
        n.tbNumbers.Text = StringToPrint
        n.ppvDiskAllocations.Document = chartDriveAllocations.Printing.PrintDocument
        n.ppvCapacity.Document = chartCapacity.Printing.PrintDocument
        n.ppvCapacityAllocations.Document = chartCapacityAllocations.Printing.PrintDocument
        n.ppvEfficiency.Document = chartNetUsableEfficiencyMarketing.Printing.PrintDocument
        Dim trnOriginalNode As TreeNode
        Dim trnClonedPrintingNode As TreeNode
        ' Top-level nodes are copied here; IterateTreeNodesToPrint then copies each one's
        ' descendants depth-first beneath its clone.
        For Each trnOriginalNode In tvAdHocCapacityVisualizer.Nodes
            trnClonedPrintingNode = New TreeNode(trnOriginalNode.Text)
            trnClonedPrintingNode.Tag = trnOriginalNode.Tag
            trnClonedPrintingNode.Text = trnOriginalNode.Text
            trnClonedPrintingNode.Tag = trnOriginalNode.Tag
            trnClonedPrintingNode.ImageIndex = trnOriginalNode.ImageIndex
            trnClonedPrintingNode.SelectedImageIndex = trnOriginalNode.SelectedImageIndex
            n.TreeView1.Nodes.Add(trnClonedPrintingNode)
            IterateTreeNodesToPrint(trnOriginalNode, trnClonedPrintingNode)
        Next
        n.TreeView1.ExpandAll()
        n.ShowDialog()
    End Sub

    ''' <summary>
    ''' Recursively copies the children of originalNode under rootNode, carrying Text, Tag and both
    ''' image indices. Selecting rootNode and then adding through SelectedNode puts each clone under
    ''' rootNode; as a side effect, the selection in n.TreeView1 ends on the last parent visited.
    ''' </summary>
    Private Sub IterateTreeNodesToPrint(ByVal originalNode As TreeNode, ByVal rootNode As TreeNode)
        Dim trnOriginalNode As TreeNode
        Dim trnClonedPrintingNode As TreeNode
        For Each trnOriginalNode In originalNode.Nodes
            trnClonedPrintingNode = New TreeNode(trnOriginalNode.Text)
            trnClonedPrintingNode.Text = trnOriginalNode.Text
            trnClonedPrintingNode.Tag = trnOriginalNode.Tag
            trnClonedPrintingNode.ImageIndex = trnOriginalNode.ImageIndex
            trnClonedPrintingNode.SelectedImageIndex = trnOriginalNode.SelectedImageIndex
            n.TreeView1.SelectedNode = rootNode
            n.TreeView1.SelectedNode.Nodes.Add(trnClonedPrintingNode)
            IterateTreeNodesToPrint(trnOriginalNode, trnClonedPrintingNode)
        Next
    End Sub

    Private Sub bbClone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbClone.Click
        ' Node 0 must exist; its Tag is passed as the data to clone.
        cloneForm(tvAdHocCapacityVisualizer.Nodes.Item(0).Tag)
    End Sub

    Private Sub bbCopyToMyPortfolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbCopyToMyPortfolio.Click
        ' Runs the Refresh button's Recalculate first, so the root that is copied follows a
        ' recalculation of the current inputs.
        bbRefresh_Click(bbRefresh, Nothing)
        ' With no plugin attached, the button only recalculates.
        If Not (myPlugin Is Nothing) Then
            Dim root As MyPortfolioDataRootNode = CType(tvAdHocCapacityVisualizer.Nodes.Item(0).Tag, MyPortfolioDataRootNode)
            myPlugin.copyDataToMyPortfolio(root)
        End If
    End Sub

    Private Sub bbExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbExpandAll.Click
        tvAdHocCapacityVisualizer.ExpandAll()
    End Sub

    Private Sub bbCollapseTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbCollapseTree.Click
        tvAdHocCapacityVisualizer.CollapseAll()
    End Sub

    Private Sub cbEnableBCV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEnableBCV.CheckedChanged
        ' Runs the same refresh chain as a disks-per-shelf change, with updateDrivesPerShelf in
        ' place of reading the combo: rebuild the RAID list, adjust control visibility, then
        ' Recalculate.
        Me.updateDrivesPerShelf()
        PopulateRaidTypes()
        AdjustRaidControls()
        Recalculate()
    End Sub

    ''' <summary>
    ''' Shows the mirror drive count, the subtotal and the separator only while IsMirroringSelected
    ''' is true. Hides the BCV line label only on an exact, case-sensitive match with the one
    ''' hard-coded vendor name; any other vendor text, including empty, shows it.
    ''' </summary>
    Private Sub AdjustRaidControls()
        Dim fMirroringSelected As Boolean = IsMirroringSelected()
        lblTotalMirrorDrives.Visible = fMirroringSelected
        gcTotalMirrorDrives.Visible = fMirroringSelected

        lblSubTotalDrives.Visible = fMirroringSelected
        gcSubTotalDrives.Visible = fMirroringSelected

        pnlMirrorSeparator.Visible = fMirroringSelected

        If cbVendor.Text = "GaldaLor" Then
            lblEnableBCVLine1.Visible = False
        Else
            lblEnableBCVLine1.Visible = True
        End If
    End Sub

    Private Sub bbExportXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbExportToXML.Click
        ' The export takes the root as a MyPortfolioNode; the second argument is the title text
        ' passed to exportToXML.
        PluginUtil.exportToXML(CType(tvAdHocCapacityVisualizer.Nodes.Item(0).Tag, MyPortfolioNode), "Export Ad Hoc Capacity Visualization to XML")
    End Sub

    ''' <summary>
    ''' Renders the window behind handle into a new image of width by height. A bitmap compatible
    ''' with the screen DC is wrapped with Image.FromHbitmap, and the window is sent a message
    ''' asking it to paint into that image's device context. The image comes back at the requested
    ''' size whatever the window's own size, so callers size the window first.
    ''' </summary>
    Private Function GetImage(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Image
        Dim hDC As IntPtr = GetDC(IntPtr.Zero)
        Dim hDestDC As IntPtr = CreateCompatibleBitmap(hDC, width, height)
        Dim img As Image = Image.FromHbitmap(hDestDC)
        Dim g As Graphics = Graphics.FromImage(img)
        Dim dc As IntPtr = g.GetHdc()
        SendMessage(handle, 792, dc, 22)
        ' The HDC must be released before the Graphics or the image is used again, because GDI+
        ' blocks other drawing on it while the handle is held.
        g.ReleaseHdc(dc)
        g.Dispose()
        DeleteGdiObject(hDestDC)
        ReleaseDC(IntPtr.Zero, hDC)
        Return img
    End Function

    Private Declare Function DeleteGdiObject Lib "gdi32" Alias "DeleteObject" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Returns a picture of every currently visible node, not just the part on screen. The tree is
    ''' briefly resized to fit all of them and stripped of its border, dock and selection, captured
    ''' by GetImage, and then put back. Children of collapsed nodes are not in the picture, and
    ''' Nodes(0) must exist.
    ''' </summary>
    Public Function GetTreeImage(ByVal tree As TreeView) As Image
        ' offX and offY are the non-client extra, meaning the border and any scroll bars. They are
        ' added back when sizing, so that the client area equals the content.
        Dim offX As Integer = tree.Width - tree.ClientSize.Width
        Dim offY As Integer = tree.Height - tree.ClientSize.Height
        tree.Nodes(0).EnsureVisible()
        Dim height As Integer = tree.Nodes(0).Bounds.Height
        Dim wid As Integer = height
        Dim extreme As Integer = tree.Nodes(0).Bounds.Right
        Dim node As TreeNode = tree.Nodes(0).NextVisibleNode
        ' Walks NextVisibleNode from the first node: height sums each row, and extreme keeps the
        ' widest right edge. Example: three visible rows of 16 pixels with offY 4 give a tree
        ' height of 52.
        Do While Not node Is Nothing
            height += node.Bounds.Height
            If node.Bounds.Right > extreme Then
                extreme = node.Bounds.Right
            End If
            node = node.NextVisibleNode
        Loop
        Dim oldHt As Integer = tree.Height
        Dim oldWid As Integer = tree.Width
        Dim style As BorderStyle = tree.BorderStyle
        Dim scroll As Boolean = tree.Scrollable
        Dim selectedNode As TreeNode = tree.SelectedNode
        ' Clearing the selection keeps the highlight out of the image; the previous selection is
        ' restored afterwards.
        tree.SelectedNode = Nothing
        Dim dock As DockStyle = tree.Dock
        tree.Height = height + offY
        tree.Width = extreme + offX
        tree.BorderStyle = BorderStyle.None
        ' Undocking lets the new Width and Height take effect, since a docked control is sized by
        ' its parent.
        tree.Dock = DockStyle.None
        Dim bm As Image = GetImage(tree.Handle, tree.Width, tree.Height)
        tree.BorderStyle = style
        tree.Width = oldWid
        tree.Height = oldHt
        tree.Dock = dock
        tree.Scrollable = scroll
        tree.SelectedNode = selectedNode
        ' Lets queued messages from the restore, such as repaints, run before returning.
        Application.DoEvents()
        Return bm
    End Function

    Private Sub bbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the combo's Text and reads it back, comparing trimmed and case-insensitively. If the
    ''' combo ended on something else, for example because it could not take the value, the user is
    ''' warned and the combo keeps what it has. A mismatch never throws, so a restore carries on
    ''' past it.
    ''' </summary>
    Protected Sub SetAndAssert(ByRef comboBox As ComboBox, ByVal Value As String, ByVal Title As String)
        comboBox.Text = Value
        If comboBox.Text.Trim.ToLower <> Value.Trim.ToLower Then
            MsgBox(String.Format("Couldn't restore {0} value {1}: stuck at {2}", Title, Value, comboBox.Text), MsgBoxStyle.Exclamation, "Problem restoring from My Portfolio")
        End If
    End Sub

    ''' <summary>
    ''' Values outside Minimum to Maximum are never assigned, because the NumericUpDown Value setter
    ''' throws for them. Those values, and any value that does not read back equal, produce a
    ''' warning that shows the value left in place. Example: with Maximum 100, a dValue of 150
    ''' leaves Value unchanged and is reported.
    ''' </summary>
    Protected Sub SetAndAssert(ByRef control As NumericUpDown, ByVal dValue As Double, ByVal strTitle As String)
        Dim fSuccess As Boolean = False
        If dValue >= control.Minimum And dValue <= control.Maximum Then
            control.Value = dValue
            fSuccess = (control.Value = dValue)
        End If
        If Not fSuccess Then
            Dim msg As String = String.Format("Couldn't restore {0} value {1}: stuck at {2}", strTitle, dValue, control.Value)
            MessageBox.Show(msg, "Problem restoring from My Portfolio", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        control.Refresh()
    End Sub

    ''' <summary>
    ''' Writes a saved root's user selections into the controls; a root that is Nothing, or whose
    ''' NodeType is not this plugin's id, is ignored. The tree is reset to one node tagged with
    ''' mpSource, which becomes the root for later clone, copy and export. A missing child node
    ''' leaves its control as it is, and bad values are reported by SetAndAssert rather than
    ''' stopping the restore.
    ''' </summary>
    Protected Overrides Sub cloneFromData(ByVal mpSource As MyPortfolioDataRootNode)
        If Not (mpSource Is Nothing) Then
            If mpSource.NodeType = myPlugin.getPluginId Then
                ' Held True for the whole restore and cleared only after the last control is set,
                ' just before the single Recalculate.
                bDisableUpdateSpecs = True
                tvAdHocCapacityVisualizer.Nodes.Clear()
                tvAdHocCapacityVisualizer.Nodes.Add(New TreeNode)
                tvAdHocCapacityVisualizer.Nodes.Item(0).Tag = mpSource

                Dim strTextData As String = Nothing
                Dim strRAIDTypeTextData As String = Nothing
                Dim mpnChild As MyPortfolioNode
                Dim dValue As Double = Nothing
                Dim fValue As Boolean = Nothing
                'NOTE: We get away without subclassing (yet) & broadcasting from each page by repopulating everything from root
                '  This does bypass all the usual behaviors we see as a result of the page's UI controls being manipulated by the user
                '  And consequently negates any need to temporarily disable those behaviors when we're actually populating
                ' Any need for subclassing & broadcasting specific node levels would probably derive from wanting to bypass this
                '  hammer-like approach in favor of something more targeted
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeComputationalBase", False))
                If strTextData IsNot Nothing Then
                    ' "1024" or "Base2" selects base 2, and any other stored text selects base 10;
                    ' a missing node leaves both buttons unchanged.
                    Select Case strTextData
                        Case "1024", "Base2" : rbBase2.Checked = True : rbBase2.Refresh()
                        Case Else : rbBase10.Checked = True : rbBase10.Refresh()
                    End Select
                End If

                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeVendor", False))
                If strTextData IsNot Nothing Then
                    ' The vendor text is kept so the RAID type step can tell when the RAID node
                    ' holds the vendor name instead of a RAID type.
                    strRAIDTypeTextData = strTextData
                    SetAndAssert(cbVendor, strTextData, "Vendor")
                    cbVendor.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeOS", False))
                If strTextData IsNot Nothing Then
                    ' This one stored OS string is rewritten to the release named here before it
                    ' is applied; any other value is applied as saved.
                    If strTextData = "DOT X.X.X" Then strTextData = "DOT 7.3"
                    SetAndAssert(cbOperatingSystem, strTextData, "Operating System")
                    cbOperatingSystem.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodePlatform", False))
                If strTextData IsNot Nothing Then
                    SetAndAssert(cbPlatform, strTextData, "Platform")
                    cbPlatform.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeDriveType", False))
                ' Drops the space before GB, so a stored "500 GB" is matched as "500GB".
                If strTextData IsNot Nothing AndAlso strTextData.Contains(" GB") Then strTextData = strTextData.Replace(" GB", "GB")
                If strTextData IsNot Nothing Then
                    SetAndAssert(cbDriveType, strTextData, "Drive Type")
                    cbDriveType.Refresh()
                    cbRAIDType.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeQtyShelves", False))
                If strTextData IsNot Nothing Then
                    SetAndAssert(cbQtyShelves, strTextData, "Shelf Quantity")
                    cbQtyShelves.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeDisksPerShelf", False))
                If strTextData IsNot Nothing Then
                    SetAndAssert(cbNumberOfDisksPerShelf, strTextData, "Disks per Shelf")
                    cbNumberOfDisksPerShelf.Refresh()
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeInternalDriveType", False))
                If strTextData IsNot Nothing AndAlso strTextData.Contains(" GB") Then strTextData = strTextData.Replace(" GB", "GB")
                ' "None" is not applied, which leaves the internal drive combo as it is.
                If strTextData IsNot Nothing AndAlso Not String.Equals("None", strTextData) Then
                    SetAndAssert(cbInternalDriveType, strTextData, "Internal Drive Type")
                    cbInternalDriveType.Refresh()
                End If

                ' Restored after disks per shelf, whose SelectedIndexChanged handler rebuilds the
                ' RAID list through PopulateRaidTypes, so the RAID choice is set against the
                ' rebuilt list.
                mpnChild = CType(mpSource.UserSelections, MyPortfolioNode).FindChildNodeByType("nodeRAIDType", False)
                strTextData = Nothing
                If mpnChild IsNot Nothing Then strTextData = mpnChild.TextData
                If strTextData IsNot Nothing Then
                    ' When TextData repeats the vendor name, the RAID type is read from the node's
                    ' label instead, as the text after its colon.
                    If strTextData = strRAIDTypeTextData Then strTextData = getLabelValue(mpnChild)
                    SetAndAssert(cbRAIDType, strTextData, "RAID Type")
                    cbRAIDType.Refresh()
                End If

                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodePctSnapShotReserve", False))
                If strTextData IsNot Nothing Then
                    dValue = 0.0
                    ' Text that does not parse leaves both the knob and the numeric box unchanged.
                    ' A parsed value outside the numeric box's range is reported by SetAndAssert,
                    ' while the knob keeps the value.
                    If Double.TryParse(strTextData, dValue) Then
                        gcKnobPctSnapShotReserve.CircularGauges.Item("Default").Knobs("Default").Value = dValue
                        gcKnobPctSnapShotReserve.Refresh()
                        SetAndAssert(nUpDnPctSnapShotReserve, dValue, "Percent Snapshot Reserve")
                    End If
                End If

                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeEnableBCV", False))
                If strTextData IsNot Nothing Then
                    fValue = False
                    If Boolean.TryParse(strTextData, fValue) Then
                        ' Setting Checked raises cbEnableBCV_CheckedChanged when the value
                        ' differs, which rebuilds the RAID list and recalculates.
                        cbEnableBCV.Checked = fValue
                    End If
                End If

                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeHotSpares", False))
                If strTextData IsNot Nothing Then
                    dValue = 0.0
                    If Double.TryParse(strTextData, dValue) Then
                        ' The gauge pointer, the numeric box and the total indicator are all set
                        ' to the same count; when the numeric value changes,
                        ' nUpDnHotSpares_ValueChanged also runs.
                        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").Value = dValue
                        SetAndAssert(nUpDnHotSpares, dValue, "Hot Spares")
                        gcTotalHotSpares.NumericIndicators.Item("Indicator1").Value = dValue
                    End If
                End If
                strTextData = CStr(CType(mpSource.UserSelections, MyPortfolioNode).GetChildNodeData("nodeDrivesPerRAIDGroup", False))
                If strTextData IsNot Nothing Then
                    dValue = 0.0
                    If Double.TryParse(strTextData, dValue) Then
                        SetAndAssert(nUpDnDrivesPerRAIDGroup, dValue, "Drives per RAID Group")
                        gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Pointers("Default").Value = dValue
                        gcLinearDrivesPerRAIDGroup.Refresh()
                    End If
                End If

                ' Recalculation runs once here, with all inputs in place.
                bDisableUpdateSpecs = False
                Recalculate()
            End If
        End If
    End Sub

    Private Sub bbResetToOriginalValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbResetToOriginalValues.Click
        ' mpOriginalData is the copy taken at Load; if it is Nothing, cloneFromData does nothing.
        cloneFromData(mpOriginalData)
    End Sub

    Protected Overrides Sub OnLayout(ByVal levent As System.Windows.Forms.LayoutEventArgs)
        ' Drawing is suspended with WM_SETREDRAW for the whole pass and resumed at the end,
        ' followed by a full invalidate, so the interim 100-pixel columns are never painted.
        SendMessage(Me.Handle, WM_SETREDRAW, IntPtr.Zero, 0)
        ' Turn off Layout so that when retrieving clientsize the layout doesn't adjust the layout. 
        layoutOperationalConfig.ColumnStyles(0).Width = 100
        layoutOperationalConfig.ColumnStyles(1).Width = 100
        layoutOperationalConfig.ColumnStyles(2).Width = 100
        layoutOperationalConfig.Width = 300
        MyBase.OnLayout(levent)
        ' ideal is the group box width less the layout's left margin on both sides. Each of the
        ' first two columns gets three tenths of it, no narrower than the minimum width of
        ' gbHotSpares and no wider than that minimum plus the growth the hot spares box allows.
        ' The third column takes the rest, but never less than cw. Example: ideal 600, minimum 150
        ' and growth 50 give cw = min(200, max(150, 180)) = 180, and a third column of max(180,
        ' 240) = 240.
        Dim ideal As Integer = gbOperationalConfigurationSelections.Width - 2 * layoutOperationalConfig.Left
        Dim cw As Integer = gbHotSpares.MinimumSize.Width
        Dim mw As Integer = cw + (nUpDnHotSpares.MaximumSize.Width - nUpDnHotSpares.MinimumSize.Width)
        cw = Math.Min(mw, Math.Max(cw, ideal * 3 / 10))
        layoutOperationalConfig.ColumnStyles(0).Width = cw
        layoutOperationalConfig.ColumnStyles(1).Width = cw
        layoutOperationalConfig.ColumnStyles(2).Width = Math.Max(cw, ideal - (2 * cw))
        layoutOperationalConfig.Width = ideal
        gcKnobPctSnapShotReserve.Invalidate(True)
        SendMessage(Me.Handle, WM_SETREDRAW, New IntPtr(1), 0)
        Me.Invalidate(True)
    End Sub

    Private Sub frmAdHocCapacityVisualizer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The snapshot below is taken after the first Recalculate, so Reset returns to the state
        ' the form had after that calculation.
        tvAdHocCapacityVisualizer.ImageList = SynergyImages.myPortfolioImages

        Recalculate()

        ' in order to replica the behavior of the clone plugin, we need to force a refresh
        ' this requires a rethink on how a plugin is structured (passing off the actual time to 
        ' process when plugin is actually added rather than when it is show()n
        Dim mpCurrentData As MyPortfolioDataRootNode = CType(tvAdHocCapacityVisualizer.Nodes.Item(0).Tag, MyPortfolioDataRootNode)
        ' The node returned by cloneNode, not the live root, is kept as mpOriginalData for Reset.
        Dim mpNew As MyPortfolioNode = MyPortfolioNodeFactory.Instance.cloneNode(mpCurrentData)
        mpOriginalData = CType(mpNew, MyPortfolioDataRootNode)
    End Sub

    ''' <summary>
    ''' Returns the label text after its first colon with leading spaces removed; for example, "RAID
    ''' Type: RAID 5" gives "RAID 5". A null node or label, a label with no colon, or a colon as the
    ''' last character all give an empty string.
    ''' </summary>
    Private Function getLabelValue(ByVal mpNode As MyPortfolioNode) As String
        Dim strText As String = String.Empty
        If mpNode IsNot Nothing AndAlso mpNode.Label IsNot Nothing Then
            Dim iSepLoc = mpNode.Label.IndexOf(":")
            If iSepLoc >= 0 And iSepLoc + 1 < mpNode.Label.Length Then
                strText = mpNode.Label.Substring(iSepLoc + 1).TrimStart
            End If
        End If
        Return strText
    End Function

    Private Sub nUpDnPctSnapShotReserve_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnPctSnapShotReserve.Enter
        NumericUpDownContentsSelect(nUpDnPctSnapShotReserve)
    End Sub

    Private Sub nUpDnPctSnapShotReserve_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnPctSnapShotReserve.ValueChanged
        ' The knob follows the numeric box, and Refresh repaints the form before Recalculate runs.
        gcKnobPctSnapShotReserve.CircularGauges.Item("Default").Knobs("Default").Value = CDbl(nUpDnPctSnapShotReserve.Value)
        Me.Refresh()
        Recalculate()
    End Sub

    Private Sub nUpDnHotSpares_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnHotSpares.Enter
        NumericUpDownContentsSelect(nUpDnHotSpares)
    End Sub

    Private Sub nUpDnHotSpares_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnHotSpares.ValueChanged
        Dim Index As Integer = CInt(nUpDnHotSpares.Value)
        Dim Index2 As Integer
        If Index > 0 Then
            Index2 = Index - 1
        Else
            Index2 = 0
        End If

        ' The count is remembered in lastHotSparesIntention only while getTotalDrives is above
        ' zero, so changes made with no drives configured do not overwrite it.
        If getTotalDrives() > 0 Then
            lastHotSparesIntention = Index
        End If

        gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").Value = CDbl(nUpDnHotSpares.Value)
        gcTotalHotSpares.NumericIndicators.Item("Indicator1").Value = CDbl(nUpDnHotSpares.Value)
        Me.Refresh()
        Recalculate()
    End Sub

    Private Sub nUpDnDrivesPerRAIDGroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnDrivesPerRAIDGroup.Enter
        NumericUpDownContentsSelect(nUpDnDrivesPerRAIDGroup)
        ' Merely focusing the box marks drives per RAID group as user-specified, even if the value
        ' is never changed.
        nUpDnDrivesPerRAIDGroupUserSpecd = True
    End Sub

    Private Sub nUpDnDrivesPerRAIDGroup_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDnDrivesPerRAIDGroup.ValueChanged
        gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Pointers("Default").Value = CDbl(nUpDnDrivesPerRAIDGroup.Value)
        Me.Refresh()
        Recalculate()
    End Sub

    Private Sub tcSnapshotMirroring_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcSnapshotMirroring.SelectedIndexChanged
        ' Any tab other than intSnapshotMirroringEnabledTabNdx is sent back to the allowed tab.
        ' The message is built before switching back, so it names the tab the user picked. Setting
        ' SelectedIndex raises this handler again, but with the allowed index it does nothing, so
        ' there is no loop.
        If tcSnapshotMirroring.SelectedIndex <> intSnapshotMirroringEnabledTabNdx Then
            Dim tabname As String = "The " + tcSnapshotMirroring.TabPages.Item(tcSnapshotMirroring.SelectedIndex).Text + " tab is not valid when the vendor is " + cbVendor.Text
            tcSnapshotMirroring.SelectedIndex = intSnapshotMirroringEnabledTabNdx

            MsgBox(tabname, MsgBoxStyle.OkOnly, "Tab is disabled")
        End If

    End Sub

    Private Sub clPctSnapshotReserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clPctSnapshotReserve.Click
        ' The pop-up entry is bounded to 0 through 100. Setting the numeric box runs its
        ' ValueChanged handler, which updates the knob and recalculates.
        Dim frmEnterNumber As New frmEnterNumber(0, 100)
        frmEnterNumber.ShowDialog()
        If frmEnterNumber.getValue <> Nothing Then
            nUpDnPctSnapShotReserve.Value = frmEnterNumber.getValue
        End If

        frmEnterNumber.Close()
        frmEnterNumber.Dispose()
    End Sub

    Private Sub clHotSpares_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clHotSpares.Click
        ' The bounds come from the gauge scale's Minimum and Maximum, converted to Integer.
        Dim frmEnterNumber As New frmEnterNumber(CInt(gcLinearHotSpares.LinearGauges.Item("Default").Scales.Item("Default").Minimum), CInt(gcLinearHotSpares.LinearGauges.Item("Default").Scales.Item("Default").Maximum))
        frmEnterNumber.ShowDialog()
        If frmEnterNumber.getValue <> Nothing Then
            Dim hotSpares As Integer = frmEnterNumber.getValue
            gcLinearHotSpares.LinearGauges.Item("Default").Pointers("Default").Value = hotSpares
            ' Setting the numeric box also runs nUpDnHotSpares_ValueChanged, which syncs the gauge
            ' and the indicator and then recalculates.
            nUpDnHotSpares.Value = hotSpares

            If getTotalDrives() > 0 Then
                lastHotSparesIntention = hotSpares
            End If
        End If

        frmEnterNumber.Close()
        frmEnterNumber.Dispose()
    End Sub

    Private Sub clDrivesPerRAIDGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clDrivesPerRAIDGroup.Click
        Dim frmEnterNumber As New frmEnterNumber(CInt(gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Scales.Item("Default").Minimum), CInt(gcLinearDrivesPerRAIDGroup.LinearGauges.Item("Default").Scales.Item("Default").Maximum))
        frmEnterNumber.ShowDialog()
        If frmEnterNumber.getValue <> Nothing Then
            Dim nUpDnDrivesPerRAIDGroupValue As Integer = CInt(frmEnterNumber.getValue)
            ' setDrivesPerRaidGroup applies the value, and the user-specified flag is set
            ' afterwards, as the Enter handler does for typed entry.
            setDrivesPerRaidGroup(nUpDnDrivesPerRAIDGroupValue)
            nUpDnDrivesPerRAIDGroupUserSpecd = True
            Me.Refresh()
        End If
        frmEnterNumber.Close()
        frmEnterNumber.Dispose()
    End Sub

    Private Sub cbNumberOfDisksPerShelf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNumberOfDisksPerShelf.SelectedIndexChanged
        Dim item As SynergyDataManagerItem = CType(cbNumberOfDisksPerShelf.SelectedItem, SynergyDataManagerItem)
        ' An empty selection counts as zero drives per shelf; otherwise the item's node is
        ' converted to Integer. The RAID list, the shelf quantities and the control visibility are
        ' then rebuilt in that order before recalculating.
        If item Is Nothing Then
            Me.DrivesPerShelf = 0
        Else
            Me.DrivesPerShelf = CInt(item.GetNode)
        End If
        PopulateRaidTypes()
        PopulateShelfQuantities()
        AdjustRaidControls()
        Recalculate()
    End Sub

    ''' <summary>
    ''' Retrieve the list of vendors
    ''' </summary>
    ''' <returns>List of vendors.</returns>
    Private Function getVendors() As List(Of Object)
        Dim items As New List(Of Object)
        Return items
    End Function

    ''' <summary>
    ''' Retrieve the list of operating system for the specified vendor
    ''' </summary>
    ''' <param name="vendor">Vendor from which to retrieve the operating system.</param>
    ''' <returns>List of operating systems.</returns>
    Private Function getOperatingSystems(ByVal vendor As Object) As List(Of Object)
        Dim items As New List(Of Object)
        Return items
    End Function

    ''' <summary>
    ''' Retrieve the list of platform for the specified operating system
    ''' </summary>
    ''' <param name="operatingSystem">Operating for which to retrieve the platform.</param>
    ''' <returns>List of platforms.</returns>
    Private Function getPlatforms(ByVal operatingSystem As Object) As List(Of Object)
        Dim items As New List(Of Object)
        Return items
    End Function

    ''' <summary>
    ''' Retrieve the list of drives for the specified platform
    ''' </summary>
    ''' <param name="platform">Platform for which to retrieve the drives.</param>
    ''' <returns>List of drives.</returns>
    Private Function getDrives(ByVal platform As Object) As List(Of Object)
        Dim items As New List(Of Object)
        Return items
    End Function

    ''' <summary>
    ''' Retrieve the selected platform in the combobox
    ''' </summary>
    ''' <returns>Selected platform item or nothing if nothing is selected.</returns>
    Private Function getSelectedPlatform() As BoundPlatformOSRow
        ' Returns Nothing when the combo is empty, when nothing is selected, or when the item's
        ' node is not a BoundPlatformOSRow; the failing call or cast is caught and discarded.
        Dim items As BoundPlatformOSRow = Nothing
        If cbPlatform.Items.Count > 0 Then
            Dim item As SynergyDataManagerPlatform = CType(cbPlatform.SelectedItem, SynergyDataManagerPlatform)

            Try
                items = CType(item.GetNode, BoundPlatformOSRow)
            Catch ex As Exception

            End Try

        End If
        Return items
    End Function

    ''' <summary>
    ''' Retrieve the selected vendor in the vendor combobox
    ''' </summary>
    ''' <returns>Selected vendor or nothing if nothing is selected</returns>
    Private Function getSelectedVendor() As VendorRow
        ' Follows the same pattern for the vendor combo: Nothing when the combo is empty, when
        ' nothing is selected, or when the node is not a VendorRow.
        Dim items As VendorRow = Nothing
        If cbVendor.Items.Count > 0 Then
            Dim item As SynergyDataManagerItem = CType(cbVendor.SelectedItem, SynergyDataManagerItem)

            Try
                items = CType(item.GetNode, VendorRow)
            Catch ex As Exception

            End Try
        End If
        Return items
    End Function

End Class
