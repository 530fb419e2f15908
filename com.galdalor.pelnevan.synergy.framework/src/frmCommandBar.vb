Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports ICreate.Controls.Bars
Partial Public Class frmCommandBar
    Inherits SynergyForm

    Public Sub New()
        MyBase.New(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs InitializeComponent first, because the panels don't exist before it. The expand and
    ''' collapse calls then override the designer's Collapsed flags: Planning starts expanded even
    ''' though the designer marks it collapsed.
    ''' </summary>
    Protected Overrides Sub initializeForm()

        Me.InitializeComponent()

        Me.cgpnlPortfolio.Expand()
        Me.cgpnlPlanning.Expand()
        Me.cgpnlModeling.Expand()
        Me.cgpnPerformanceSizing.Collapse()
        Me.cgpnlEnvironmental.Collapse()
        Me.cgpnlDesigners.Collapse()
        Me.cgpnlReports.Collapse()
        Me.cgpnlReference.Collapse()
        Me.cgpnlTools.Collapse()

    End Sub

    ''' <summary>
    ''' Sizing and alignment are copied from clPortfolioProjects, which acts as the template. The
    ''' caller should run AdjustCollapsingGroupPanels afterwards to stack the new link. The link is
    ''' returned even when no panel matches its category, and then it has no parent.
    ''' </summary>
    Public Function AddCommandLink(ByVal plugin As SynergyPlugin) As CommandLink
        Dim myCat As SynergyPluginCategory
        Dim pnlCatRefHome As CollapsingGroupPanel = Nothing

        Dim clNew As CommandLink = New CommandLink()
        clNew.AutomaticHeight = False
        clNew.AutomaticSize = False
        clNew.Animate = Me.clPortfolioProjects.Animate
        clNew.Height = Me.clPortfolioProjects.Height

        clNew.ImageAlign = Me.clPortfolioProjects.ImageAlign
        clNew.TextAlign = Me.clPortfolioProjects.TextAlign

        clNew.Image = plugin.getCommandLinkBitmap
        ' Adding 99999 puts plugin links below the designer links (at Y 34 and 80), so the
        ' vertical sort keeps them after those links, ordered by plugin order. For example, order
        ' 3 gives Y 100002, which sorts after order 2 at 100001.
        clNew.Location = New System.Drawing.Point(0, 99999 + plugin.getCommandLinkOrder)
        clNew.Text = plugin.getCommandLinkText
        clNew.Enabled = plugin.isPluginEnabled

        myCat = plugin.getCommandLinkCategory

        ' Any category not listed leaves pnlCatRefHome as Nothing, so the link is never added to a
        ' panel.
        Select Case myCat
            Case SynergyPluginCategory.PORTFOLIO
                pnlCatRefHome = cgpnlPortfolio
            Case SynergyPluginCategory.PLANNING
                pnlCatRefHome = cgpnlPlanning
            Case SynergyPluginCategory.MODELING_SOLUTION
                pnlCatRefHome = cgpnlModeling
            Case SynergyPluginCategory.MODELING_PERF_CAP
                pnlCatRefHome = cgpnPerformanceSizing
            Case SynergyPluginCategory.MODELING_ENVIRONMENTAL
                pnlCatRefHome = cgpnlEnvironmental
            Case SynergyPluginCategory.DESIGNERS
                pnlCatRefHome = cgpnlDesigners
            Case SynergyPluginCategory.REPORTS
                pnlCatRefHome = cgpnlReports
            Case SynergyPluginCategory.REFERENCE
                pnlCatRefHome = cgpnlReference
            Case SynergyPluginCategory.TOOLS
                pnlCatRefHome = cgpnlTools
        End Select

        If pnlCatRefHome IsNot Nothing Then
            pnlCatRefHome.Controls.Add(clNew)
            ' Hidden plugins are still added to the panel but flagged invisible, so the
            ' re-stacking gives them no height.
            If plugin.isPluginVisible = False Then
                pnlCatRefHome.SetInvisible(clNew, True)
            End If
        End If

        Return clNew

    End Function

    ''' <summary>
    ''' The panel is matched by its control Name, such as "cgpnlTools", not by its header text. A
    ''' name that matches nothing does nothing.
    ''' </summary>
    Public Sub SetGroupPanelExpandState(ByVal strPanelName As String, ByVal bExpanded As Boolean)
        Dim refCGPnl As CollapsingGroupPanel = Me.FindGroupPanel(strPanelName)

        If refCGPnl IsNot Nothing Then
            If (bExpanded = True) Then
                refCGPnl.Expand()
            Else
                refCGPnl.Collapse()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Searches only the direct children of pnlCommandBar. The comparison is case-sensitive, and a
    ''' Nothing name returns Nothing.
    ''' </summary>
    Private Function FindGroupPanel(ByVal strPanelName As String) As CollapsingGroupPanel

        Dim retGroupPanel As CollapsingGroupPanel = Nothing

        If strPanelName IsNot Nothing Then
            Dim ctrl As Control
            For Each ctrl In Me.pnlCommandBar.Controls
                If ctrl.Name.CompareTo(strPanelName) = 0 Then
                    If TypeOf (ctrl) Is CollapsingGroupPanel Then
                        retGroupPanel = CType(ctrl, CollapsingGroupPanel)
                        Exit For
                    End If
                End If
            Next
        End If

        Return retGroupPanel

    End Function

    ''' <summary>
    ''' Each panel is re-stacked on its own, so the order of these calls does not change the result.
    ''' </summary>
    Public Sub AdjustCollapsingGroupPanels()
        AdjustCollapsingGroupPanel(Me.cgpnlPortfolio)
        AdjustCollapsingGroupPanel(Me.cgpnlPlanning)
        AdjustCollapsingGroupPanel(Me.cgpnlModeling)
        AdjustCollapsingGroupPanel(Me.cgpnPerformanceSizing)
        AdjustCollapsingGroupPanel(Me.cgpnlEnvironmental)
        AdjustCollapsingGroupPanel(Me.cgpnlDesigners)
        AdjustCollapsingGroupPanel(Me.cgpnlReports)
        AdjustCollapsingGroupPanel(Me.cgpnlReference)
        AdjustCollapsingGroupPanel(Me.cgpnlTools)

    End Sub

    ''' <summary>
    ''' Re-stacks a panel's links top to bottom from Y 34, just below the header, in their current
    ''' vertical order.
    ''' </summary>
    Private Sub AdjustCollapsingGroupPanel(ByVal cgPanel As CollapsingGroupPanel)

        If Not cgPanel Is Nothing Then

            Dim iPanelWidth As Integer = cgPanel.ClientRectangle.Width
            Dim iCurHeight As Integer = 34

            Dim iCtrls As Integer = cgPanel.Controls.Count
            ' With no controls the array is empty and the loops do nothing. ExpandedHeight then
            ' becomes 38 and the panel is hidden.
            Dim arrCtrls(iCtrls - 1) As Control

            Dim iArrCount As Integer = 0

            'Grab all of the controls in the panel
            For iArrCount = 0 To iCtrls - 1
                arrCtrls(iArrCount) = cgPanel.Controls(iArrCount)
            Next

            'Selection sort by vertical position
            For iOuter As Integer = 0 To iCtrls - 1
                Dim iSmallest As Integer = iOuter
                For iInner = iOuter + 1 To iCtrls - 1
                    If arrCtrls(iInner).Location.Y < arrCtrls(iSmallest).Location.Y Then
                        iSmallest = iInner
                    End If
                Next
                If iSmallest <> iOuter Then
                    Dim ctrlTemp As Control
                    ctrlTemp = arrCtrls(iOuter)
                    arrCtrls(iOuter) = arrCtrls(iSmallest)
                    arrCtrls(iSmallest) = ctrlTemp
                End If
            Next

            Dim iVisCount As Integer = 0
            Dim iInvisCount As Integer = 0

            For Each ctrl As Control In arrCtrls
                If cgPanel.GetInvisible(ctrl) = True Then
                    iInvisCount = iInvisCount + 1
                    ' An invisible link takes no space: it sits just past the stack, offset by the
                    ' run of hidden links. For example, with the stack at 86, two hidden links
                    ' land at 87 and 88. The next visible link resets the run.
                    ctrl.Location = New System.Drawing.Point(0, iCurHeight + iInvisCount)
                Else
                    ctrl.Location = New System.Drawing.Point(0, iCurHeight)
                    ' Visible links are stretched to the panel's client width and add their height
                    ' to the stack.
                    ctrl.Width = iPanelWidth
                    iCurHeight = iCurHeight + ctrl.Size.Height
                    iInvisCount = 0
                    iVisCount = iVisCount + 1
                End If
            Next

            ' Adds a 4-pixel margin. For example, two 52-high visible links give 34+52+52=138, so
            ' ExpandedHeight is 142.
            cgPanel.ExpandedHeight = iCurHeight + 4

            ' Hides the whole panel when no link is visible. Nothing here makes it visible again.
            If iVisCount <= 0 Then
                cgPanel.Visible = False
            End If

        End If
    End Sub

End Class
