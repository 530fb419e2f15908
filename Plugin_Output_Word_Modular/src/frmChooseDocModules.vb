Imports CalreRix

''' <summary>
''' Lists the Word template modules of the chosen language folder in the left tree (TreeViewAdv1),
''' and lets the user copy them into the right tree (TreeViewAdv2), whose order becomes the order of
''' the generated document. Every node's Tag holds a DocInfo with the file path and whether the node
''' is a folder group or a document. Adding a module disables its left node so it cannot be added
''' twice, and removing it finds that node again by text and re-enables it. UpdateMe runs after
''' every change to the right list and enables Generate only when the list starts with a "Title"
''' module and ends with a "Last" module. Changing the language rebuilds the left tree and empties
''' the right one, and choosing a preset replaces the right list with that preset's members.
''' </summary>
Public Class frmChooseDocModules
    Dim languageList() As String
    Dim DocModuleDir As String

    Public Sub New()
        InitializeComponent()
        ' Must be set before getAvailableLanguages and before the language selection below,
        ' because both build paths from it.
        DocModuleDir = ASPEN_Util.GetPluginDirectory & "\DocumentModules"

        ' read available languages
        getAvailableLanguages()
        ' Setting the selection fires ComboBox_Language_SelectedIndexChanged, which fills the left
        ' tree. If the saved language is not one of the folders, nothing is selected and the left
        ' tree stays empty.
        ComboBox_Language.SelectedItem = CStr(SDS_Globals.ASPEN_Settings.Item("DefaultOutputLanguage"))

        ComboBox1.SelectedIndex = -1

        ' Makes a |DataDirectory| placeholder in connection strings resolve to the plugin
        ' directory for this AppDomain.
        AppDomain.CurrentDomain.SetData("DataDirectory", ASPEN_Util.GetPluginDirectory)
        chkSort.Checked = CBool(SDS_Globals.ASPEN_Settings.Item("OptionSortWordOutput"))


        Me.DocsDataSet.Clear()

        ' Each read merges into the same DataSet. InferSchema adds any tables and columns that the
        ' schema does not already hold.
        Me.DocsDataSet.ReadXml(ASPEN_Util.Load_Zipped_XML(My.Resources.CachedData.DocList_xml), XmlReadMode.InferSchema)
        Me.DocsDataSet.ReadXml(ASPEN_Util.Load_Zipped_XML(My.Resources.CachedData.PresetMembers_xml), XmlReadMode.InferSchema)
        Me.DocsDataSet.ReadXml(ASPEN_Util.Load_Zipped_XML(My.Resources.CachedData.Presets_xml), XmlReadMode.InferSchema)

        ' Rebinds the preset list straight to the Presets table, in place of the binding source
        ' set up in the designer.
        ComboBox1.DataSource = DocsDataSet.Presets
        ComboBox1.DisplayMember = "Preset"
    End Sub

    ''' <summary>
    ''' Recomputes whether Generate is allowed from the current right-hand list. For example,
    ''' [Title_Page, Intro, Last_Page] enables it, while [Intro, Title_Page, Last_Page] fails the
    ''' first check. With a single node, both checks test that same node.
    ''' </summary>
    Private Sub UpdateMe()
        If TreeViewAdv2.Nodes.Count = 0 Then
            Button_Generate.Enabled = False
        Else
            With TreeViewAdv2.Nodes
                Dim i = .Count
                ' Like follows the file's Option Compare setting, so whether the match is
                ' case-sensitive depends on it.
                If Not .Item(0).Text Like ("*Title*") Then
                    Button_Generate.Enabled = False
                    Me.ErrorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink
                    Me.ErrorProvider1.SetError(Button_Generate, "Must have a Title Page as the first module of a document.")
                    Exit Sub
                ElseIf Not .Item(i - 1).Text Like ("*Last*") Then
                    Button_Generate.Enabled = False
                    Me.ErrorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink
                    Me.ErrorProvider1.SetError(Button_Generate, "Last page must be the last module of a document. Please move the last page down to the bottom.")
                    Exit Sub
                End If

                Button_Generate.Enabled = True
                ' Clears the error icon that an earlier failed check left on the button.
                Me.ErrorProvider1.SetError(Button_Generate, "")

            End With
        End If
    End Sub

    Public Sub ReadAvailableDocModules()
        ' Searches DocModuleDir\<language> and all its subfolders. With a three-letter extension,
        ' this .NET pattern also matches .docx files.
        Dim files As String() = System.IO.Directory.GetFiles(DocModuleDir & "\" & Me.ComboBox_Language.SelectedItem, "*.doc", System.IO.SearchOption.AllDirectories)

        For Each file In files
            ' Split at either separator: Mono lists the files below the given folder with "/".
            Dim FullFilename() = file.Split("\"c, "/"c)
            ' Filename(0) is the text before the first dot, so "Title_Page.v2.doc" shows as
            ' "Title_Page".
            Dim Filename() As String = FullFilename(FullFilename.Length - 1).Split(".")
            Dim DocInfo() As String = Filename(0).Split("_")
            ' Groups each file by its immediate parent folder name. Same-named folders at
            ' different depths therefore share one group node.
            Dim ModuleDirectory As String = FullFilename(FullFilename.Length - 2)
            If ModuleDirectory Like "SMVI" Then
                Continue For
            End If

            ' The search covers the whole tree, so an existing group is reused instead of a second
            ' one being created.
            Dim DirectoryNode = FindTreeNode(ModuleDirectory, DocType.Directory, TreeViewAdv1.Root)

            If DirectoryNode Is Nothing Then
                DirectoryNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                DirectoryNode.Text = ModuleDirectory
                ' A group node's Tag carries the path of the first file found in that folder. Only
                ' its Directory type is used when telling groups from documents.
                DirectoryNode.Tag = New DocInfo(file, DocType.Directory)
                DirectoryNode.ShowCheckBox = False
                TreeViewAdv1.Nodes.Add(DirectoryNode)
            End If

            ' Now add the document node
            Dim DocNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            DocNode.Text = Filename(0)
            DocNode.Tag = New DocInfo(file, DocType.Doc)
            DocNode.ShowCheckBox = False
            DirectoryNode.Nodes.Add(DocNode)
        Next

        ' Sorts the top-level groups by name once all files are added.
        TreeViewAdv1.Nodes.Sort(SortOrder.Ascending)
    End Sub

    ''' <summary>
    ''' Each immediate subfolder of DocModuleDir becomes one language choice. Names starting with
    ''' "." are skipped.
    ''' </summary>
    Public Sub getAvailableLanguages()
        Dim tempArray() As String
        Dim languageFolder As String
        Dim dirs As String() = System.IO.Directory.GetDirectories(DocModuleDir)
        For Each languageFolder In dirs
            tempArray = languageFolder.Split("\"c, "/"c)
            languageFolder = tempArray(tempArray.Length - 1)
            If Not languageFolder.StartsWith(".") Then
                Me.ComboBox_Language.Items.Add(languageFolder)
            End If
        Next
    End Sub

    Public Structure DocInfo
        Public Type As DocType
        Public Doc As String
        Public ReadOnly1 As Boolean
        Public Ordinal As Long

        ''' <summary>
        ''' Ordinal defaults to -1 and ReadOnly1 to False when they are not given.
        ''' </summary>
        Sub New(ByVal Filename As String, ByVal Type As DocType, Optional ByVal ReadOnly1 As Boolean = False, Optional ByVal Ordinal As Long = -1)
            Me.Doc = Filename
            Me.Type = Type
            Me.ReadOnly1 = ReadOnly1
            Me.Ordinal = Ordinal
        End Sub
    End Structure

    Enum DocType
        Directory
        Doc
    End Enum

    ''' <summary>
    ''' Depth-first search that checks the node itself, then its children, then its following
    ''' siblings, and returns the first node whose type and text both match. Because siblings are
    ''' reached by recursion, the call depth grows with the number of siblings.
    ''' </summary>
    Function FindTreeNode(ByVal SearchText As String, ByVal SearchNodeType As DocType, ByVal myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim tNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

        If myNode Is Nothing Then Return Nothing

        ' A Tag of Nothing converts to a default DocInfo, whose Type is Directory, so such a node
        ' is compared as a group.
        Dim ComparisonInfo As DocInfo = myNode.Tag

        With ComparisonInfo
            If .Type = SearchNodeType Then
                If SearchText = myNode.Text Then Return myNode
            End If
        End With

        If myNode.HasChildren Then
            For Each DNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In myNode.Nodes
                tNode = FindTreeNode(SearchText, SearchNodeType, DNode)
                If tNode IsNot Nothing Then
                    Return tNode
                End If
            Next
        End If

        If myNode.NextNode IsNot Nothing Then
            tNode = FindTreeNode(SearchText, SearchNodeType, myNode.NextNode)
            If tNode IsNot Nothing Then Return tNode
        End If

        Return Nothing
    End Function

    Private Sub TreeViewAdv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.Click
        If TreeViewAdv1.SelectedNode Is Nothing Then
            Exit Sub
        End If
        ' A disabled node has already been added to the right list, so its selection is dropped
        ' and Add stays off.
        If Not TreeViewAdv1.SelectedNode.Enabled Then
            TreeViewAdv1.SelectedNode = Nothing
            Button_Add.Enabled = False
        Else
            Dim DocInfo As DocInfo = TreeViewAdv1.SelectedNode.Tag

            If DocInfo.Type = DocType.Directory Then
                Button_Add.Enabled = False
            Else
                Button_Add.Enabled = True
            End If
        End If
        ' Focus has moved to the left list, so no right-hand node is treated as selected for
        ' removal.
        Button_Remove.Enabled = False
    End Sub

    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        If TreeViewAdv1.SelectedNode Is Nothing Then
            Exit Sub
        End If
        ' An explicit add keeps the current last module at the bottom.
        Add_Doc(TreeViewAdv1.SelectedNode, True)
        Button_Add.Enabled = False
        UpdateMe()
    End Sub

    Private Sub Button_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Remove.Click
        If TreeViewAdv2.SelectedNode IsNot Nothing Then
            Remove_Doc(TreeViewAdv2.SelectedNode)
            Button_Remove.Enabled = False
            UpdateMe()
        End If
    End Sub

    ''' <summary>
    ''' Copies a left node into the right list and disables the source. Double-click and presets
    ''' append the copy at the end. An explicit add places it before the last node: [Title, Last]
    ''' plus Intro gives [Title, Intro, Last], and [Title] plus Intro gives [Intro, Title].
    ''' </summary>
    Private Sub Add_Doc(ByVal tn1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, Optional ByVal IsExplicitAdded As Boolean = False)
        If tn1 Is Nothing Then
            MsgBox("Please select a document to add")
        End If

        Dim tn2 = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tn2.Text = tn1.Text

        tn2.Tag = tn1.Tag

        tn2.ShowCheckBox = False
        tn1.Enabled = False

        If Not IsExplicitAdded Then
            TreeViewAdv2.Nodes.Add(tn2)
        Else
            If TreeViewAdv2.Nodes.Count = 0 Then
                TreeViewAdv2.Nodes.Add(tn2)
            ElseIf TreeViewAdv2.Nodes.Count = 1 Then
                TreeViewAdv2.Nodes.Insert(0, tn2)
            Else
                TreeViewAdv2.Nodes.Insert(TreeViewAdv2.Nodes.Count - 1, tn2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the source document by text, re-enables it, then detaches the right-hand node. The
    ''' source is matched by text and file path, so documents that share a name are told apart. If
    ''' no document node matches, the right-hand node is left in place.
    ''' </summary>
    Private Sub Remove_Doc(ByVal tn2 As Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        If tn2 Is Nothing Then Exit Sub

        Dim ComparisonNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing
        Dim SourceDoc As String = CType(tn2.Tag, DocInfo).Doc
        For Each GroupNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In TreeViewAdv1.Nodes
            For Each DNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In GroupNode.Nodes
                If ComparisonNode Is Nothing AndAlso DNode.Text = tn2.Text AndAlso CType(DNode.Tag, DocInfo).Doc = SourceDoc Then ComparisonNode = DNode
            Next
        Next

        If ComparisonNode Is Nothing Then
            Exit Sub
        Else
            ComparisonNode.Enabled = True
        End If

        tn2.Remove()
    End Sub

    ''' <summary>
    ''' Wired to MouseDown. It enables Remove, and enables Up or Down only when the node has a
    ''' neighbour in that direction.
    ''' </summary>
    Private Sub TreeViewAdv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewAdv2.MouseDown
        If TreeViewAdv2.SelectedNode Is Nothing Then
            Exit Sub
        End If
        Button_Remove.Enabled = True
        Button_Add.Enabled = False
        If TreeViewAdv2.SelectedNode.PrevNode Is Nothing Then
            Button_Up.Enabled = False
        Else
            Button_Up.Enabled = True
        End If

        If TreeViewAdv2.SelectedNode.NextNode Is Nothing Then
            Button_Down.Enabled = False
        Else
            Button_Down.Enabled = True
        End If
    End Sub

    Private Sub Button_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Up.Click
        Dim tn1 = TreeViewAdv2.SelectedNode
        If tn1 IsNot Nothing Then
            Dim tn2 = tn1.PrevNode
            If tn2 Is Nothing Then
                Exit Sub
            End If
            ' Places tn1 directly before its previous sibling. It is then reselected so that
            ' further Up or Down clicks keep acting on it.
            tn1.Move(tn2, Syncfusion.Windows.Forms.Tools.NodePositions.Previous)
            TreeViewAdv2.SelectedNode = tn1

            If tn1.PrevNode Is Nothing Then
                Button_Up.Enabled = False
            End If
            Button_Down.Enabled = True
            ' Reordering can move the Title or Last module away from its required end, so the list
            ' is revalidated.
            UpdateMe()
        Else
            MsgBox("No document was selected in the right document list. Please select the document you want to move first.")
        End If

    End Sub

    Private Sub Button_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Down.Click
        Dim tn1 = TreeViewAdv2.SelectedNode
        If tn1 IsNot Nothing Then
            Dim tn2 = tn1.NextNode
            If tn2 Is Nothing Then
                Exit Sub
            End If
            ' Mirror of Up: tn1 is placed directly after its next sibling.
            tn1.Move(tn2, Syncfusion.Windows.Forms.Tools.NodePositions.Next)
            TreeViewAdv2.SelectedNode = tn1

            If tn1.NextNode Is Nothing Then
                Button_Down.Enabled = False
            End If
            Button_Up.Enabled = True
            UpdateMe()
        Else
            MsgBox("No document was selected in the right document list. Please select the document you want to move first.")
        End If
    End Sub

    Private Sub TreeViewAdv1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick
        If TreeViewAdv1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Dim DocInfo As DocInfo = TreeViewAdv1.SelectedNode.Tag
        ' Group nodes and already added documents are ignored. A valid double-click appends at the
        ' end rather than before the last node.
        If DocInfo.Type = DocType.Doc Then
            If TreeViewAdv1.SelectedNode.Enabled = True Then
                Add_Doc(TreeViewAdv1.SelectedNode)
            End If
        End If
        UpdateMe()
    End Sub

    Private Sub Button_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Generate.Click
        Dim SelectedFiles As New List(Of String)
        For Each tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In TreeViewAdv2.Nodes
            ' Paths are collected in right-hand list order, which becomes the order passed to
            ' OpenAndPopulateTemplate.
            SelectedFiles.Add(CType(tn.Tag, DocInfo).Doc)
        Next

        ' The flag is set before the call so the generator sees the current checkbox value.
        ModularWord.IsSorted = chkSort.Checked

        ModularWord.OpenAndPopulateTemplate(ModularWord.sdsProject, SelectedFiles)

        'Logging
        Try
            SDSMetricsLog.logSDSMetrics(3, ModularWord.sdsProject.CustomerName, ModularWord.sdsProject.ProjectName)

        Catch ex As MissingMethodException
            MsgBox("Some of the functions in SDS have to be disabled since your GaldaLor Synergy is out of date. To fully utilize all of the SDS functions, you need upgrade your GaldaLor Synergy to 2.2.0.4 or above.")
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' clear out existing children
        Do While TreeViewAdv2.Nodes().Count > 0
            ' Removing each node through Remove_Doc re-enables its left-hand source as well.
            Remove_Doc(TreeViewAdv2.Root.FirstNode)
        Loop

        ' Single quotes are doubled to escape them in the DataTable filter, so a preset named
        ' Bob's becomes 'Bob''s'. Rows come back sorted by the Order column.
        Dim matchingDocRows = Me.DocsDataSet.PresetMembers.Select("Preset = '" & Replace(CStr(Me.ComboBox1.SelectedValue), "'", "''") & "'", "Order ASC")

        For Each PresetMember As DocsDataSet.PresetMembersRow In matchingDocRows
            Dim DocListing = Me.DocsDataSet.DocList.FindByDocName(PresetMember.DocName)

            ' The tree is searched by DocName, so a DocList name must equal a module's file name
            ' before its first dot. Members with no matching file are skipped.
            Dim DocNode = FindTreeNode(DocListing.DocName, DocType.Doc, TreeViewAdv1.Root)
            If DocNode IsNot Nothing Then
                Add_Doc(DocNode)
            End If
        Next

        UpdateMe()
    End Sub

    Private Sub frmChooseDocModules_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Resets the preset choice once the form is shown, so no preset is applied when the dialog
        ' opens.
        Me.ComboBox1.SelectedIndex = -1

        UpdateMe()
    End Sub

    Private Sub Button_MakeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MakeDefault.Click
        If SDS_Globals.ASPEN_Settings.ContainsKey("DefaultOutputLanguage") Then
            ' Only updates the in-memory settings dictionary. The constructor reads this key to
            ' pick the initial language.
            SDS_Globals.ASPEN_Settings.Item("DefaultOutputLanguage") = Me.ComboBox_Language.SelectedItem
        Else
            SDS_Globals.ASPEN_Settings.Add("DefaultOutputLanguage", Me.ComboBox_Language.SelectedItem)
        End If
    End Sub

    Private Sub ComboBox_Language_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Language.SelectedIndexChanged
        ' Both trees are cleared directly, because the left tree is rebuilt from scratch and
        ' ReadAvailableDocModules only adds nodes.
        Me.TreeViewAdv1.Root.Nodes.Clear()
        Me.TreeViewAdv2.Root.Nodes.Clear()

        ' Resets the preset, because the previous selection referred to modules of the old
        ' language.
        Me.ComboBox1.SelectedIndex = -1

        ReadAvailableDocModules()

        UpdateMe()
    End Sub
End Class
