''' <summary>Job 6: the network tree's IP spaces, VIFs, VLANs and interfaces; FC switches and zoning.</summary>
Public Class NetworkTests

    <Fact>
    Public Sub IpSpaceVifAndVlanAreAddedAndAPortJoinsTheVif()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Network")
                     AddCluster(window, "fas1", "fas2")
                     Dim filers As Control = Find(Of Control)(window, "UserControl_FilersTree1")
                     Dim net As TreeViewAdv = Find(Of TreeViewAdv)(filers, "TreeViewAdv_Network")
                     ' A new cluster starts with ports e0a to e0d under fas1's default-ipspace;
                     ' the IP space, VIF and VLAN added below sit beside them.
                     Assert.Equal({"e0a", "e0b", "e0c", "e0d"}, Texts(NodeAt(net, "fas1", "default-ipspace").Nodes))

                     ' dialogIPSpace refuses an empty name and stays open.
                     Dim emptyNameError As String = Nothing
                     ' The handler first presses OK with the name empty and reads the
                     ' ErrorProvider text for the name box. It then types backup and presses OK
                     ' again, which works only because the refused dialog is still open.
                     Answers("Add IP Space") = Sub(f)
                                                   Find(Of Button)(f, "OK_Button").PerformClick()
                                                   emptyNameError = Field(Of ErrorProvider)(f, "ErrorProvider1").GetError(Find(Of TextBox)(f, "TextBox_IPSpace"))
                                                   Find(Of TextBox)(f, "TextBox_IPSpace").Text = "backup"
                                                   Find(Of Button)(f, "OK_Button").PerformClick()
                                               End Sub
                     ' The Add handlers act on the tree's selected node, so fas1 is selected
                     ' before each one is called by name with no sender.
                     net.SelectedNode = NodeAt(net, "fas1")
                     Invoke(filers, "MenuHandler_Add_IPSpace", Nothing, EventArgs.Empty)
                     Assert.Equal("Please input IP space name", emptyNameError)
                     ' fas1's children list the new backup IP space before default-ipspace.
                     Assert.Equal({"backup", "default-ipspace"}, Texts(NodeAt(net, "fas1").Nodes))

                     ' The handler names the VIF vif1 and checks the LACP radio button; the data
                     ' set stores that choice as VIFType "lacp" on fas1's row.
                     Answers("Add VIF") = Sub(f)
                                              Find(Of TextBox)(f, "TextBox_VIFName").Text = "vif1"
                                              Find(Of RadioButton)(f, "RadioButton_LACP").Checked = True
                                              Find(Of Button)(f, "OK_Button").PerformClick()
                                          End Sub
                     net.SelectedNode = NodeAt(net, "fas1")
                     Invoke(filers, "MenuHandler_Add_VIF", Nothing, EventArgs.Empty)
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal({"vif1", "lacp", "fas1"}, {ds.VIF.Single().Name, ds.VIF.Single().VIFType, ds.VIF.Single().FilerRow.Hostname})

                     ' A VLAN ID above 4095 is asked for again.
                     Dim ids As New Queue(Of String)({"5000", "12"})
                     Answers("VLAN ID") = Sub(f)
                                              f.Controls.OfType(Of TextBox).First().Text = ids.Dequeue()
                                              f.AcceptButton.PerformClick()
                                          End Sub
                     net.SelectedNode = NodeAt(net, "fas1", "default-ipspace", "e0a")
                     Said.Clear()
                     Invoke(filers, "MenuHandler_Add_VLAN", Nothing, EventArgs.Empty)
                     Assert.Contains("Invalid VLAN ID! Value should be less than 4095", Said)
                     ' The new interface is named from its port and tag: e0a with tag 12 gives
                     ' e0a-12, with VLANTag 12.
                     Dim vlan As FilerDataSet.NetworkInterfaceRow = ds.NetworkInterface.Single(Function(i) i.Name = "e0a-12")
                     Assert.Equal(12, vlan.VLANTag)
                     Assert.Contains("e0a-12", Texts(NodeAt(net, "fas1", "default-ipspace").Nodes))

                     ' A double-click opens the port; its address is saved.
                     net.SelectedNode = NodeAt(net, "fas1", "default-ipspace", "e0b")
                     ' The double-click is raised on the tree itself, so e0b must already be
                     ' selected; it brings the network editor's tab to the front.
                     Invoke(net, "OnDoubleClick", EventArgs.Empty)
                     Dim editor As UserControl_Network = Find(Of UserControl_Network)(window, "UserControl_Network1")
                     Assert.Same(editor.Parent, Find(Of TabControlAdv)(window, "TabControlAdv_Editors").SelectedTab)
                     Assert.Equal("e0b", editor.InterfaceName)
                     editor.IPAddress = "10.0.0.11"
                     editor.Netmask = "255.255.255.0"
                     ' Values set through the editor's properties reach the interface row only
                     ' when Save is clicked.
                     Find(Of Button)(editor, "Button_Save").PerformClick()
                     ' The hostname filter keeps fas2's port of the same name, if it has one, out
                     ' of the match.
                     Dim e0b As FilerDataSet.NetworkInterfaceRow = ds.NetworkInterface.Single(Function(i) i.Name = "e0b" AndAlso i.FilerRow.Hostname = "fas1")
                     Assert.Equal({"10.0.0.11", "255.255.255.0"}, {e0b.IPAddress, e0b.Netmask})

                     ' Dragged onto the VIF, the port with an address is asked about, then joins it.
                     Answers("Network Ethernet Port Drag and Drop") = Sub(f) f.DialogResult = DialogResult.Yes
                     Said.Clear()
                     Assert.Equal(DragDropEffects.Move, DragNode(window, NodeAt(net, "fas1", "default-ipspace", "e0b"), NodeAt(net, "fas1", "default-ipspace", "vif1"), 0))
                     Assert.Single(Said)
                     Assert.Equal({"e0b"}, Texts(NodeAt(net, "fas1", "default-ipspace", "vif1").Nodes))
                     ' Joining the VIF is recorded in the data set by the port's vifID taking the
                     ' VIF's ID, as well as by the node moving in the tree.
                     Assert.Equal(ds.VIF.Single().VIF_ID, e0b.vifID)
                 Finally
                     Answers.Remove("Network Ethernet Port Drag and Drop")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SwitchIsAddedWithItsPortsAndZonesMoveBetweenZoneSetAndSwitch()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Switches")
                     AddCluster(window, "fas1", "fas2")
                     Dim fc As UserControl_FCSwitch = ShowEditor(Of UserControl_FCSwitch)(window, "UserControl_FCSwitch1")
                     Dim switchTree As Control = Find(Of Control)(fc, "UserControl_FCSwtichTree1")
                     ' With no switch name entered, the first Add click only sets the
                     ' ErrorProvider text; no row is added, since the table later holds a single
                     ' switch.
                     Invoke(switchTree, "AddSwitchMenuHandler", Nothing, EventArgs.Empty)
                     ' A switch needs a name.
                     Find(Of Button)(fc, "Button_AddSwitch").PerformClick()
                     Assert.Equal("Please input switch Name!", Field(Of ErrorProvider)(fc, "ErrorProvider1").GetError(Find(Of TextBox)(fc, "TextBox_SwitchName")))
                     fc.SwitchName = "sw1"
                     Dim models As ComboBoxAdv = Find(Of ComboBoxAdv)(fc, "ComboBoxAdv_SwitchModel")
                     ' The chosen list entry is split into the row's Model and Manufacturer, and
                     ' one switch of this model gets 24 port rows and 24 child nodes.
                     models.SelectedIndex = models.FindStringExact("Brocade BR300")
                     Find(Of Button)(fc, "Button_AddSwitch").PerformClick()
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Dim switchRow As FilerDataSet.FCSwitchRow = ds.FCSwitch.Single()
                     Assert.Equal({"sw1", "BR300", "Brocade"}, {switchRow.Name, switchRow.Model, switchRow.Manufacturer})
                     Assert.Equal(24, ds.FCSwitchPort.Count)
                     Dim switchNode As TreeNodeAdv = Find(Of TreeViewAdv)(switchTree, "TreeViewAdv1").Nodes(0)
                     Assert.Equal("sw1 (Brocade BR300)", switchNode.Text)
                     Assert.Equal(24, switchNode.Nodes.Count)

                     ' A second switch renamed in the tree to the first one's name keeps its own (Cancel).
                     Invoke(switchTree, "AddSwitchMenuHandler", Nothing, EventArgs.Empty)
                     fc.SwitchName = "sw2"
                     models.SelectedIndex = models.FindStringExact("Brocade BR300")
                     Find(Of Button)(fc, "Button_AddSwitch").PerformClick()
                     Dim second As TreeNodeAdv = Find(Of TreeViewAdv)(switchTree, "TreeViewAdv1").Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("sw2"))
                     ' The validating handler is given the node's own tree as sender and sw1 as
                     ' the proposed label; both rows still being named sw1 and sw2 shows the
                     ' rename was refused.
                     Invoke(switchTree, "TreeViewAdv1_NodeEditorValidating", second.TreeView, New TreeNodeAdvCancelableEditEventArgs(second, "sw1"))
                     Assert.Equal({"sw1", "sw2"}, ds.FCSwitch.Select(Function(s) s.Name).OrderBy(Function(n) n))

                     ' A zone set on the switch, a zone in it and one beside it.
                     Dim zoning As UserControl_Zoning = ShowEditor(Of UserControl_Zoning)(window, "UserControl_Zoning1")
                     Dim zoneTreeControl As Control = Find(Of Control)(zoning, "UserControl_ZoningTree1")
                     Dim zoneTree As TreeViewAdv = Find(Of TreeViewAdv)(zoneTreeControl, "TreeViewAdv1")
                     ' The root node is the switch, so the zone set is added under it and then
                     ' becomes the switch's first child, Nodes(0).Nodes(0).
                     zoneTree.SelectedNode = zoneTree.Nodes(0)
                     Invoke(zoneTreeControl, "AddZoneSetMenuHandler", Nothing, EventArgs.Empty)
                     zoning.ZoneSetName = "zs1"
                     Find(Of Button)(zoning, "Button_ZoneSet_Save").PerformClick()
                     zoneTree.SelectedNode = zoneTree.Nodes(0).Nodes(0)
                     Invoke(zoneTreeControl, "AddZoneMenuHandler", Nothing, EventArgs.Empty)
                     zoning.ZoneName = "z1"
                     Find(Of Button)(zoning, "Button_Save").PerformClick()
                     ' With the switch node selected instead of the zone set, z2 is created
                     ' outside any zone set, which the data set records as ZoneSetID -1.
                     zoneTree.SelectedNode = zoneTree.Nodes(0)
                     Invoke(zoneTreeControl, "AddZoneMenuHandler", Nothing, EventArgs.Empty)
                     zoning.ZoneName = "z2"
                     Find(Of Button)(zoning, "Button_Save").PerformClick()
                     Dim zoneSetNode As TreeNodeAdv = zoneTree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "zs1")
                     Assert.Equal({"z1"}, Texts(zoneSetNode.Nodes))
                     Assert.Equal(ds.ZoneSet.Single().ZoneSetID, ds.Zone.Single(Function(z) z.Name = "z1").ZoneSetID)
                     Assert.Equal(-1, ds.Zone.Single(Function(z) z.Name = "z2").ZoneSetID)
                     ' Saved again from the zone editor, z1 stays in its zone set.
                     zoning.Populate_Zone(ds.Zone.Single(Function(z) z.Name = "z1").ZoneID)
                     Find(Of Button)(zoning, "Button_Save").PerformClick()
                     Assert.Equal(ds.ZoneSet.Single().ZoneSetID, ds.Zone.Single(Function(z) z.Name = "z1").ZoneSetID)

                     ' z1 dragged onto its switch leaves the zone set; z2 dragged onto the zone set joins it.
                     Assert.Equal(DragDropEffects.Copy, MouseDrop(zoneTree, zoneTree.Nodes(0), zoneSetNode.Nodes(0)))
                     Assert.Equal(-1, ds.Zone.Single(Function(z) z.Name = "z1").ZoneSetID)
                     Dim z2 As TreeNodeAdv = zoneTree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "z2")
                     ' z2 is dropped onto the zone set node and takes that zone set's ID.
                     Assert.Equal(DragDropEffects.Copy, MouseDrop(zoneTree, zoneSetNode, z2))
                     Assert.Equal(ds.ZoneSet.Single().ZoneSetID, ds.Zone.Single(Function(z) z.Name = "z2").ZoneSetID)
                     ' A zone outside a zone set is not dragged onto its switch again.
                     Dim z1 As TreeNodeAdv = zoneTree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "z1")
                     ' z1 now sits directly under the switch, so dropping it on the switch again
                     ' is refused with None and nothing changes.
                     Assert.Equal(DragDropEffects.None, MouseDrop(zoneTree, zoneTree.Nodes(0), z1))

                     ' Reopened, the zone set holds its zone and the switch only the zone outside it.
                     window.SaveProject()
                     window.OpenProject(Path.Combine(TempDir, "ASPEN", "Acme", "Switches", "Acme_Switches.ads"))
                     Assert.Equal({"z1", "zs1"}, Texts(zoneTree.Nodes(0).Nodes).OrderBy(Function(t) t))
                     Assert.Equal({"z2"}, Texts(NodeAt(zoneTree, "zs1").Nodes))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteOnASwitchsMenuDeletesThatSwitch()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "SwitchDelete")
                     AddCluster(window, "fas1", "fas2")
                     Dim fc As UserControl_FCSwitch = ShowEditor(Of UserControl_FCSwitch)(window, "UserControl_FCSwitch1")
                     Dim switchTree As Control = Find(Of Control)(fc, "UserControl_FCSwtichTree1")
                     Dim models As ComboBoxAdv = Find(Of ComboBoxAdv)(fc, "ComboBoxAdv_SwitchModel")
                     ' Both switches are added the same way, each needing its own
                     ' AddSwitchMenuHandler call before the name and model are set.
                     For Each name As String In {"sw1", "sw2"}
                         Invoke(switchTree, "AddSwitchMenuHandler", Nothing, EventArgs.Empty)
                         fc.SwitchName = name
                         models.SelectedIndex = models.FindStringExact("Brocade BR300")
                         Find(Of Button)(fc, "Button_AddSwitch").PerformClick()
                     Next
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(switchTree, "TreeViewAdv1")
                     ' sw1 is selected first so that the right-clicked node differs from the
                     ' selection, and the Delete must follow the click.
                     tree.SelectedNode = tree.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("sw1"))
                     ' With sw1 selected, Delete on sw2's menu deletes sw2.
                     Answers("Delete FC Switch") = Sub(f) f.DialogResult = DialogResult.Yes
                     ' RightClick opens sw2's context menu and picks Delete, and the Yes answer
                     ' confirms it; only sw1's row and node may remain.
                     RightClick(tree, tree.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("sw2")), "Delete")
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal({"sw1"}, ds.FCSwitch.Select(Function(s) s.Name))
                     Assert.Equal({"sw1 (Brocade BR300)"}, Texts(tree.Nodes))
                     ' Below the nodes the menu has no Delete, which would act on sw1.
                     Assert.DoesNotContain("Delete", RightClick(tree, Nothing, Nothing))
                 Finally
                     Answers.Remove("Delete FC Switch")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub VlanIsAddedOnTheRightClickedPort()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "VlanMenu")
                     AddCluster(window, "fas1", "fas2")
                     Dim net As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Network")
                     ' e0b is selected while e0a is right-clicked, so a VLAN made on e0b would
                     ' fail the assertion below.
                     net.SelectedNode = NodeAt(net, "fas1", "default-ipspace", "e0b")
                     Answers("VLAN ID") = Sub(f)
                                              f.Controls.OfType(Of TextBox).First().Text = "12"
                                              f.AcceptButton.PerformClick()
                                          End Sub
                     RightClick(net, NodeAt(net, "fas1", "default-ipspace", "e0a"), "Add VLAN Tagged Interface")
                     ' DataTable.Select with the filter VLANTag = 12 returns plain rows read by
                     ' column name; only e0a-12 may match.
                     Assert.Equal({"e0a-12"}, Design(window).FilerDS.NetworkInterface.Select("VLANTag = 12").Select(Function(i) i("Name")))
                 Finally
                     Answers.Remove("VLAN ID")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub VlanOnAVifIsDeletedFromItsNode()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "VifVlanDelete")
                     AddCluster(window, "fas1", "fas2")
                     ' A VLAN on a VIF as a saved design holds it (a VIF VLAN port), shown in the VIF.
                     Dim filers As Control = Find(Of Control)(window, "UserControl_FilersTree1")
                     Dim net As TreeViewAdv = Find(Of TreeViewAdv)(filers, "TreeViewAdv_Network")
                     Answers("Add VIF") = Sub(f)
                                              Find(Of TextBox)(f, "TextBox_VIFName").Text = "vif1"
                                              Find(Of Button)(f, "OK_Button").PerformClick()
                                          End Sub
                     net.SelectedNode = NodeAt(net, "fas1")
                     Invoke(filers, "MenuHandler_Add_VIF", Nothing, EventArgs.Empty)
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Dim vif As FilerDataSet.VIFRow = ds.VIF.Single()
                     ' The VIF VLAN port row is added straight to the data set with the VIF's
                     ' filer, its IP space, the VIF row and tag 12; the tree then shows it under
                     ' vif1.
                     ds.NetworkInterface.AddNetworkInterfaceRow(vif.FilerRow, "vif1-12", ds.IPSpace.FindByIPSpaceID(vif.IPSpaceID), "", "", vif, "", 12, NodeType.NetworkVIFVlanPort)
                     Answers("Delete Other") = Sub(f) f.DialogResult = DialogResult.Yes
                     ' Delete on that node, confirmed with Yes, must remove the interface row and
                     ' leave vif1's node with no children.
                     RightClick(net, NodeAt(net, "fas1", "default-ipspace", "vif1", "vif1-12"), "Delete")
                     Assert.Empty(ds.NetworkInterface.Select("Name = 'vif1-12'"))
                     Assert.Empty(NodeAt(net, "fas1", "default-ipspace", "vif1").Nodes)
                 Finally
                     ' Removed in Finally, so the Yes answer cannot confirm a delete in a later
                     ' test.
                     Answers.Remove("Delete Other")
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
