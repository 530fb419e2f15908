Imports GaldaLor.ASPEN.ASPEN_R4.ValidationHelper
Imports CalreRix
Imports SynergyDatabaseInterface
Imports Plugin_Output_CLI
Imports Plugin_Output_Word_Modular
Imports Plugin_Output_Visio

Imports System.Data.SqlClient
Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

#Region "Disk Shelf Events"
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#Region "DS4246"
    '-------------------      BEGIN DS4246 CODE

    Private Sub btnDS4246_AddStack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS4246_AddStack.Click
        Try
            Dim tmpLoc As String
            Dim NewShelf As FilerDataSet.DiskShelfRow
            ' The Modify branch loops up to this bound, while the Add branch repeats the same
            ' bound as a literal 10 in its Loop Until test, so changing the shelf limit means
            ' changing both.
            Dim maxDiskShelf As Integer = 10

            Dim StackLoc As String = "A"
            Dim DiskShelfModel As String
            Dim ShelfStackType As String = "DS4246"
            Dim ControlShelfType_DS4246 As String = "IOM6"       'MUST define the control shelf DS4246
            ' Nothing is written until a filer is chosen. Exit Sub leaves the method before the
            ' RaiseEvent at the end, so Updated is not raised on this path or on any other early
            ' exit.
            If ComboBox_Controllers.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_Controllers, "Choose a filer.")
                Exit Sub
            End If
            ' SelectedValue is converted implicitly to Integer and then used both as the new
            ' stack's ClusterID and to look up the storage system row that every new shelf is
            ' attached to.
            Dim clusterid As Integer = ComboBox_Controllers.SelectedValue
            Dim evalStorageSys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(clusterid)
            ' Only shelf 1 is mandatory. Later rows whose disk type combo has no selection are
            ' skipped by both save loops, so a stack can have gaps, for example shelves 1, 2 and 5
            ' only.
            If cboDS4246_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(cboDS4246_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If

            Dim bSAS As Boolean = False
            Dim bSATA As Boolean = False
            Dim bSSD As Boolean = False

            ' updateMode chooses the path. Modify builds a brand-new ShelfStack row. Add with a
            ' positive currentStackID rewrites the shelves of the existing stack in place. Any
            ' other combination saves no shelves but still runs the reset and bookkeeping steps
            ' below.
            If updateMode = ASPEN_Util.SaveMode.Modify Then
                'Disk shelf is changing to DS4246 via Modify dialog
                If CheckSSDDriveExistsAndValidateIt(updateMode) = False Then
                    Return
                End If
                If CheckMaxShelfCount(updateMode, "DS4246", evalStorageSys) = False Then
                    Return
                End If
                ' The stack row is added to the table before the loop because every DiskShelfRow
                ' below takes it as its parent.
                Dim newStack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.NewShelfStackRow
                newStack.StackType = ShelfStackType
                newStack.ClusterID = clusterid
                newStack.StackNumber = helper.getNextStackNumberInCluster(clusterid)
                newStack.LocationAB = StackLoc
                FilerDS.ShelfStack.AddShelfStackRow(newStack)
                Try
                For x As Integer = 1 To maxDiskShelf
                    If Not DiskTypes_DS4246(x).SelectedItem Is Nothing Then
                        ' The model comes from the disk type text. SAS is tested first, so text
                        ' containing both SAS and SSD yields "DS4246 SAS". Text containing neither
                        ' falls through to "DS4246 SATA".
                        If DiskTypes_DS4246(x).SelectedItem.ToString.Contains("SAS") = True Then
                            DiskShelfModel = "DS4246 SAS"
                            bSAS = True
                        ElseIf DiskTypes_DS4246(x).SelectedItem.ToString.Contains("SSD") = True Then
                            DiskShelfModel = "DS4246 SSD"
                            bSSD = True
                        Else
                            DiskShelfModel = "DS4246 SATA"
                            bSATA = True
                        End If
                        ' Arguments are model, cabinet, slot, shelf ID, disk count, disk type
                        ' text, two empty strings, control shelf type, 0, parent stack and storage
                        ' system. CUShort throws OverflowException outside 0–65535, and any such
                        ' exception is reported by the Catch.
                        NewShelf = FilerDS.DiskShelf.AddDiskShelfRow(
                            DiskShelfModel,
                            CUShort(If(IsGaldaLorCabinet, CabinetNumbers_DS4246(x).Value, CInt(ThirdPartyCabinetNumbers_DS4246(x).Text))),
                            CUShort(CabinetSlots_DS4246(x).Value),
                            CUShort(ShelfId_DS4246(x).Value),
                            CUShort(DiskCounts_DS4246(x).Value),
                            DiskTypes_DS4246(x).SelectedItem.ToString,
                            "",
                            "",
                            ControlShelfType_DS4246,
                            0,
                            newStack,
                            evalStorageSys)
                    End If

                Next
                Catch
                    For Each shelf As FilerDataSet.DiskShelfRow In newStack.GetDiskShelfRows
                        shelf.Delete()
                    Next
                    newStack.Delete()
                    Throw
                End Try
            ElseIf updateMode = ASPEN_Util.SaveMode.Add AndAlso currentStackID > 0 Then
                'Disk shelf is changed to DS4246
                Dim oldStack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(currentStackID)
                ' An existing stack can only be edited as the same stack type. A stack of any
                ' other type must be deleted and re-added.
                If oldStack.StackType <> ShelfStackType Then
                    MsgBox("A DS14/DS2246/DS4486/DS4243 shelf is not allowed to change to DS4246 shelf! You can only delete the DS14/DS2246/DS4486/DS4243 stack, and then add a new DS4246 Stack.")
                    Exit Sub
                End If

                oldStack.LocationAB = StackLoc
                oldStack.StackType = ShelfStackType
                If CheckSSDDriveExistsAndValidateIt(updateMode) = False Then
                    Return
                End If
                If CheckMaxShelfCount(updateMode, "DS4246", evalStorageSys) = False Then
                    Return
                End If

                ' All shelves of the stack are dropped and re-created from the ten rows, rather
                ' than matched up one by one, so shelf rows get new identities on every edit.
                Dim oldShelfValues As New List(Of Object())
                For Each shelf As FilerDataSet.DiskShelfRow In oldStack.GetDiskShelfRows
                    oldShelfValues.Add(shelf.ItemArray)
                    shelf.Delete()
                Next

                ' In ADO.NET, AcceptChanges on deleted rows removes them from the table. Without
                ' this step the rebuilt rows would sit alongside rows still pending deletion.
                FilerDS.DiskShelf.AcceptChanges()
                Dim i As Integer = 1
                Try
                Do
                    tmpLoc = ""
                    ' An empty disk type means the row is unused and nothing is added for it.
                    If DiskTypes_DS4246(i).SelectedItem Is Nothing Then

                    Else
                        If Not DiskTypes_DS4246(i).SelectedItem Is Nothing Then
                            If DiskTypes_DS4246(i).SelectedItem.ToString.Contains("SAS") = True Then
                                tmpLoc = "DS4246 SAS"
                            ElseIf DiskTypes_DS4246(i).SelectedItem.ToString.Contains("SSD") = True Then
                                tmpLoc = "DS4246 SSD"
                            Else
                                tmpLoc = "DS4246 SATA"
                            End If
                        End If

                        ' This builds the same row layout as the Modify branch, but the parent is
                        ' the existing stack, so its StackID and StackNumber stay unchanged.
                        NewShelf = FilerDS.DiskShelf.AddDiskShelfRow(
                            tmpLoc,
                            CUShort(If(IsGaldaLorCabinet, CabinetNumbers_DS4246(i).Value, CInt(ThirdPartyCabinetNumbers_DS4246(i).Text))),
                            CUShort(CabinetSlots_DS4246(i).Value),
                            CUShort(ShelfId_DS4246(i).Value),
                            CUShort(DiskCounts_DS4246(i).Value),
                            DiskTypes_DS4246(i).SelectedItem.ToString,
                            "",
                            "",
                            ControlShelfType_DS4246,
                            0,
                            oldStack,
                            evalStorageSys)
                    End If

                    i += 1
                Loop Until i > 10
                Catch
                    For Each shelf As FilerDataSet.DiskShelfRow In oldStack.GetDiskShelfRows
                        shelf.Delete()
                    Next
                    For Each values As Object() In oldShelfValues
                        FilerDS.DiskShelf.Rows.Add(values)
                    Next
                    FilerDS.DiskShelf.AcceptChanges()
                    Throw
                End Try
            End If
            ' After a save the form is cleared and the control leaves edit mode. currentStackID is
            ' set to -1 so a following Add click cannot reach the rewrite branch until another
            ' stack is loaded.
            Call clearDiskTypes_DS4246()

            currentStackID = -1
            updateMode = ASPEN_Util.SaveMode.None
            updateSaveMode()

            ' Shelf IDs are assigned only after all rows exist. The table changes are then
            ' accepted, so the new and deleted rows no longer show as pending in their RowState.
            AssignShelfIds()
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.DiskShelf.AcceptChanges()
            UpdateRAWSpace()

        Catch ex As Exception
            ' A missing stack row or a failed numeric conversion also lands here. The message is
            ' shown and execution continues to RaiseEvent.
            MessageBox.Show("Unable to save the Stack, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
        End Try
        ' This line is reached after a completed save or a caught exception, but not after the
        ' Exit Sub or Return validation exits above.
        RaiseEvent Updated(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Shelf ID is not part of the collision key, so this handler only refreshes and skips
    ''' SlotCollisionCheck_DS4246.
    ''' </summary>
    Private Sub nudDS4246_ShelfId_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4246_ShelfId_10.ValueChanged, nudDS4246_ShelfId_9.ValueChanged, nudDS4246_ShelfId_8.ValueChanged, nudDS4246_ShelfId_7.ValueChanged, nudDS4246_ShelfId_6.ValueChanged, nudDS4246_ShelfId_5.ValueChanged, nudDS4246_ShelfId_4.ValueChanged, nudDS4246_ShelfId_3.ValueChanged, nudDS4246_ShelfId_2.ValueChanged, nudDS4246_ShelfId_1.ValueChanged
        updateMe()
    End Sub

    Private Sub cboDS4246_DiskType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDS4246_DiskType_10.SelectedIndexChanged, cboDS4246_DiskType_9.SelectedIndexChanged, cboDS4246_DiskType_8.SelectedIndexChanged, cboDS4246_DiskType_7.SelectedIndexChanged, cboDS4246_DiskType_6.SelectedIndexChanged, cboDS4246_DiskType_5.SelectedIndexChanged, cboDS4246_DiskType_4.SelectedIndexChanged, cboDS4246_DiskType_3.SelectedIndexChanged, cboDS4246_DiskType_2.SelectedIndexChanged, cboDS4246_DiskType_1.SelectedIndexChanged
        ' The collision check runs even when the selection is cleared, so clearing a row removes
        ' its collision marks. updateMe runs only for a real selection.
        Call SlotCollisionCheck_DS4246()
        Dim cbo As ComboBox = CType(sender, ComboBox)
        If Not cbo.SelectedItem Is Nothing Then
            updateMe()
        End If

    End Sub

    ''' <summary>
    ''' Any cabinet or slot change re-runs the collision check across all ten rows before
    ''' refreshing.
    ''' </summary>
    Private Sub nudDS4246_Cabinet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4246_Cabinet_10.ValueChanged, nudDS4246_Cabinet_9.ValueChanged, nudDS4246_Cabinet_8.ValueChanged, nudDS4246_Cabinet_7.ValueChanged, nudDS4246_Cabinet_1.ValueChanged, nudDS4246_Cabinet_6.ValueChanged, nudDS4246_Cabinet_5.ValueChanged, nudDS4246_Cabinet_4.ValueChanged, nudDS4246_Cabinet_3.ValueChanged, nudDS4246_Cabinet_2.ValueChanged
        Call SlotCollisionCheck_DS4246()
        updateMe()
    End Sub

    Private Sub nudDS4246_Slot_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4246_Slot_10.ValueChanged, nudDS4246_Slot_9.ValueChanged, nudDS4246_Slot_8.ValueChanged, nudDS4246_Slot_7.ValueChanged, nudDS4246_Slot_6.ValueChanged, nudDS4246_Slot_5.ValueChanged, nudDS4246_Slot_4.ValueChanged, nudDS4246_Slot_3.ValueChanged, nudDS4246_Slot_2.ValueChanged, nudDS4246_Slot_1.ValueChanged
        Call SlotCollisionCheck_DS4246()
        updateMe()
    End Sub

    Private Sub btnDS4246_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS4246_Clear_10.Click, btnDS4246_Clear_9.Click, btnDS4246_Clear_8.Click, btnDS4246_Clear_7.Click, btnDS4246_Clear_1.Click, btnDS4246_Clear_6.Click, btnDS4246_Clear_5.Click, btnDS4246_Clear_4.Click, btnDS4246_Clear_3.Click, btnDS4246_Clear_2.Click
        Dim btn As Button = CType(sender, Button)
        Dim cbo As ComboBox
        ' The button's number suffix picks its combo. For example, btnDS4246_Clear_7 maps to
        ' cboDS4246_DiskType_7, which is found by name among gbxDS4246's direct children.
        Dim cboName As Object = btn.Name.Replace("btnDS4246_Clear_", "cboDS4246_DiskType_")
        cbo = Me.gbxDS4246.Controls.Item(cboName)
        ' Setting SelectedIndex to -1 fires the combo's SelectedIndexChanged handler, which clears
        ' collision marks but skips updateMe for an empty selection, so updateMe is called
        ' explicitly below.
        cbo.SelectedIndex = -1
        updateMe()
    End Sub

    ''' <summary>
    ''' Two rows collide when both have a disk type selected, whatever the types, and equal cabinet
    ''' and slot values. For example, rows 2 and 5 both in cabinet 1, slot 3 get both slot boxes
    ''' marked. Only the first pair found is marked, and True is returned.
    ''' </summary>
    Private Function SlotCollisionCheck_DS4246() As Boolean
        ' Old marks are wiped first, so only the collision found on this pass is displayed.
        Call ErrorProvider2.Clear()
        Dim SlotCabinetNumber As Long
        Dim SlotPosition As Long
        Dim SlotCabinetNumber_ToCompare As Long
        Dim SlotPosition_ToCompare As Long
        Dim ErrorFound As Boolean = False

        ' A Nothing SelectedValue converts to 0, which passes the test below, so the check also
        ' runs with no filer chosen.
        Dim clusterid As Long = ComboBox_Controllers.SelectedValue
        If clusterid > -1 Then
            For i As Long = 1 To 10
                If CabinetSlots_DS4246(i) Is Nothing Then Continue For
                If CabinetNumbers_DS4246(i) Is Nothing Then Continue For
                SlotPosition = CabinetSlots_DS4246(i).Value
                SlotCabinetNumber = CabinetNumbers_DS4246(i).Value
                ' Rows without a disk type are excluded from comparison, and their cabinet and
                ' slot marks are cleared.
                If DiskTypes_DS4246(i).SelectedIndex < 0 Then
                    ErrorProvider2.SetError(CabinetNumbers_DS4246(i), "")
                    ErrorProvider2.SetError(CabinetSlots_DS4246(i), "")
                Else
                    For j As Long = 2 To 10
                        If DiskTypes_DS4246(j).SelectedIndex >= 0 AndAlso _
                            CabinetSlots_DS4246(j) IsNot Nothing AndAlso _
                            CabinetNumbers_DS4246(j) IsNot Nothing AndAlso _
                            i <> j Then
                            SlotPosition_ToCompare = CabinetSlots_DS4246(j).Value
                            SlotCabinetNumber_ToCompare = CabinetNumbers_DS4246(j).Value
                            ' Both cabinet and slot must match. The same slot number in different
                            ' cabinets is allowed.
                            If SlotPosition_ToCompare = SlotPosition And SlotCabinetNumber = SlotCabinetNumber_ToCompare Then
                                ErrorProvider2.SetError(CabinetSlots_DS4246(i), "Cabinet Slot Position Collision")
                                ErrorProvider2.SetError(CabinetSlots_DS4246(j), "Cabinet Slot Position Collision")
                                ' The icon is padded 32 pixels from each slot control.
                                ErrorProvider2.SetIconPadding(CabinetSlots_DS4246(i), 32)
                                ErrorProvider2.SetIconPadding(CabinetSlots_DS4246(j), 32)

                                Return True
                            End If
                        End If
                    Next
                End If
            Next
        End If
        Return ErrorFound

    End Function

#End Region

#End Region
End Class

''' <summary>
''' Pairs a display name with a stack ID. ToString returns the name, so list controls that show
''' items through ToString display the name while the ID travels with the item.
''' </summary>
Class stackItem

    Private sName As String
    Private sID As Integer
    Public Sub New(ByVal Name As String, ByVal ID As Integer)
        sName = Name
        sID = ID

    End Sub
    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    Public Property stackID() As Integer
        Get
            Return sID
        End Get
        Set(ByVal value As Integer)
            sID = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return sName

    End Function

End Class
