Imports GaldaLor.eSOW
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Xunit

''' <summary>
''' The user's ad hoc subtask library, as the next window reads it back: names keep their accents,
''' and a subtask deleted from it stays deleted when another one is saved after it.
''' </summary>
Public Class AdHocLibraryTests

    <Fact>
    Public Sub LibraryKeepsAccentedNamesAndDeletions()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ShowTab(frm, "tbPagePrjScope")
                 Dim scope As ProjectScope = Member(frm, "ucProjectScope")
                 AddToLibrary(scope, "Relevé de câblage")
                 AddToLibrary(scope, "Old survey")
                 ' Old survey is clicked in the scope grid and deleted from the library (by the button's handler: loading
                 ' the row into the panel stops at GetdeliverableRows here, so the button stays off); then another is saved.
                 Dim grid As GridGroupingControl = Find(Of GridGroupingControl)(scope, "grdWbsTask")
                 Dim old As Syncfusion.Grouping.Record = grid.Table.Records.Single(Function(r) CStr(r.GetValue("name")) = "Old survey")
                 grid.Table.CurrentRecord = old
                 old.SetSelected(True)
                 Invoke(scope, "grdWbsTask_TableControlCellClick", Nothing, Nothing)
                 Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.Yes)
                 Invoke(scope, "btnAdHocLibDelete_Click", Nothing, Nothing)
                 AddToLibrary(scope, "Rack check")
                 frm.Close()
                 frm = OpenEsow()
                 Dim names As String() = frm._managerClass.User_Data_Manager.GetAllAdHocLibrarySubTask().Select(Function(r) r.name).ToArray()
                 Assert.Contains("Relevé de câblage", names)
                 Assert.Contains("Rack check", names)
                 Assert.DoesNotContain("Old survey", names)
                 ' Left empty, as the other tests find it.
                 File.Delete(frm._managerClass.User_Data_Manager.ADHOC_SUBTASK_FILE_PATH)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ZeroLevelSubTaskShowsUnderATaskWithNoOtherSubTasks()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ShowTab(frm, "tbPagePrjScope")
                 Dim scope As ProjectScope = Member(frm, "ucProjectScope")
                 ' A catalogue task with no subtasks of its own, and a zero-level subtask kept for it in the library.
                 Dim wbsManager As Manager.WBSManager = frm._managerClass.Wbs_Manager
                 Dim task As Schema.wbs.taskRow = wbsManager.WBSDS.task.NewtaskRow()
                 task.id = "29" : task.service_Id = "11" : task.name = "Handover"
                 wbsManager.WBSDS.task.AddtaskRow(task)
                 Dim row As Schema.wbs.subtaskRow = wbsManager.AdHocSubTaskDT.NewsubtaskRow()
                 row.id = "z1" : row.name = "Sign-off" : row.task_id_copy = "29" : row.isZeroLevel = "true"
                 wbsManager.AdHocSubTaskDT.Rows.Add(row)
                 Invoke(scope, "PopulateTasksTreeView")
                 Dim tree As Syncfusion.Windows.Forms.Tools.TreeViewAdv = Find(Of Syncfusion.Windows.Forms.Tools.TreeViewAdv)(scope, "treeViewWbs")
                 Dim at As Integer() = row.ui_ref.Split(","c).Select(Function(i) CInt(i)).ToArray()
                 Assert.Equal("Sign-off", tree.Nodes(at(0)).Nodes(at(1)).Nodes(at(2)).Nodes(at(3)).Text)
                 frm.Close()
             End Sub)
    End Sub

    Private Sub AddToLibrary(ByVal scope As ProjectScope, ByVal strName As String)
        CType(Member(scope, "addAdhocSubTask"), ToolStripItem).PerformClick()
        Find(Of TextBox)(scope, "txtName").Text = strName
        Pick(Find(Of ComboBox)(scope, "cmbResourceType"), "ARC")
        Find(Of TextBox)(scope, "txtConstantHours").Text = "1"
        Find(Of CheckBox)(scope, "chkSaveInLib").Checked = True
        Find(Of Button)(scope, "btnSave").PerformClick()
    End Sub

End Class
