Option Explicit On

Imports System.IO
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Collections
Imports CalreRix.CustomerDataSet
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.ASPEN_Util

Public Class UserControl_ProjectTree
    Inherits SDSBaseUserControl

	''' <summary>
	''' Raised with the full path of a recent save file when one is picked from the Recent submenu,
	''' or with Nothing when the selected project node is opened, in which case CustID and ProjectID
	''' have been set just before.
	''' </summary>
	Public Event ProjectSelected(ByVal sender As Object, ByVal e As ProjectSelectedEventArgs)
	Public Event CreateNewProject(ByVal sender As Object, ByVal customer As String)
    ''' <summary>
    ''' Both IDs are written only by Project_Open, from the selected project node and its parent
    ''' customer node; Project_Delete compares against ProjectID to refuse deleting the project that
    ''' was last opened.
    ''' </summary>
    Public CustID As Long
    Public ProjectID As Long

    ''' <summary>
    ''' Bound in New to the shared CustomerDS tables so that row deletions and table clears made
    ''' anywhere update this tree through the handlers below.
    ''' </summary>
    Private WithEvents CustTable As CustomerDataTable
    Private WithEvents ProjTable As ProjectDataTable
    ''' <summary>
    ''' Starts at -1 so the first node hovered always counts as a change; node.Index is the position
    ''' among siblings, so it is compared, not an ID.
    ''' </summary>
    Private oldNodeIndex As Integer = -1
	Private myID As Long = -1
	Public Event ShowCustomer(sender As Object, e As ShowCustomerEventArgs)

    Private Sub TreeViewAdv_Projects_Disposed(sender As Object, e As EventArgs) Handles TreeViewAdv_Projects.Disposed
        Me.CustTable = Nothing
        Me.ProjTable = Nothing
    End Sub

    ''' <summary>
    ''' The tooltip text is the same for every node; it is only reset and reactivated when the
    ''' hovered index differs from the last one.
    ''' </summary>
    Private Sub TreeviewAdv_Projects_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Projects.MouseMove
        Dim node As TreeNodeAdv = TreeViewAdv_Projects.GetNodeAtPoint(e.X, e.Y)
        If (node Is Nothing) Then
            Return
        End If

        If Not (node Is Nothing) Then
            Dim index As Integer = node.Index
            If index <> oldNodeIndex Then
                oldNodeIndex = index
                ' User hovered mouse over a different node. Dismiss the old tooltip
                ' and pop up a new tooltip.
                ' if the tooltip is active, de-activate it
                If ((Not (Me.ToolTip1) Is Nothing) _
                            And (Me.ToolTip1.Active = True)) Then
                    Me.ToolTip1.Active = False
                End If
                ' Assign a tooltip.
                Me.ToolTip1.SetToolTip(TreeViewAdv_Projects, "This is a customer level tooltip.")
                ' Show the tooltip.
                Me.ToolTip1.Active = True
            End If
        End If

    End Sub

    Private Sub TreeViewAdv_Projects_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeViewAdv_Projects.MouseUp
        If e.Button = MouseButtons.Right Then
            'Get new context menu
            Dim myContextMenu As New ContextMenu
            'Get the node info for the mouse location
            Dim pt As New Point(e.X, e.Y)
            ' On right-click the node under the cursor is selected, so the handlers of the menu
            ' built for it, which act on SelectedNode, act on that node.
            Dim selectedNodeAdv As TreeNodeAdv = Me.TreeViewAdv_Projects.GetNodeAtPoint(pt)
            'Get the NodeInfo from the user's selected node  
            Dim nodeInfo As TreeUtils.NodeInfo
            If selectedNodeAdv Is Nothing Then
                ' With no node under the cursor a NodeInfo is built from literal values instead of
                ' reading a Tag, so nodeInfo is never Nothing when its Type is read.
                nodeInfo = New TreeUtils.NodeInfo(999, 0)
            Else
                ' Every node carries a NodeInfo in its Tag, set in PopulateProjectTree.
                nodeInfo = DirectCast(selectedNodeAdv.Tag, TreeUtils.NodeInfo)
                Me.TreeViewAdv_Projects.SelectedNode = selectedNodeAdv
            End If

            'Translate MouseEventArgs to a point for the context menu
            Dim wPoint As Point = Me.TreeViewAdv_Projects.PointToScreen(New Point(e.X, e.Y))
            ' The click point goes from tree coordinates to screen and back into this control's
            ' coordinates, because the menu is shown relative to Me and not to the tree.
            Dim cPoint As Point = Me.PointToClient(wPoint)

			'Clear the menu
			myContextMenu.MenuItems.Clear()

			'Figure out what type of item was selected and create pop-up menu
			Select Case nodeInfo.Type
				Case SDS_Globals.NodeType.Customer
					myContextMenu.MenuItems.Add("Delete", AddressOf Customer_Delete)
					myContextMenu.MenuItems.Add("Add New Project", AddressOf CreateNewProjectHandler)

				Case SDS_Globals.NodeType.Project
					myContextMenu.MenuItems.Add("Open", AddressOf Project_Open)

					myContextMenu.MenuItems.Add("Delete", AddressOf Project_Delete)
					myContextMenu.MenuItems.Add("Show Project File", AddressOf Project_ShowProject)
                    Dim menus As MenuItem = myContextMenu.MenuItems.Add("Recent")

                    ' A project node's parent is its customer node, so the folder is built from
                    ' the OutputPath setting, the customer name and the project name, with
                    ' RecentSaveFiles appended.
                    Dim recentdir As String = GenerateSaveDir(CStr(ASPEN_Settings("OutputPath")), selectedNodeAdv.Parent.Text, selectedNodeAdv.Text) & "\RecentSaveFiles"
                    Dim rDate As Date = Date.Now

                    If Directory.Exists(recentdir) Then
                        Dim recentsDirInfo As DirectoryInfo = New DirectoryInfo(recentdir)
                        Dim fi As FileInfo() = recentsDirInfo.GetFiles("*.ads")
                        Array.Sort(fi, New ASPEN_Util.FileInfoComparer)
                        For Each saveFile As FileInfo In fi
                            ' Save files whose names contain _AutoGenerate are left out of the
                            ' Recent submenu.
                            If saveFile.Name.Contains("_AutoGenerate") Then
                                Continue For
                            End If
                            ' The item shows the file's last write time, while its Tag keeps the
                            ' full path that Project_Open passes on.
                            Dim saveFilemenu As MenuItem = menus.MenuItems.Add(CStr(saveFile.LastWriteTime), AddressOf Me.Project_Open)
                            saveFilemenu.Tag = saveFile.FullName
                        Next
                    End If
			End Select

			'Show the context menu
			myContextMenu.Show(Me, cPoint)
		End If

	End Sub

	Private Sub Project_Open(sender As Object, e As EventArgs)
		' Only Recent submenu items carry a Tag; the Open item has none and a double-click passes
		' Me, so both of those fall to the else branch.
		If sender.GetType.ToString = "System.Windows.Forms.MenuItem" AndAlso DirectCast(sender, MenuItem).Tag IsNot Nothing Then
			RaiseEvent ProjectSelected(Me, New ProjectSelectedEventArgs(DirectCast(sender, MenuItem).Tag.ToString))
		Else
            ' Assumes the selected node is a project, whose parent is its customer.
            CustID = TreeUtils.GetNodeID(Me.TreeViewAdv_Projects.SelectedNode.Parent())
            ProjectID = TreeUtils.GetNodeID(Me.TreeViewAdv_Projects.SelectedNode)
            RaiseEvent ProjectSelected(Me, New ProjectSelectedEventArgs(Nothing))
        End If
    End Sub

    Private Sub Customer_Delete(sender As Object, e As EventArgs)
        Dim thisCustomer As TreeNodeAdv = Nothing
        If TreeViewAdv_Projects.SelectedNode IsNot Nothing Then
            thisCustomer = TreeViewAdv_Projects.SelectedNode
        Else
            MessageBox.Show("Delete customer error... no selected node!")
            Exit Sub
        End If

        ' Stays True when the customer has no projects, so a childless customer is deleted without
        ' a prompt.
        Dim doDelete As Object = True
        If thisCustomer.HasChildren Then
            Dim i As Integer = MsgBox("Company has projects.  Do you want to delete this customer and all projects?", _
                                      MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or vbQuestion, "Delete projects?")
            If (i = vbYes) Then
                ' Delete the projects and loop until we got 'em all
                For Each node As TreeNodeAdv In thisCustomer.Nodes.ToArray()
                    ' Each project row is deleted by the ID stored in its node, before the
                    ' customer row itself.
                    CustomerDS.Project.FindByProjectID(CInt(TreeUtils.GetNodeID(node))).Delete()
                    node.Remove()
                    If Not thisCustomer.HasChildren Then
                        Exit For
                    End If
                Next
            Else
                ' Answering No leaves both the customer and all its projects untouched.
                doDelete = False
            End If
        End If

        If doDelete Then
            ' Deleting this row also raises CustTable.RowDeleting, whose handler looks up this
            ' customer's node by ID and removes it.
            CustomerDS.Customer.FindByCustomerID(CInt(TreeUtils.GetNodeID(thisCustomer))).Delete()
            CustomerDS.Customer.AcceptChanges()
            CustomerDS.Project.AcceptChanges()
            ' GetDirectoryRoot turns the SystemDrive value into a root path, so with SystemDrive
            ' C: the file written is C:\ASPEN\Customers.xml.
            CustomerDS.WriteXml(Directory.GetDirectoryRoot(Environment.GetEnvironmentVariable("SystemDrive")) & "ASPEN\Customers.xml")

            thisCustomer.Remove()
        End If
    End Sub

    Private Sub Project_Delete(sender As Object, e As EventArgs)
        Dim thisProject As TreeNodeAdv = Nothing
        If TreeViewAdv_Projects.SelectedNode IsNot Nothing Then
            thisProject = TreeViewAdv_Projects.SelectedNode
        Else
            MessageBox.Show("Delete project error... no selected node!")
            Exit Sub
        End If

        ' The project last opened through Project_Open cannot be deleted while its ID is held in
        ' ProjectID.
        If TreeUtils.GetNodeID(thisProject) = Me.ProjectID Then
            MsgBox("Project: " & thisProject.Text & " is opened now. Please close it first,and then delete it.")
            Exit Sub
        End If

        ' The row is deleted, committed with AcceptChanges and the whole data set is written back
        ' to Customers.xml before the node is removed.
        CustomerDS.Project.FindByProjectID(CInt(TreeUtils.GetNodeID(thisProject))).Delete()
        CustomerDS.Project.AcceptChanges()
        CustomerDS.WriteXml(Directory.GetDirectoryRoot(Environment.GetEnvironmentVariable("SystemDrive")) & "ASPEN\Customers.xml")

        Dim myCust As TreeNodeAdv = thisProject.Parent
        thisProject.Remove()
    End Sub

    Private Sub Project_ShowProject(sender As Object, e As EventArgs)
        If TreeViewAdv_Projects.SelectedNode IsNot Nothing Then
            Dim thisProj As TreeNodeAdv = TreeViewAdv_Projects.SelectedNode
            ' Opens Explorer on the folder that holds the project's save file, as recorded in its
            ' ProjectSaveFile column.
            Dim sProj As String = CustomerDS.Project.FindByProjectID(CInt(TreeUtils.GetNodeID(thisProj))).ProjectSaveFile
            Dim sDir As String = Path.GetDirectoryName(sProj)
            Process.Start("explorer.exe", sDir)
        End If
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
		' Assigning the WithEvents fields here attaches the RowDeleting and TableClearing handlers
		' to the shared tables.
		Me.CustTable = CustomerDS.Customer
		Me.ProjTable = CustomerDS.Project

		' The image indices set in PopulateProjectTree refer to ImageList1 because of this
		' assignment; the tree stays empty until PopulateProjectTree runs.
		Me.TreeViewAdv_Projects.LeftImageList = Me.ImageList1
        TreeViewAdv_Projects.Nodes.Clear()
        
        Dim r As New Random
        myID = r.Next(0, 1024)
    End Sub

	''' <summary>
	''' Only project nodes react to a double-click; they open through the same path as the Open menu
	''' item.
	''' </summary>
	Private Sub TreeViewAdv1_Click(sender As Object, e As EventArgs) Handles TreeViewAdv_Projects.DoubleClick
		Dim n As TreeNodeAdv = TreeViewAdv_Projects.SelectedNode
		If n Is Nothing Then
			Return
		End If

		Dim [type] As SDS_Globals.NodeType = DirectCast(n.Tag, TreeUtils.NodeInfo).Type
		Dim NodeID As Long = DirectCast(n.Tag, TreeUtils.NodeInfo).NodeID

		Select Case [type]
			Case SDS_Globals.NodeType.Project
				Me.Project_Open(Me, Nothing)
				Exit Select
		End Select
	End Sub


    Private Sub CustTable_RowDeleting(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles CustTable.RowDeleting
        ' The tables can raise events after this tree has been disposed, so the handler stops
        ' before it touches the tree.
        If Me.TreeViewAdv_Projects.IsDisposed Then
            Exit Sub
        End If

        ' Looks up the customer's node by ID from the root; if the node was already removed,
        ' nothing happens.
        Dim n As TreeNodeAdv = TreeUtils.FindTreeNodeByID(DirectCast(e.Row, CustomerRow).CustomerID, SDS_Globals.NodeType.Customer, Me.TreeViewAdv_Projects.Root, True)
        If Not n Is Nothing Then
            n.Remove()
        End If
    End Sub

    Private Sub CustTable_TableClearing(sender As Object, e As System.Data.DataTableClearEventArgs) Handles CustTable.TableClearing
        If Me.TreeViewAdv_Projects.IsDisposed Then
            Exit Sub
        End If
        ' Clearing the customer table empties the whole tree, projects included.
        TreeViewAdv_Projects.Nodes.Clear()
    End Sub


	Private Sub CreateNewProjectHandler(sender As Object, e As EventArgs)
		If TreeViewAdv_Projects.SelectedNode IsNot Nothing Then
			' The customer's display name, not its ID, is what handlers of CreateNewProject
			' receive.
			Dim customer As String = TreeViewAdv_Projects.SelectedNode.Text

			RaiseEvent CreateNewProject(Me, customer)
		End If
	End Sub

	''' <summary>
	''' Rebuilds the whole tree from CustomerDS, one customer node per row with its project rows as
	''' children.
	''' </summary>
	Public Sub PopulateProjectTree()
        TreeViewAdv_Projects.Nodes.Clear()

		For Each row As CustomerRow In CustomerDS.Customer.Rows
			Dim thisTNA As New TreeNodeAdv(row.Name)

			thisTNA.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.Customer, row.CustomerID)
			' Index 16 is the closed folder image and 17 the open one, so customer nodes switch
			' icon as they expand.
			thisTNA.LeftImageIndices = New Integer() {16}
			thisTNA.OpenImgIndex = 17
			thisTNA.ClosedImgIndex = 16
			TreeViewAdv_Projects.Nodes.Add(thisTNA)

			For Each projRow As ProjectRow In row.GetProjectRows()
				Dim subTNA As New TreeNodeAdv(projRow.Name)
				subTNA.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.Project, projRow.ProjectID)
				' Project nodes use image 0 and have no open or closed images.
				subTNA.LeftImageIndices = New Integer() {0}
				thisTNA.Nodes.Add(subTNA)
			Next projRow

			' Each customer's projects are sorted by name, then the customers themselves are
			' sorted under the root.
			thisTNA.SortOrder = SortOrder.Ascending
			thisTNA.Sort()
		Next

		Me.TreeViewAdv_Projects.Root.SortOrder = SortOrder.Ascending
		Me.TreeViewAdv_Projects.Root.Sort()
	End Sub

    Private Sub Customer_Edit(sender As Object, e As EventArgs)
        Dim thisCustomer As TreeNodeAdv = Nothing
        If TreeViewAdv_Projects.SelectedNode IsNot Nothing Then
            thisCustomer = TreeViewAdv_Projects.SelectedNode
        Else
            MessageBox.Show("Edit customer error... no selected node!")
            Exit Sub
        End If

		' Raises ShowCustomer with the ID stored in the selected node.
		Dim sEventArgs As New ShowCustomerEventArgs(TreeUtils.GetNodeID(thisCustomer))

		RaiseEvent ShowCustomer(Me, sEventArgs)
    End Sub
End Class
