''' <summary>Job 3: controllers added and changed in the controller editor, and the rules its button keeps.</summary>
Public Class ControllerTests

    <Fact>
    Public Sub ClusterIsAddedWithModelVersionHostnamesCardsAndLicences()
        ' OnUi runs the body on the host's one UI thread and waits for it, so any assertion
        ' failure inside is rethrown here on the test thread.
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     ' NewDesign answers the customer/project dialog with this project name and
                     ' checks that the design now carries it.
                     NewDesign(window, "Controllers")
                     Dim editor As UserControl_Filers = ControllerEditor(window)
                     Dim models As ComboBox = Find(Of ComboBox)(editor, "Combo_Model")
                     ' The combo's items are compared through GetItemText, the text the list
                     ' shows, rather than the item objects.
                     Assert.Contains("FAS3140HA", models.Items.Cast(Of Object).Select(Function(m) models.GetItemText(m)))
                     editor.Model = "FAS3140HA"
                     Dim versions As ComboBox = Find(Of ComboBox)(editor, "ComboBox_OntapVersion")
                     ' The version list is read after the model is set, because these three
                     ' choices are what the editor offers once FAS3140HA is chosen.
                     Assert.Equal({"8.1", "7.3.1", "Other"}, versions.Items.Cast(Of String))
                     ' The model argument is Nothing, so FillController keeps the model set above
                     ' and fills only the version and the two hostnames.
                     FillController(editor, "fas1", "fas2", Nothing, "8.1")
                     Dim card As ComboBox = Find(Of ComboBox)(editor, "ComboBox_PCI1")
                     ' The first card combo maps to slot 1, which is what the check on Slot below
                     ' expects.
                     card.SelectedIndex = card.FindStringExact("FC 4-port")
                     Find(Of CheckBox)(editor, "CheckBox_NFS").Checked = True
                     Find(Of Button)(editor, "Button_Save").PerformClick()

                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Dim cluster As FilerDataSet.StorageSystemRow = ds.StorageSystem.Single()
                     ' The hostnames are sorted first, so the test does not depend on the order in
                     ' which the two filer rows were added.
                     Assert.Equal({"fas1", "fas2"}, cluster.GetFilerRows().Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                     For Each filer As FilerDataSet.FilerRow In cluster.GetFilerRows()
                         Assert.Equal("FAS3140HA", filer.Model)
                         Assert.Equal("8.1", filer.ONTAPVersion)
                         ' Single() also checks that each filer got exactly one card, and that the
                         ' licence list below holds nfs on both controllers, not only the primary.
                         Assert.Equal("FC 4-port", filer.GetPCICardsRows().Single().CardDescription)
                         Assert.Equal(1, filer.GetPCICardsRows().Single().Slot)
                         Assert.Contains("nfs", filer.GetLicenseRows().Select(Function(l) l.LicenseName))
                     Next
                     ' The new cluster is the storage tree's first node, named primary/partner,
                     ' with one child node per controller.
                     Dim node As TreeNodeAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage").Nodes(0)
                     Assert.Equal("fas1/fas2", node.Text)
                     Assert.Equal({"fas1", "fas2"}, node.Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))
                     ' The editor is cleared for the next controller.
                     Assert.Equal("", Find(Of TextBox)(editor, "TextBox_Hostname").Text)
                 Finally
                     ' The window is closed in Finally, so a failed assertion does not leave it
                     ' open on the shared UI thread for the next test.
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub DuplicateHostnameIsRefused()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Duplicates")
                     AddCluster(window, "fas1", "fas2")
                     Dim editor As UserControl_Filers = ControllerEditor(window)
                     FillController(editor, "fas2", "fas3")
                     Dim hostname As TextBox = Find(Of TextBox)(editor, "TextBox_Hostname")
                     ' Field reads the editor's non-public ErrorProvider by walking up its base
                     ' types until the field is found.
                     Assert.Equal("Duplicate Hostname", Field(Of ErrorProvider)(editor, "ErrorProvider1").GetError(hostname))
                     Dim save As Button = Find(Of Button)(editor, "Button_Save")
                     Assert.False(save.Enabled)
                     Assert.False(editor.check_for_completeness())
                     ' The first pair's two filers are still the only ones, so the refused pair
                     ' added nothing.
                     Assert.Equal(2, Design(window).FilerDS.Filer.Count)

                     ' Another name clears the error and the pair is added.
                     hostname.Text = "fas4"
                     ' Changing the text re-runs the duplicate check at once, with no save needed.
                     Assert.Equal("", Field(Of ErrorProvider)(editor, "ErrorProvider1").GetError(hostname))
                     Assert.True(save.Enabled)
                     save.PerformClick()
                     ' The new pair, fas2 as primary and fas4 as partner, brings the count from 2
                     ' to 4.
                     Assert.Equal(4, Design(window).FilerDS.Filer.Count)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub IncompleteControllersAreRefusedWithTheirMessage()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Incomplete")
                     Dim editor As UserControl_Filers = ControllerEditor(window)
                     Dim save As Button = Find(Of Button)(editor, "Button_Save")
                     ' Said holds every dialog text the host's timer has seen in the whole run, so
                     ' it is cleared here to keep only this test's four messages.
                     Said.Clear()
                     ' Nothing is filled yet and no model is chosen, so the first refusal is about
                     ' the model.
                     save.PerformClick()
                     FillController(editor, "fas1", "fas1")
                     save.PerformClick()
                     FillController(editor, "fas1", "fas2", Nothing, "Other")
                     Find(Of TextBox)(editor, "TextBox_ONTAPVersion").Text = "6.5"
                     save.PerformClick()
                     ' This differs from the valid first test only by the space in "fas 1", which
                     ' makes the primary name invalid.
                     FillController(editor, "fas 1", "fas2", Nothing, "8.1")
                     save.PerformClick()
                     Assert.Equal({"Select a filer model",
                                   "Hostnames for primary and partner filer are the same.  Please change one of them.",
                                   "ONTAP Version must be 7.0 or higher.",
                                   "Invalid Primary Filer name"}, Said)
                     ' Each of the four saves was refused, so no filer reached the dataset.
                     Assert.Equal(0, Design(window).FilerDS.Filer.Count)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ControllerOpensFromTheTreeAndIsChanged()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Changes")
                     AddCluster(window, "fas1", "fas2")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage")
                     tree.SelectedNode = tree.Nodes(0).Nodes(0)
                     ' Invoke calls the tree's non-public OnDoubleClick on the selected node
                     ' (fas1), as a real double-click would.
                     Invoke(tree, "OnDoubleClick", EventArgs.Empty)
                     Dim editor As UserControl_Filers = Find(Of UserControl_Filers)(window, "UserControl_Filers1")
                     Assert.Same(editor.Parent, Find(Of TabControlAdv)(window, "TabControlAdv_Editors").SelectedTab)
                     Assert.Equal("fas1", Find(Of TextBox)(editor, "TextBox_Hostname").Text)
                     Assert.Equal("Save", Find(Of Button)(editor, "Button_Save").Text)
                     Find(Of CheckBox)(editor, "CheckBox_CIFS").Checked = True
                     Find(Of TextBox)(editor, "TextBox_PartnerHostname").Text = "fas2b"
                     Find(Of Button)(editor, "Button_Save").PerformClick()

                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' Still one storage system: saving an opened controller changes its pair in
                     ' place and adds no second cluster.
                     Assert.Equal(1, ds.StorageSystem.Count)
                     Assert.Equal({"fas1", "fas2b"}, ds.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                     ' CIFS was ticked while fas1 was open, yet both filers get the licence.
                     Assert.All(ds.Filer, Sub(f) Assert.Contains("cifs", f.GetLicenseRows().Select(Function(l) l.LicenseName)))
                     ' The cluster node's text follows the renamed partner.
                     Assert.Equal("fas1/fas2b", tree.Nodes(0).Text)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
