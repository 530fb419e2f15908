Imports CalreRix
Imports CalreRix.SDS_Globals
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms

''' <summary>
''' Lists the rows of the project's ErrorList in DataGridView1, filtered by the two toggle buttons,
''' and on double-click hands the row's ID to the host through the Show events or
''' project.raiseOpenTab.
''' </summary>
Public Class frmErrorWarning
    Public Event ShowCluster(ByVal sender As Object, ByVal e As ShowControllerEventArgs)
    Public Event ShowFlexVol(ByVal sender As Object, ByVal e As ShowFlexvolEventArgs)
    Public Event ShowMultiStore(ByVal sender As Object, ByVal e As ShowMultiStoreEventArgs)
    Public Event ShowDisks(ByVal sender As Object, ByVal e As ShowDisksEventArgs)
    Public Event ShowiGroup(ByVal sender As Object, ByVal e As ShowiGroupEventArgs)
    Public Event ShowHost(ByVal send As Object, ByVal e As ShowHostEventArgs)
    Public Event ShowAggr(ByVal sender As Object, ByVal e As ShowAggrEventArgs)
    Public Event ShowController(ByVal sender As Object, ByVal e As ShowControllerEventArgs)
    Public Event ShowLUN(ByVal sender As Object, ByVal e As ShowLUNEventArgs)
    Public Event ShowQtree(ByVal sender As Object, ByVal e As ShowQtreeEventArgs)
    ''' <summary>
    ''' The error and filer data sets come from the project passed to New; Populate reads errDS, and
    ''' the Refresh button reruns the checks into these same objects.
    ''' </summary>
    Dim errDS As ErrorList
    Dim filerDS As FilerDataSet
    Dim project As SDSProject

    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Stores the project's ErrDS and FilerDS in fields so that Populate, the double-click handler
    ''' and Refresh all work on the data sets that proj holds.
    ''' </summary>
    Public Sub New(ByRef proj As SDSProject)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        errDS = proj.ErrDS
        filerDS = proj.FilerDS
        project = proj

        DataGridView1.AllowUserToResizeRows = False

    End Sub

    Private Sub frmErrorWarning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' stateErrorButton and stateWarningButton live outside this form, so a newly opened window
        ' keeps the last filter. IIf returns Object, hence the CInt. This must run before
        ' Populate, which reads the button states.
        ButtonAdv_Errors.State = CInt(IIf(stateErrorButton, Syncfusion.Windows.Forms.ButtonAdvState.Pressed, Syncfusion.Windows.Forms.ButtonAdvState.Unpressed))
        ButtonAdv_Warnings.State = CInt(IIf(stateWarningButton, Syncfusion.Windows.Forms.ButtonAdvState.Pressed, Syncfusion.Windows.Forms.ButtonAdvState.Unpressed))

        Populate()
    End Sub

    Sub Populate()

        Dim count As Long

        Dim row As ErrorList.ListRow
        Dim rows As ErrorList.ListRow() = Nothing

        Dim showErrors As Boolean
        Dim showWarnings As Boolean

        Dim errorRows() As ErrorList.ListRow

        Dim list As New ArrayList

        ' Both counts are taken from the whole list, whatever the filter, so the button captions
        ' always show totals. For example, 1 error and 3 warnings give "1 Error" and "3 Warnings".
        errorRows = errDS.List.Select("ErrorWarning = 'Error'")
        Dim warningRows() As ErrorList.ListRow = errDS.List.Select("ErrorWarning = 'Warning'")

        ButtonAdv_Errors.Text = (errorRows.Length).ToString & " Error" & IIf(errorRows.Length <> 1, "s", "")
        ButtonAdv_Warnings.Text = (warningRows.Length).ToString & " Warning" & IIf(warningRows.Length <> 1, "s", "")

        DataGridView1.Rows.Clear()

        ' State is tested bitwise against Pressed, and CBool turns any nonzero result into True.
        showErrors = CBool(ButtonAdv_Errors.State And Syncfusion.Windows.Forms.ButtonAdvState.Pressed)
        showWarnings = CBool(ButtonAdv_Warnings.State And Syncfusion.Windows.Forms.ButtonAdvState.Pressed)

        ' With both toggles on, Select() with no filter returns every row, whatever its
        ' ErrorWarning value. With both off, rows stays Nothing and the grid is left empty after
        ' the Clear above.
        If showErrors = True And showWarnings = True Then
            rows = CType(errDS.List.Select(), ErrorList.ListRow())
        ElseIf showErrors = True Then
            rows = CType(errorRows, ErrorList.ListRow())
        ElseIf showWarnings = True Then
            rows = CType(warningRows, ErrorList.ListRow())
        Else
            rows = Nothing
        End If

        ' count gives the 1-based running number shown in the ErrorNumber column.
        count = 0
        If rows IsNot Nothing Then
            For Each row In rows
                count += 1
                Dim img
                ' Indexes 37 and 36 are the warning and red error images in ImageList1. The Count
                ' check keeps Item from throwing on an empty list, and any value other than
                ' "Warning" gets the error icon.
                If ImageList1.Images.Count > 0 Then
                    img = IIf(row.ErrorWarning = "Warning", ImageList1.Images.Item(37), ImageList1.Images.Item(36))
                Else
                    img = Nothing
                End If
                ' Values must follow the grid's column order. Filer fills the Controller column,
                ' and ID goes into the hidden ID column that the double-click handler reads back.
                DataGridView1.Rows.Add(count, img, row.Description, row.Filer, row.ObjectName, row.ObjectType, row.ID)
            Next
        End If

    End Sub

    Private Sub ButtonAdv_Errors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_Errors.Click
        ' PushButton makes each click toggle the state, and the new state is saved before the list
        ' is redrawn.
        stateErrorButton = CBool(ButtonAdv_Errors.State And Syncfusion.Windows.Forms.ButtonAdvState.Pressed)
        Populate()
    End Sub

    Private Sub ButtonAdv_Warnings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_Warnings.Click
        stateWarningButton = CBool(ButtonAdv_Warnings.State And Syncfusion.Windows.Forms.ButtonAdvState.Pressed)
        Populate()
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Dim objectId As Long
        Dim objectType As String

        ' A RowIndex of -1 is the column header row, so it is ignored.
        If e.RowIndex = -1 Then

        Else

            objectId = CType(CType(sender, DataGridView).Rows.Item(e.RowIndex).Cells.Item("ID").Value, Long)
            objectType = CType(CType(sender, DataGridView).Rows.Item(e.RowIndex).Cells.Item("Type").Value, String)



            ' The Type text is matched exactly and case-sensitively. Unmatched types, as well as
            ' "SnapMirror" and "Network", do nothing.
            Select Case objectType
                Case "Aggregate"
                    RaiseEvent ShowAggr(Me, New ShowAggrEventArgs(objectId))

                Case "Flexvol"
                    RaiseEvent ShowFlexVol(Me, New ShowFlexvolEventArgs(objectId))

                Case "Disks"
                    ' For "Disks" the stored ID is treated as a FilerID, and the event carries
                    ' that filer's ClusterID.
                    RaiseEvent ShowDisks(Me, New ShowDisksEventArgs(filerDS.Filer.FindByFilerID(objectId).ClusterID))
                Case "iGroups"
                    RaiseEvent ShowiGroup(Me, New ShowiGroupEventArgs(objectId))
                Case "MultiStore"
                    RaiseEvent ShowMultiStore(Me, New ShowMultiStoreEventArgs(-1, objectId))
                Case "LUN"
                    RaiseEvent ShowLUN(Me, New ShowLUNEventArgs(objectId))
                Case "SnapMirror", "Network"
                Case "DiskShelf Position Collision"
                    project.raiseOpenTab(TabName.FilerDetail, SDS_Globals.NodeType.DiskShelf, 0, objectId, -1, -1)
                Case "Application"
                    project.raiseOpenTab(TabName.ApplicationEditor, SDS_Globals.NodeType.Application, OpenMode.DetailView, objectId, -1, -1)
                Case "Host"
                    RaiseEvent ShowHost(Me, New ShowHostEventArgs(objectId))
                Case "Disk Shelf"
                    project.raiseOpenTab(TabName.FilerDetail, SDS_Globals.NodeType.DiskShelf, 0, objectId, -1, -1)
            End Select
        End If


    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Ctrl+W closes the window. Returning True marks the key as handled so the controls never
        ' see it.
        If keyData = (Keys.Control Or Keys.W) Then
            Me.Close()
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function

    Private Sub Button_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Refresh.Click
        Dim Arg As System.EventArgs
        ' Reruns every check into errDS, then presses both toggles so that the whole new list is
        ' shown before Updated tells listeners the counts have changed.
        ErrorCheckEngine.ErrorCheckEngine.RunErrorCheck(filerDS, errDS, SDS_Globals.Feature_Advanced)
        ButtonAdv_Errors.State = Syncfusion.Windows.Forms.ButtonAdvState.Pressed
        ButtonAdv_Warnings.State = Syncfusion.Windows.Forms.ButtonAdvState.Pressed
        stateErrorButton = True
        stateWarningButton = True
        Populate()
        RaiseEvent Updated(Me, Arg)
    End Sub

    Private Sub frmErrorWarning_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the grid below the 38-pixel button strip by taking 60 pixels off the form's outer
        ' height.
        DataGridView1.Size = New Size(Me.Width, Me.Height - 60)
    End Sub
End Class
