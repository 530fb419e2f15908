Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32
Imports StorageDesignStudio.Example

''' <summary>
''' Starts Storage Design Studio as its example does, on one UI thread whose modal dialogs a timer
''' answers: by title from Answers, else with Cancel. The user's settings (the registry key frmOptions
''' saves to) put the output folder below the temp folder; SystemDrive is set as on Windows, so the
''' project library is &lt;root&gt;ASPEN\Customers.xml.
''' </summary>
Friend Module Host

    Public ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "SDSWindow.Tests." & Process.GetCurrentProcess().Id)
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>What the dialogs answered so far said, in order.</summary>
    Public ReadOnly Said As New List(Of String)
    Public ReadOnly Answers As New Dictionary(Of String, Action(Of Form))
    Private uiControl As Control
    Private ReadOnly handled As New HashSet(Of Form)

    Public Sub OnUi(ByVal body As Action)
        If uiControl Is Nothing Then Start()
        Dim err As Exception = Nothing
        Dim ar As IAsyncResult = uiControl.BeginInvoke(Sub()
                                                           Try
                                                               InProgramFolder()
                                                               body()
                                                           Catch ex As Exception
                                                               err = ex
                                                           End Try
                                                       End Sub)
        Assert.True(ar.AsyncWaitHandle.WaitOne(180000), "UI thread still busy after 3 minutes; dialogs: " & String.Join(", ", Seen))
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>
    ''' CalreRix finds its plug-in folder beside itself; here the runner is the program, so CalreRix's
    ''' My.Application.Info (one per call context) is made to read CalreRix's folder.
    ''' </summary>
    Public Sub InProgramFolder()
        Dim app As Object = GetType(SDSProject).Assembly.GetType("CalreRix.My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(app, New ApplicationServices.AssemblyInfo(GetType(SDSProject).Assembly))
    End Sub

    Private Sub Start()
        Directory.CreateDirectory(TempDir)
        Environment.SetEnvironmentVariable("SystemDrive", "C:")
        Dim library As String = frmMain.CustomersFile.Replace("\", "/")
        Dim hadLibrary As Boolean = File.Exists(library)
        ' The run starts from an empty library (one left by a run that did not end cleanly would repeat its projects).
        If hadLibrary Then File.Copy(library, Path.Combine(TempDir, "Customers.xml"))
        File.Delete(library)
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\GaldaLor\ASPENStorageDesignStudio")
        key.SetValue("OutputPath", Path.Combine(TempDir, "ASPEN").Replace("/", "\"))
        key.SetValue("OptionAutoSaveProjectIntervals", 1)
        key.DeleteValue("WarningAggregateCapacity", False) ' frmMain's default applies, as with no saved options
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                uiControl = New Control()
                                uiControl.CreateControl()
                                Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tmr.Tick, Sub()
                                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                             If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                                                 Seen.Add(f.Text)
                                                                 Said.Add(Texts(f))
                                                                 InProgramFolder()
                                                                 If Answers.ContainsKey(f.Text) Then Answers(f.Text)(f) Else f.DialogResult = DialogResult.Cancel
                                                             End If
                                                         Next
                                                     End Sub
                                tmr.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            uiControl.BeginInvoke(New Action(Sub()
                                                                                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                                                                     f.Close()
                                                                                                 Next
                                                                                                 Application.ExitThread()
                                                                                             End Sub))
                                                            t.Join(5000)
                                                            Registry.CurrentUser.DeleteSubKeyTree("Software\GaldaLor\ASPENStorageDesignStudio", False)
                                                            If hadLibrary Then File.Copy(Path.Combine(TempDir, "Customers.xml"), library, True) Else File.Delete(library)
                                                            Try
                                                                Directory.Delete(TempDir, True)
                                                            Catch
                                                            End Try
                                                        End Sub
    End Sub

    ''' <summary>The window as the example starts it (a scenario without saved data unless given), shown.</summary>
    Public Function StartWindow(Optional ByVal context As ExampleContext = Nothing) As frmMain
        Dim window As frmMain = Example.Start(If(context, New ExampleContext(Nothing)))
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    ''' <summary>The control of that name in the window or control.</summary>
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>The menu item of that name in the window's menus.</summary>
    Public Function Menu(ByVal window As Form, ByVal name As String) As ToolStripMenuItem
        ' Mono's Items.Find does not look into the menus' drop-downs.
        Dim all As Func(Of ToolStripItemCollection, IEnumerable(Of ToolStripMenuItem)) = Nothing
        all = Function(items) items.OfType(Of ToolStripMenuItem).SelectMany(Function(i) {i}.Concat(all(i.DropDownItems)))
        Return all(window.MainMenuStrip.Items).Single(Function(i) i.Name = name)
    End Function

    ''' <summary>The design the window's editors work on.</summary>
    Public Function Design(ByVal window As Form) As SDSProject
        Return Find(Of SDSBaseUserControl)(window, "UserControl_FilersTree1").project
    End Function

    ''' <summary>A control's own (non-public) field, such as a component the designer made.</summary>
    Public Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim type As Type = target.GetType()
        Dim found As Reflection.FieldInfo = Nothing
        While found Is Nothing
            found = type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            If found Is Nothing Then found = type.GetField("_" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            type = type.BaseType
        End While
        Return CType(found.GetValue(target), T)
    End Function

    ''' <summary>Calls a control's own (non-public) method, as its event or a menu of its own would.</summary>
    Public Function Invoke(ByVal target As Object, ByVal method As String, ParamArray ByVal args As Object()) As Object
        Dim t As Type = target.GetType()
        Dim found As Reflection.MethodInfo = Nothing
        While found Is Nothing
            found = t.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            t = t.BaseType
        End While
        Return found.Invoke(target, args)
    End Function

    ''' <summary>The texts a dialog shows (a message box's message: Mono's draws it, from its field msgbox_text).</summary>
    Public Function Texts(ByVal c As Control) As String
        Dim all As String = If(TypeOf c Is Form, "", c.Text)
        Dim message As Reflection.FieldInfo = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If message IsNot Nothing Then Return CStr(message.GetValue(c))
        For Each child As Control In c.Controls
            all &= " " & Texts(child)
        Next
        Return all.Trim()
    End Function

    ''' <summary>A new project for the customer Acme, answered in the customer/project dialog, open in the window.</summary>
    Public Sub NewDesign(ByVal window As frmMain, ByVal project As String)
        Answers("Customer - Project Information") = Sub(f)
                                                        Find(Of TextBox)(f, "txtProjectName").Text = project
                                                        Find(Of Button)(f, "btnSave").PerformClick()
                                                    End Sub
        window.NewProject("Acme")
        Assert.Equal(project, Design(window).ProjectName)
    End Sub

    ''' <summary>The controller editor, as Add Controller on the storage tree's empty space opens it.</summary>
    Public Function ControllerEditor(ByVal window As frmMain) As UserControl_Filers
        Invoke(Find(Of Control)(window, "UserControl_FilersTree1"), "MenuHandler_Add_Controller", Nothing, EventArgs.Empty)
        Return Find(Of UserControl_Filers)(window, "UserControl_Filers1")
    End Function

    ''' <summary>Fills the controller editor for an HA pair (the catalogue's FAS3140HA with 8.1 unless told) and presses its button.</summary>
    Public Sub FillController(ByVal editor As UserControl_Filers, ByVal primary As String, ByVal partner As String, Optional ByVal model As String = "FAS3140HA", Optional ByVal version As String = "8.1")
        If model IsNot Nothing Then editor.Model = model
        If version IsNot Nothing Then Find(Of ComboBox)(editor, "ComboBox_OntapVersion").SelectedItem = version
        Find(Of TextBox)(editor, "TextBox_Hostname").Text = primary
        Find(Of TextBox)(editor, "TextBox_PartnerHostname").Text = partner
    End Sub

    ''' <summary>An HA pair added through the controller editor; its storage system.</summary>
    Public Function AddCluster(ByVal window As frmMain, ByVal primary As String, ByVal partner As String) As FilerDataSet.StorageSystemRow
        Dim editor As UserControl_Filers = ControllerEditor(window)
        FillController(editor, primary, partner)
        Find(Of Button)(editor, "Button_Save").PerformClick()
        Return Design(window).helper.GetFilerRowbyHostname(primary).StorageSystemRow
    End Function

    ''' <summary>The editor tab that holds the control, selected as a click on the tab does.</summary>
    Public Function ShowEditor(Of T As Control)(ByVal window As frmMain, ByVal name As String) As T
        Dim found As T = Find(Of T)(window, name)
        Find(Of TabControlAdv)(window, "TabControlAdv_Editors").SelectedTab = CType(found.Parent, TabPageAdv)
        Return found
    End Function

    ''' <summary>
    ''' A DS4243 stack of shelves of 24 450SAS15K disks added to the window's first cluster: Add Stack on its
    ''' node in the disk shelf tree opens the shelf editor, the shelves are placed from the cabinet's top.
    ''' </summary>
    Public Sub AddShelves(ByVal window As frmMain, ByVal shelves As Integer)
        Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
        Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
        tree.SelectedNode = tree.Nodes(0)
        Invoke(shelfTree, "AddStackHandler", Nothing, EventArgs.Empty)
        Dim editor As Control = Find(Of Control)(window, "UserControl_DiskShelves_v31")
        Find(Of TabControlAdv)(editor, "TabControlAdv1").SelectedTab = Find(Of TabPageAdv)(editor, "TabPageAdv_DS4243")
        For i As Integer = 1 To shelves
            Find(Of ComboBox)(editor, "ComboBox_DS4243_DiskType_" & i).SelectedItem = "450SAS15K"
        Next
        Find(Of Button)(editor, "Button_DS4243_CabinetTop").PerformClick()
        Find(Of Button)(editor, "Button_DS4243_AddStack").PerformClick()
    End Sub

    ''' <summary>Disks of the window's first cluster given to its two controllers in the disk allocation editor.</summary>
    Public Sub AssignDisks(ByVal window As frmMain, ByVal primary As Integer, ByVal partner As Integer)
        Dim alloc As Control = ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
        Dim unassigned As DataGridView = Find(Of DataGridView)(alloc, "DataGridView_Unassigned")
        unassigned.Rows(0).Selected = True
        Invoke(alloc, "DataGridView_Unassigned_CellContentClick", unassigned, New DataGridViewCellEventArgs(0, 0))
        Field(Of NumericUpDown)(alloc, "NumericUpDownExt_PrimaryCount").Value = primary
        Field(Of NumericUpDown)(alloc, "NumericUpDownExt_PartnerCount").Value = partner
        Field(Of ButtonAdv)(alloc, "ButtonAdv_PrimaryAdd").PerformClick()
        unassigned.Rows(0).Selected = True
        Field(Of ButtonAdv)(alloc, "ButtonAdv_PartnerAdd").PerformClick()
    End Sub

    ''' <summary>An aggregate of 450SAS15K disks made in the aggregate editor, as Add Aggregate on the controller's node opens it.</summary>
    Public Function AddAggregate(ByVal window As frmMain, ByVal controller As String, ByVal name As String, ByVal disks As Integer) As FilerDataSet.AggregateRow
        Dim storage As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage")
        storage.SelectedNode = storage.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = controller)
        Invoke(Find(Of Control)(window, "UserControl_FilersTree1"), "MenuHandler_Add_Aggregate", Nothing, EventArgs.Empty)
        Dim aggregates As UserControl_Aggregates = Find(Of UserControl_Aggregates)(window, "UserControl_Aggregates1")
        aggregates.AggregateName = name
        Dim sizes As ComboBox = Find(Of ComboBox)(aggregates, "ComboBox_DiskSize")
        sizes.SelectedIndex = sizes.FindStringExact("450SAS15K")
        aggregates.DiskCount = disks
        Find(Of Button)(aggregates, "Button_Save").PerformClick()
        Return Design(window).FilerDS.Aggregate.SingleOrDefault(Function(a) a.Name = name)
    End Function

    ''' <summary>The tree's node at the path of node texts below its first node.</summary>
    Public Function NodeAt(ByVal tree As TreeViewAdv, ParamArray ByVal path As String()) As TreeNodeAdv
        Dim node As TreeNodeAdv = tree.Nodes(0)
        For Each text As String In path
            node = node.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = text)
        Next
        Return node
    End Function

    ''' <summary>The storage tree's node at the path of node texts below the cluster node "fas1/fas2".</summary>
    Public Function StorageNode(ByVal window As frmMain, ParamArray ByVal path As String()) As TreeNodeAdv
        Return NodeAt(Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage"), path)
    End Function

    ''' <summary>The texts of the nodes.</summary>
    Public Function Texts(ByVal nodes As TreeNodeAdvCollection) As String()
        Return nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>The control's controls, and theirs.</summary>
    Public Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Runs one of the storage tree's context menu items on a node, as the menu does on the selected node.</summary>
    Public Sub StorageMenu(ByVal window As frmMain, ByVal node As TreeNodeAdv, ByVal handler As String)
        node.TreeView.SelectedNode = node
        Invoke(Find(Of Control)(window, "UserControl_FilersTree1"), handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>A FlexVol of the size in GiB made in the FlexVol editor, as Add Flexvol on the aggregate's node opens it.</summary>
    Public Sub AddVolume(ByVal window As frmMain, ByVal controller As String, ByVal aggregate As String, ByVal name As String, ByVal size As Integer)
        StorageMenu(window, StorageNode(window, controller, aggregate), "MenuHandler_Add_Flexvol")
        Dim volumes As UserControl_Flexvols = Find(Of UserControl_Flexvols)(window, "UserControl_Flexvols1")
        volumes.VolumeName = name
        volumes.VolumeSize = size
        volumes.VolumeUnit = "GiB"
        Find(Of Button)(volumes, "Button_Save").PerformClick()
    End Sub

    ''' <summary>The design of jobs 5 to 10: the HA pair fas1/fas2, two shelves, 20 disks each, aggr1 of 16 disks on fas1.</summary>
    Public Sub BuildPair(ByVal window As frmMain, ByVal project As String)
        NewDesign(window, project)
        AddCluster(window, "fas1", "fas2")
        AddShelves(window, 2)
        AssignDisks(window, 20, 20)
        AddAggregate(window, "fas1", "aggr1", 16)
    End Sub

    ''' <summary>
    ''' A node dragged onto another of its tree (one whose drag handlers read the drag's position) with the keys held (KeyState: 4 Shift, 32 Alt): the tree's
    ''' DragOver (the left button held too, 1) and DragDrop (released) get the node, as its ItemDrag puts it,
    ''' over the target's middle. The effect DragOver chose.
    ''' </summary>
    Public Function DragNode(ByVal window As frmMain, ByVal source As TreeNodeAdv, ByVal target As TreeNodeAdv, ByVal keyState As Integer) As DragDropEffects
        Dim tree As TreeViewAdv = source.TreeView
        tree.SelectedNode = source
        Dim over As Point = tree.PointToScreen(Middle(tree, target))
        Dim drag As New DragEventArgs(New DataObject(source), keyState Or 1, over.X, over.Y, DragDropEffects.All, DragDropEffects.None)
        Invoke(tree, "OnDragOver", drag)
        If drag.Effect <> DragDropEffects.None Then Invoke(tree, "OnDragDrop", New DragEventArgs(drag.Data, keyState, over.X, over.Y, drag.AllowedEffect, drag.Effect))
        Return drag.Effect
    End Function

    ''' <summary>
    ''' The node scrolled into view, and the middle of the rows where the tree's GetNodeAtPoint, which the drag
    ''' handlers ask, finds it: a node's Bounds can lag behind the tree's scrolling until it has painted, and on
    ''' a busy machine the tree may find it only once its pending layout and paint messages have run.
    ''' </summary>
    Private Function Middle(ByVal tree As TreeViewAdv, ByVal node As TreeNodeAdv) As Point
        For attempt As Integer = 1 To 50
            tree.EnsureVisible(node)
            Application.DoEvents()
            Dim x As Integer = node.Bounds.X + node.Bounds.Width \ 2
            Dim rows As Integer() = Enumerable.Range(0, tree.ClientSize.Height).Where(Function(y) tree.GetNodeAtPoint(New Point(x, y), True) Is node).ToArray()
            If rows.Length > 0 Then Return New Point(x, (rows.First() + rows.Last()) \ 2)
            tree.Refresh()
            Threading.Thread.Sleep(20)
        Next
        Throw New InvalidOperationException("The tree shows no row for " & node.Text)
    End Function

    ''' <summary>
    ''' A right click on the node (Nothing: below the nodes), the button pressed and released over it; the menu
    ''' the tree then shows is closed, and its item of that text (if one is named) clicked. The menu's item texts.
    ''' </summary>
    Public Function RightClick(ByVal tree As TreeViewAdv, ByVal node As TreeNodeAdv, ByVal item As String) As String()
        Dim at As Point = If(node Is Nothing, New Point(2, tree.ClientSize.Height - 2), Middle(tree, node))
        Dim shown As Menu = Nothing
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        ' Mono shows a context menu in a loop of its own until the menu's window hides.
        AddHandler tmr.Tick, Sub()
                                 Dim popup As Control = MenuWindow()
                                 If popup Is Nothing Then Return
                                 tmr.Stop()
                                 shown = CType(popup.GetType().GetField("menu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(popup), Menu)
                                 popup.Hide()
                             End Sub
        tmr.Start()
        Invoke(tree, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0))
        Invoke(tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0))
        tmr.Dispose()
        Dim items As MenuItem() = shown.MenuItems.Cast(Of MenuItem).ToArray()
        If item IsNot Nothing Then items.Single(Function(i) i.Text = item).PerformClick()
        Return items.Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>The shown window of a context menu, among Mono's windows (its Hwnd table).</summary>
    Private Function MenuWindow() As Control
        Dim hwnd As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
        Dim windows As Hashtable = CType(hwnd.GetField("windows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Hashtable)
        For Each w As Object In windows.Values.Cast(Of Object).ToArray()
            Dim c As Control = Control.FromHandle(CType(hwnd.GetProperty("Handle").GetValue(w), IntPtr))
            If c IsNot Nothing AndAlso c.GetType().Name = "PopUpWindow" AndAlso c.Visible Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A node dragged onto a node of a tree whose drag handlers read where the mouse is: the pointer is put
    ''' on the target's middle, the tree's DragOver and DragDrop get the node. The effect DragOver chose.
    ''' </summary>
    Public Function MouseDrop(ByVal tree As TreeViewAdv, ByVal target As TreeNodeAdv, ByVal dragged As TreeNodeAdv) As DragDropEffects
        Cursor.Position = tree.PointToScreen(Middle(tree, target))
        Dim drag As New DragEventArgs(New DataObject("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", dragged), 1, Control.MousePosition.X, Control.MousePosition.Y, DragDropEffects.All, DragDropEffects.None)
        Invoke(tree, "OnDragOver", drag)
        If drag.Effect <> DragDropEffects.None Then Invoke(tree, "OnDragDrop", New DragEventArgs(drag.Data, 0, drag.X, drag.Y, drag.AllowedEffect, drag.Effect))
        Return drag.Effect
    End Function

    ''' <summary>An igroup made in the igroup editor, as Add iGroup on the controller's node of its tree starts it.</summary>
    Public Sub AddIgroup(ByVal window As frmMain, ByVal controller As String, ByVal name As String)
        Dim igroups As UserControl_iGroups = ShowEditor(Of UserControl_iGroups)(window, "UserControl_iGroups1")
        Dim groupTree As TreeViewAdv = Find(Of TreeViewAdv)(igroups, "TreeViewAdv_iGroups")
        groupTree.SelectedNode = groupTree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = controller)
        igroups.add_igroup_via_menu_handler(Nothing, EventArgs.Empty)
        igroups.iGroupName = name
        igroups.OSType = "solaris"
        Find(Of Button)(igroups, "Button1_Save").PerformClick()
    End Sub

    ''' <summary>A LUN of the size in GiB in the volume, made in the LUN editor as Add LUN on the volume's node opens it, mapped to the igroup if one is named.</summary>
    Public Sub AddLun(ByVal window As frmMain, ByVal controller As String, ByVal aggregate As String, ByVal volume As String, ByVal name As String, ByVal size As Integer, Optional ByVal igroup As String = Nothing)
        StorageMenu(window, StorageNode(window, controller, aggregate, volume), "MenuHandler_Add_LUN")
        Dim luns As UserControl_LUNs = Find(Of UserControl_LUNs)(window, "UserControl_LUNs1")
        luns.LUNName = name
        luns.LUNSize = size
        luns.LUNUnit = "GiB"
        luns.LUNType = "solaris"
        If igroup IsNot Nothing Then
            Dim mappedTo As ListBox = Find(Of ListBox)(luns, "ListBox_MappedTo")
            mappedTo.SelectedIndex = mappedTo.FindStringExact(igroup)
        End If
        Find(Of Button)(luns, "Button_Save").PerformClick()
    End Sub

End Module
