IMPORTs CalreRix
IMPORTs CalreRix.SDS_Constants
IMPORTs CalreRix.SDS_Enums
IMPORTs CalreRix.FilerDataSet
IMPORTS CalreRix.SDS_Config
Imports Syncfusion.Windows.Forms.Tools
Imports CalreRix.SDS_Globals

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Typed tables from FilerDataSet; WithEvents lets this control attach handlers to their row
    ''' events.
    ''' </summary>
    Private WithEvents myFilerPortTable As FilerDataSet.FilerPortDataTable
    Private WithEvents myShelfStackTable As FilerDataSet.ShelfStackDataTable
    Private WithEvents myFCSwitchPortTable As FilerDataSet.FCSwitchPortDataTable
    Private WithEvents myFCSwitchTable As FilerDataSet.FCSwitchDataTable
    Private WithEvents myController As FilerDataSet.FilerDataTable

    'Read only properties
    'Get start offset from preferences
    Public ReadOnly Property startOffSet() As Integer
        Get
            ' The preference is read on every call; CInt throws InvalidCastException if the stored
            ' value is not numeric.
            Return CInt(ASPEN_Settings.Item("OptionCabinetStartOffset"))
        End Get
    End Property

    'Get RU increment from preferences
    Public ReadOnly Property increment() As Integer
        Get
            ' A true OptionAutoIncreaseShelfRU gives a step of 3, otherwise 1, so three shelves
            ' placed from one offset take positions offset, offset+3, offset+6 with the option on.
            If CBool(ASPEN_Settings.Item("OptionAutoIncreaseShelfRU")) Then
                Return 3
            Else
                Return 1
            End If
        End Get
    End Property

    Public ReadOnly Property Model() As String
        Get
            ' The selected value of ComboBox_Controllers is used as a ClusterID into
            ' FilerDS.StorageSystem; with no selection the property gives an empty string.
            If ComboBox_Controllers.SelectedValue IsNot Nothing Then
                Return FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue)).Model
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property OntapVersion() As String
        Get
            ' Same lookup as Model, but gives that storage-system row's ONTAPVersion.
            If ComboBox_Controllers.SelectedValue IsNot Nothing Then
                Return FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue)).ONTAPVersion
            Else
                Return String.Empty
            End If
        End Get
    End Property

    'Event handlers
    Private Function isDroppable(ByVal dstTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, ByVal stack As stackItem, ByVal portType As String)
        ' Decides whether a stack end may be dropped on a tree node: filer ports and switch ports
        ' each have their own test, and any other node type is refused.
        If TreeUtils.GetNodeType(dstTreeNode) = NodeType.FilerPort Then
            ' A filer port that the helper reports as used is refused before the stack row is
            ' read.
            If helper.isPortused(TreeUtils.GetNodeID(dstTreeNode)) Then
                Return False
            End If

            Dim theStackRow As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stack.stackID)
            Dim primaryOrPartner As Integer
            ' The owning tree view picks the filer: nodes in TreeViewAdv_PrimaryInitPorts belong
            ' to primaryID, all others to partnerID.
            If dstTreeNode.TreeView Is TreeViewAdv_PrimaryInitPorts Then
                primaryOrPartner = primaryID
            Else
                primaryOrPartner = partnerID
            End If

            ' Once In A is cabled to a filer (ID above -1), Out B may go only to that same filer;
            ' for example, InAFilerID 5 and a node on filer 7 give False for "Out B". An ID of -1
            ' or lower skips this test.
            If portType = "Out B" And theStackRow.InAFilerID > -1 And primaryOrPartner <> theStackRow.InAFilerID Then
                Return False
            End If

            ' The mirror rule: with In B already on a filer, Out A must go to that filer too.
            If portType = "Out A" And theStackRow.InBFilerID > -1 And primaryOrPartner <> theStackRow.InBFilerID Then
                Return False
            End If
            Return True
        ElseIf TreeUtils.GetNodeType(dstTreeNode) = NodeType.SwitchPort Then
            ' Switch ports are checked against FilerDS.FCSwitchPort by the node's ID; a port with
            ' no row there is refused.
            Dim thePort As FilerDataSet.FCSwitchPortRow = FilerDS.FCSwitchPort.FindByPortID(TreeUtils.GetNodeID(dstTreeNode))
            If thePort IsNot Nothing Then
                ' A switch port is accepted only when helper.MakeConnectedItemName gives an empty
                ' string for it.
                If helper.MakeConnectedItemName(thePort) <> "" Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' One handler serves all sixteen disk-type combo boxes, so the drag rule is the same for every
    ''' shelf type.
    ''' </summary>
    Public Sub DiskType_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_DiskType_6.DragOver, ComboBox_DiskType_5.DragOver, ComboBox_DiskType_4.DragOver, ComboBox_DiskType_3.DragOver, ComboBox_DiskType_2.DragOver, ComboBox_DiskType_1.DragOver, ComboBox_DS4243_DiskType_6.DragOver, ComboBox_DS4243_DiskType_5.DragOver, ComboBox_DS4243_DiskType_4.DragOver, ComboBox_DS4243_DiskType_3.DragOver, ComboBox_DS4243_DiskType_2.DragOver, ComboBox_DS4243_DiskType_1.DragOver, ComboBox_DS4243_DiskType_9.DragOver, ComboBox_DS4243_DiskType_8.DragOver, ComboBox_DS4243_DiskType_7.DragOver, ComboBox_DS4243_DiskType_10.DragOver
        Dim myDiskType As ComboBox = TryCast(sender, ComboBox)
        ' The effect starts as None, so any path that does not reach the Copy line leaves the drop
        ' refused.
        e.Effect = DragDropEffects.None

        Try
            ' GetData with the Label type gives the dragged Label, or Nothing when the payload is
            ' not one; an exception here is swallowed and the effect stays None.
            Dim dragLBL As Label = CType(e.Data.GetData(GetType(Label)), Label)
            If Not dragLBL Is Nothing Then
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DiskType_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_DiskType_6.DragDrop, ComboBox_DiskType_5.DragDrop, ComboBox_DiskType_4.DragDrop, ComboBox_DiskType_3.DragDrop, ComboBox_DiskType_2.DragDrop, ComboBox_DiskType_1.DragDrop, ComboBox_DS4243_DiskType_6.DragDrop, ComboBox_DS4243_DiskType_5.DragDrop, ComboBox_DS4243_DiskType_4.DragDrop, ComboBox_DS4243_DiskType_3.DragDrop, ComboBox_DS4243_DiskType_2.DragDrop, ComboBox_DS4243_DiskType_1.DragDrop, ComboBox_DS4243_DiskType_9.DragDrop, ComboBox_DS4243_DiskType_8.DragDrop, ComboBox_DS4243_DiskType_7.DragDrop, ComboBox_DS4243_DiskType_10.DragDrop
        Dim myDiskType As ComboBox = TryCast(sender, ComboBox)
        ' The disk type name is carried in the dragged label's Tag and trimmed before matching.
        Dim strDrivetype As String = DirectCast(e.Data.GetData(GetType(Label)), Label).Tag.Trim()

        ' Items are compared as strings for an exact, case-sensitive match; the first match is
        ' selected, and if none matches the current selection is left unchanged.
        For Each s As String In myDiskType.Items
            If s = strDrivetype Then
                myDiskType.SelectedItem = s
                Exit For
            End If
        Next

    End Sub

End Class
