' Drives the My Portfolio window through the main menu and its toolbar, with dialogs answered by
' handlers registered before each click. One test creates a portfolio at a default path in
' TempDir, adds a folder and a solution, saves, closes and reopens it, then checks the tree and
' the backup copy. Another starts a new portfolio while one is open and checks that Save writes
' only the new tree. A third calls the loader controller's next-instance handler with a .clv file
' and expects it to be imported. Trees are compared as indented labels produced by treeLabels.
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports Xunit

Public Class PortfolioTests

    ''' <summary>
    ''' Flattens tvProjects depth-first, in display order, prefixing each label with one space per
    ''' level: root "Job3" gives "Job3", its child "Project A" gives " Project A" and a grandchild
    ''' gives "  Solution B".
    ''' </summary>
    Private Shared Function treeLabels() As String()
        Dim tv As TreeView = Member(frmProjects.Instance, "tvProjects")
        Dim lst As New List(Of String)
        ' The lambda calls itself through the captured variable, which is already assigned by the
        ' time it first runs.
        Dim walk As Action(Of TreeNodeCollection) = Sub(nodes)
                                                        For Each tn As TreeNode In nodes
                                                            lst.Add(New String(" "c, tn.Level) & tn.Text)
                                                            walk(tn.Nodes)
                                                        Next
                                                    End Sub
        walk(tv.Nodes)
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' Answers the name dialog of the My Portfolio toolbar as a user would: types the name, presses
    ''' the bar's save button.
    ''' </summary>
    Private Shared Sub answerName(ByVal strTitle As String, ByVal strName As String)
        Dialogs.Answers(strTitle) = Sub(f)
                                        f.Controls.Find("tbProjectName", True)(0).Text = strName
                                        ' Matching on the "Save" prefix finds the bar's save
                                        ' button whatever follows that word in its text.
                                        f.Controls.Find("ButtonBar1", True)(0).Controls.OfType(Of Button)().First(Function(b) b.Text.StartsWith("Save")).PerformClick()
                                    End Sub
    End Sub

    <Fact>
    Public Sub PortfolioIsCreatedSavedWithBackupAndReopened()
        OnUi(Sub()
                 Dim frm As frmMainSynergy = OpenMainWindow()
                 ' Any "My Portfolio" prompt raised while the current portfolio closes is answered
                 ' No.
                 Dialogs.Answer("My Portfolio", DialogResult.No)
                 ClickMenu(frm, "ClosePortfolioToolStripMenuItem")
                 Dim strDefault As String = Path.Combine(TempDir, "Job3.clv")
                 SynergySettings.Instance.setValue("MyPortfolio", "MyPortfolioDefault", strDefault)
                 ' Clearing the backup entry means the value checked at the end can only have been
                 ' set during this run.
                 SynergySettings.Instance.setValue("MyPortfolio", "MyPortfolioBackupFile", Nothing)

                 ClickMenu(frm, "MyPortfolioToolStripMenuItem")
                 ' Opening My Portfolio when no file exists creates one at the default path.
                 Assert.True(File.Exists(strDefault))
                 Dim frmP As frmProjects = frmProjects.Instance
                 answerName("Add Project Folder", "Project A")
                 answerName("Add Solution", "Solution B")
                 ClickMenu(frmP, "btnNewFolder")
                 ClickMenu(frmP, "btnNewSolution")
                 Dim astrTree As String() = treeLabels()
                 ' Skip(1) drops the root; one leading space puts Project A at level 1 and two
                 ' spaces put Solution B under it at level 2.
                 Assert.Equal({" Project A", "  Solution B"}, astrTree.Skip(1))
                 Assert.True(CType(Member(frmP, "btnSave"), ToolStripItem).Enabled)
                 ClickMenu(frmP, "btnSave")
                 ClickMenu(frm, "ClosePortfolioToolStripMenuItem")
                 ' Closing the portfolio disposes its window, so reopening it must produce a new
                 ' instance.
                 Assert.True(frmP.IsDisposed)

                 ClickMenu(frm, "MyPortfolioToolStripMenuItem")
                 Assert.NotSame(frmP, frmProjects.Instance)
                 ' The reopened tree, root label included, must match the one that was saved.
                 Assert.Equal(astrTree, treeLabels())
                 Assert.Equal("My Portfolio -- " & strDefault, frmProjects.Instance.Text)
                 Dim strBackup As String = SynergySettings.Instance.getValue("MyPortfolio", "MyPortfolioBackupFile")
                 ' The backup keeps the portfolio's file name inside the Backup folder of the data
                 ' directory.
                 Assert.Equal(Path.Combine(SynergySettings.Instance.DataDirectory, "Backup", "Job3.clv"), strBackup)
                 ' Both files are unzipped and compared as XML text, so the backup holds the saved
                 ' tree.
                 Assert.Equal(modXmlUtil.Load_Zipped_XML(strDefault).OuterXml, modXmlUtil.Load_Zipped_XML(strBackup).OuterXml)
             End Sub)
    End Sub

    ''' <summary>
    ''' New while a portfolio is open: the window shows the new, empty file, and Save writes that
    ''' instead of the old tree.
    ''' </summary>
    <Fact>
    Public Sub NewPortfolioReplacesTheOpenOne()
        OnUi(Sub()
                 Dim frm As frmMainSynergy = OpenMainWindow()
                 ClickMenu(frm, "MyPortfolioToolStripMenuItem")
                 answerName("Add Project Folder", "Old Folder")
                 ClickMenu(frmProjects.Instance, "btnNewFolder")
                 Dim strNew As String = Path.Combine(TempDir, "New.clv")
                 Dialogs.Answers("Create New Synergy 'My Portfolio' As") = Sub(f)
                                                                              ' The exact type check skips ComboBox subclasses,
                                                                              ' and the DropDown style picks the editable
                                                                              ' file-name box.
                                                                              f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strNew
                                                                              f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                                                          End Sub
                 ' The old tree is not saved when the new portfolio replaces it.
                 Dialogs.Answer("My Portfolio", DialogResult.No)
                 ClickMenu(frm, "NewPortfolioToolStripMenuItem")
                 Assert.Equal("My Portfolio -- " & strNew, frmProjects.Instance.Text)
                 ' Only the root remains, so the old folder is gone.
                 Assert.Equal(1, treeLabels().Length)
                 ClickMenu(frm, "SavePortfolioToolStripMenuItem1")
                 Assert.DoesNotContain("Old Folder", modXmlUtil.Load_Zipped_XML(strNew).OuterXml)
             End Sub)
    End Sub

    ''' <summary>
    ''' A second start hands its command line to the running program (the loader's controller raises
    ''' StartupNextInstance); the .clv named there is imported into the open portfolio.
    ''' </summary>
    <Fact>
    Public Sub SecondStartHandsItsFileToTheRunningProgram()
        OnUi(Sub()
                 OpenMainWindow()
                 ' Builds the file to import: a new root with one solution, written zipped like a
                 ' saved portfolio.
                 Dim root As MyPortfolioRoot = MyPortfolioNodeFactory.Instance.createNewPortfolio()
                 root.AddChild(New MyPortfolioSolution With {.Label = "Imported Solution"})
                 Dim strFile As String = Path.Combine(TempDir, "Import.clv")
                 modXmlUtil.Save_Zipped_XML(strFile, root.toXML(""))
                 Dialogs.Answer("Confirm Import", DialogResult.Yes)

                 Dim controller As Object = LoaderObject("SynergyController")
                 ' Calls the controller's handler as a second start would, passing the file as its
                 ' only argument and False for bringing the window to the front.
                 Invoke(controller, "OnStartupNextInstance", New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)({strFile}), False))

                 ' One leading space means the imported solution lands directly under the open
                 ' portfolio's root.
                 Assert.Contains(" Imported Solution", treeLabels())
                 Assert.Contains("Confirm Import", Dialogs.Seen)
             End Sub)
    End Sub

End Class
