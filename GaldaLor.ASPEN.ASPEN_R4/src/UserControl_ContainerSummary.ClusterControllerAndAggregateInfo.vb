'************************************************************************************************
' Name:	UserControl_ContainerSummary.vb
' Description:  Container summary:  provides some overall summaries of each filer/cluster/aggr/LUN/FlexVol
'************************************************************************************************
Imports System.Xml.Serialization
Imports CalreRix
Imports ErrorCheckEngine

Partial Public Class UserControl_ContainerSummary
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    Public Event ShowController As ShowControllerEventHandler

    ''' <summary>
    ''' These WithEvents fields are assigned in SetProject, and assigning them attaches any
    ''' Handles-clause handlers for these tables' events to the dataset's live tables.
    ''' </summary>
    Private WithEvents myFilerTable As FilerDataSet.FilerDataTable
    Private WithEvents myStorageTable As FilerDataSet.StorageSystemDataTable
    Private WithEvents myAggrTable As FilerDataSet.AggregateDataTable
    Private WithEvents myFlexVolTable As FilerDataSet.FlexVolDataTable
    Private WithEvents myQtreeTable As FilerDataSet.QtreeDataTable
    Private WithEvents myLunTable As FilerDataSet.LUNDataTable

    Public Event ShowSummaryChannelCheckedChanged As ShowSummaryChannelCheckedChangedEventHandler

    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        Me.GroupBox_AggrSummary.Visible = False
        Me.GroupBox_ControllerSummary.Visible = False
        Me.GroupBox_FlexvolSummary.Visible = False
        Me.GroupBox_LUNSummary.Visible = False
        Me.GroupBox_iGroupSummary.Visible = False
        Me.GroupBox_ClusterSummary.Visible = True
        ' The box shown first sits in the slot showSummaryPanel looks in; font scaling (Mono's fonts
        ' measure wider) moves the designer's (3, 20) off it, and the box would never be put away.
        Me.GroupBox_ClusterSummary.Location = New System.Drawing.Point(3, y_point)

        ' If neither radio button is checked, unit keeps whatever value it already held.
        If Me.RadioButton_UnitGB.Checked Then
            unit = "GB"
        ElseIf Me.RadioButton_UnitTB.Checked Then
            unit = "TB"
        End If

        ' DataTables are reference types, so each field refers to the same table object held by
        ' FilerDS and sees its rows as they change.
        Me.myFilerTable = Me.FilerDS.Filer
        Me.myStorageTable = Me.FilerDS.StorageSystem
        Me.myAggrTable = Me.FilerDS.Aggregate
        Me.myFlexVolTable = Me.FilerDS.FlexVol
        Me.myQtreeTable = Me.FilerDS.Qtree

        Me.myLunTable = Me.FilerDS.LUN
    End Sub

    ''' <summary>
    ''' Panel codes are 0 aggregate, 1 cluster, 2 controller, 3 FlexVol, 4 LUN and 5 iGroup. Code 5
    ''' only switches the box and fills nothing, and any other code selects no box, so the display
    ''' stays as it was while currentRecordID is still updated.
    ''' </summary>
    Public Sub showSummaryPanel(ByVal id As Integer, ByVal panel As Integer)
        'Find the current panel
        Dim topLeft As New Point(3, y_point) 'the top-left place where all the controls are showing
        Dim currentControl As Control 'the control that is currently being displayd

        ' Whatever control sits at the shared slot is taken as the panel now shown. Skip None
        ' means hidden children are found too.
        currentControl = Me.GetChildAtPoint(topLeft, GetChildAtPointSkip.None)

        Dim selectedGroupBox As GroupBox = Nothing

        Select Case panel
            Case 0
                selectedGroupBox = Me.GroupBox_AggrSummary
                Me.populateAggrInfo(id)

            Case 1
                selectedGroupBox = Me.GroupBox_ClusterSummary
                Me.populateClusterInfo(id)

            Case 2
                selectedGroupBox = Me.GroupBox_ControllerSummary
                Me.populateControllerInfo(id)

            Case 3
                selectedGroupBox = Me.GroupBox_FlexvolSummary
                Me.populateFlexvolInfo(id)

            Case 5
                selectedGroupBox = Me.GroupBox_iGroupSummary

            Case 4
                selectedGroupBox = Me.GroupBox_LUNSummary
                Me.populateLUNInfo(id)
        End Select

        ' The box is swapped only when the code differs from currentPanelid. Selecting another
        ' item of the same kind just refreshes the labels in place, which the populate call above
        ' has already done.
        If (Not (selectedGroupBox Is Nothing) And Not (currentPanelid = panel)) Then
            'hide the current panel
            If Not (currentControl Is Nothing) Then
                ' Because GetChildAtPoint skips nothing, a box that was only hidden would still be
                ' found at the slot, so the old box is also moved out to x2_point to leave the
                ' slot to the newly placed box.
                currentControl.Location = New System.Drawing.Point(Me.x2_point, Me.y_point) 'move the current panel out of the way
                currentControl.Visible = False 'Hide the current panel
            End If
            selectedGroupBox.Visible = True 'show the selected panel
            selectedGroupBox.Location = topLeft
            Me.currentPanelid = panel 'record this selected panel into the current panel


        End If
        Me.currentRecordID = id
    End Sub

    ''' <summary>
    ''' Adds the partner filer's aggregate, volume and LUN counts and sizes to the primary's when
    ''' the storage system is clustered. For example, a primary with 4 aggregates totalling 10 and a
    ''' partner with 3 totalling 8 give 7 and 18 in the current unit.
    ''' </summary>
    Private Sub populateClusterInfo(ByVal id As Integer)
        Dim clusterRow As FilerDataSet.StorageSystemRow

        Dim aggrCount, vcount, lcount, pAggCount, pVolCount, pLunCount As Long
        Dim asize, vsize, lsize, pAsize, pVsize, pLsize As Long
        Dim primaryFilerID As Integer
        Dim secondaryFilerID As Integer
        Dim SpaceCalc As SpaceCalculator

        ' The id passed in is a cluster id, and the row's PrimaryFilerID and PartnerFilerID drive
        ' the per-controller totals below.
        clusterRow = helper.GetStorageSystemRowByClusterID(id)
        Me.cluster_cname.Text = clusterRow.ClusterName
        Me.cluster_model.Text = clusterRow.Model

        primaryFilerID = clusterRow.PrimaryFilerID
        Me.cluster_primaryName.Text = helper.GetHostnamebyFilerID(primaryFilerID)

        ' Each call is handed a count and a size variable that receive that controller's totals,
        ' with sizes in unit. VB starts these locals at zero.
        SpaceCalc = New SpaceCalculator(Me.FilerDS)
        SpaceCalc.getAggrSpaceByController(primaryFilerID, aggrCount, asize, unit)
        SpaceCalc.getVolSpaceByController(primaryFilerID, vcount, vsize, unit)
        SpaceCalc.getLUNSpaceByController(primaryFilerID, lcount, lsize, unit)

        'get the partner  info and secondary filer capacity use
        If clusterRow.Clustered = True Then
            secondaryFilerID = clusterRow.PartnerFilerID
            Me.cluster_partnerName.Text = helper.GetHostnamebyFilerID(secondaryFilerID)

            ' The partner totals go into separate p variables so the primary values are still
            ' intact when the two are summed.
            SpaceCalc.getAggrSpaceByController(secondaryFilerID, pAggCount, pAsize, unit)
            SpaceCalc.getVolSpaceByController(secondaryFilerID, pVolCount, pVsize, unit)
            SpaceCalc.getLUNSpaceByController(secondaryFilerID, pLunCount, pLsize, unit)

            'combine results
            aggrCount = aggrCount + pAggCount
            asize = asize + pAsize
            vcount = vcount + pVolCount
            vsize = vsize + pVsize
            lcount = lcount + pLunCount
            lsize = lsize + pLsize

        Else
            Me.cluster_partnerName.Text = ""
        End If

        ' The Long values become label text through implicit conversion, and sizes are shown
        ' without a unit suffix.
        Me.cluster_acount.Text = aggrCount
        Me.cluster_asize.Text = asize
        Me.cluster_vcount.Text = vcount
        Me.cluster_vsize.Text = vsize
        Me.cluster_lcount.Text = lcount
        Me.cluster_lsize.Text = lsize
    End Sub

    ''' <summary>
    ''' Blanks the cluster value labels that populateClusterInfo fills.
    ''' </summary>
    Private Sub clearClusterInfo()
        Me.cluster_cname.Text = ""
        Me.cluster_model.Text = ""
        Me.cluster_primaryName.Text = ""
        Me.cluster_acount.Text = ""
        Me.cluster_asize.Text = ""
        Me.cluster_vcount.Text = ""
        Me.cluster_vsize.Text = ""
        Me.cluster_lcount.Text = ""
        Me.cluster_lsize.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the same three calculator queries as the cluster view, but for a single filer id. If no
    ''' filer row has that id, the labels keep their previous contents.
    ''' </summary>
    Private Sub populateControllerInfo(ByVal id As Integer)
        Dim filerRow As FilerDataSet.FilerRow
        Dim aggrCount, vcount, lcount As Long
        Dim asize, vsize, lsize As Long
        Dim SpaceCalc As SpaceCalculator

        filerRow = FilerDS.Filer.FindByFilerID(id)
        SpaceCalc = New SpaceCalculator(Me.FilerDS)
        If Not filerRow Is Nothing Then

            Me.controller_hname.Text = filerRow.Hostname
            Me.controller_model.Text = filerRow.Model

            SpaceCalc.getAggrSpaceByController(id, aggrCount, asize, unit)
            SpaceCalc.getVolSpaceByController(id, vcount, vsize, unit)
            SpaceCalc.getLUNSpaceByController(id, lcount, lsize, unit)

            Me.controller_acount.Text = aggrCount
            Me.controller_asize.Text = asize
            Me.controller_vcount.Text = vcount
            Me.controller_vsize.Text = vsize
            Me.controller_lcount.Text = lcount
            Me.controller_lsize.Text = lsize
        End If
    End Sub

    ''' <summary>
    ''' Blanks the controller value labels that populateControllerInfo fills.
    ''' </summary>
    Private Sub clearControllerInfo()
        Me.controller_hname.Text = ""
        Me.controller_model.Text = ""
        Me.controller_acount.Text = ""
        Me.controller_asize.Text = ""
        Me.controller_vcount.Text = ""
        Me.controller_vsize.Text = ""
        Me.controller_lcount.Text = ""
        Me.controller_lsize.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the aggregate box with the usable size, the FlexVol guarantee and provisioned totals,
    ''' their ratios to usable size, the raw size and the disk details.
    ''' </summary>
    Private Sub populateAggrInfo(ByVal id As Integer)
        Dim aggrRow As FilerDataSet.AggregateRow
        Dim txtAlloc, txtPrv As Long
        Dim usableSize As Long
        Dim ASpaceCalc As SpaceCalculator
        Dim vcount As Long


        aggrRow = Me.FilerDS.Aggregate.FindByAggregateID(id)

        If Not (aggrRow Is Nothing) Then

            ASpaceCalc = New SpaceCalculator(Me.FilerDS)
            ' usableSize is the denominator of both percentage labels below and is in the same
            ' unit as txtAlloc and txtPrv.
            usableSize = ASpaceCalc.AggrUsableSize(aggrRow, unit)

            Me.aggr_dcount.Text = aggrRow.Disks
            Me.aggr_dtype.Text = aggrRow.DiskType

            'txtAllot/Provisioned (c) returns total FlexVol guarantee/sizeProvisioned for this Aggregate.
            ASpaceCalc.GetFlexvolSpaceByAggr(id, txtPrv, txtAlloc, vcount, unit)
            Me.aggr_guaranteed.Text = txtAlloc
            ' The 0% format multiplies by 100 and rounds to a whole percent. For example, txtAlloc
            ' 900 and usableSize 1000 give 900 * 1.005 / 1000 = 0.9045, shown as 90%.
            Me.aggr_guaranteedPct.Text = String.Format("{0:0%}", txtAlloc * 1.005 / usableSize)
            ' The name is shown as controller:aggregate.
            Me.aggr_name.Text = aggrRow.expController & ":" & aggrRow.Name
            Me.aggr_provisioned.Text = txtPrv
            Me.aggr_provisionedPct.Text = String.Format("{0:0%}", txtPrv * 1.005 / usableSize)
            ' The raw size comes back in GB and is converted to the display unit. The other sizes
            ' already arrive in unit from the calculator.
            Me.aggr_rawSize.Text = WAFL.ConvertSize(ASpaceCalc.getAggrRawGBSize(aggrRow), "GB", unit)
            Me.aggr_usableSize.Text = usableSize
            Me.aggr_VolumeCount.Text = vcount

            'hide disk counts for advanced raid layout
            If (aggrRow.AdvRGLayout = True) Then
                Me.Label55.Visible = False
                Me.Label102.Visible = False
                Me.aggr_dcount.Visible = False
                Me.aggr_dtype.Visible = False
            Else
                Me.Label55.Visible = True
                Me.Label102.Visible = True
                Me.aggr_dcount.Visible = True
                Me.aggr_dtype.Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Blanks every value label that populateAggrInfo fills. The visibility of the disk labels is
    ''' left as last set.
    ''' </summary>
    Private Sub clearAggrInfo()
        Me.aggr_dcount.Text = ""
        Me.aggr_dtype.Text = ""
        Me.aggr_guaranteed.Text = ""
        Me.aggr_guaranteedPct.Text = ""
        Me.aggr_name.Text = ""
        Me.aggr_provisioned.Text = ""
        Me.aggr_provisionedPct.Text = ""
        Me.aggr_rawSize.Text = ""
        Me.aggr_usableSize.Text = ""
        Me.aggr_VolumeCount.Text = ""
    End Sub
End Class
