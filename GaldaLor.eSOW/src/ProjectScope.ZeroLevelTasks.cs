/*
 * Switches the task detail panel between the full sub-task layout and a reduced top-level layout,
 * and creates, edits and removes top-level entries held as subtask rows flagged with isZeroLevel.
 * A new or edited entry takes its group, task name and task index from the category combo, then
 * follows one of two paths set by chkSaveInLib: saved through Project_Scope_Manager.SaveSubTask
 * with a tree position in ui_ref, or copied straight into the scope table with ui_ref cleared.
 * Tree positions are comma-separated index paths into treeViewWbs, found by walking three node
 * levels. Every programmatic tree rebuild or check change detaches the AfterInteractiveChecks
 * handlers first and attaches them again afterwards. Most methods catch failures and log them
 * through gen.WriteExceptionLog rather than passing them on.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Globalization;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Grouping;
using Syncfusion.Windows.Forms.Chart;
using GaldaLor.eSOW.UserControls;

using syncfusion = Syncfusion.Windows.Forms;
using RichTextBox = GaldaLor.eSOW.ControlLibrary.RichTextBox;

namespace GaldaLor.eSOW
{
    #region --- Project Scope --- //

    public partial class ProjectScope : UserControl
    {
        /// <summary>
        /// Lays out the detail panel for one subtask. isZeroLevel is compared after Trim and
        /// ToLower against STR_TRUE and STR_FALSE, so any other text leaves every control as it
        /// was, and a null string throws here because nothing catches it. source only picks the
        /// caption in the top-level branch.
        /// </summary>
        private void ShowHideControlsForZeroLevel(string isZeroLevel, int source)
        {
            // Top-level entries keep only name, category and description, so the LOE, deliverable
            // and long-description controls and their labels are hidden.
            if (isZeroLevel.Trim().ToLower() == STR_TRUE)
            {
                cmbResourceType.Visible = false;
                txtConstantHours.Visible = false;
                txtUom.Visible = false;
                txtMultiplier.Visible = false;
                txtBu.Visible = false;
                txtPractice.Visible = false;
                txtVariables.Visible = false;
                txtTotalHours.Visible = false;
                cmbWBSDel.Visible = false;
                cmbAdhocDel.Visible = false;

                rtfLongDesc.Visible = false;

                lblBu.Visible = false;
                lblConstantHours.Visible = false;
                lblDeliverable.Visible = false;
                lblLongDesc.Visible = false;
                lblMultiplier.Visible = false;
                lblPractice.Visible = false;
                lblResourceType.Visible = false;

                // Sources other than the three top-level ones leave the caption text unchanged.
                if (source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC))
                    tsTaskCaption.Text = STR_ZERO_LEVEL_TEXT + " Details [Adhoc]";
                else if (source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS) ||
                    source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS_UPDATED))
                    tsTaskCaption.Text = STR_ZERO_LEVEL_TEXT + " Details [Wbs]";

                lblTotalHours.Visible = false;
                lblUom.Visible = false;
                lblVariables.Visible = false;
                label3.Visible = false;
                // The short description is the only text a top-level entry keeps, because the add
                // and update paths copy it into desc_long as well, so it gets the plain label
                // "Description".
                lblShortDesc.Text = "Description";

                // Hiding the controls is not enough, because their table rows would still take
                // space. The row heights are collapsed after the visibility changes.
                CompressRightPanelTable();
            }
            else if (isZeroLevel.Trim().ToLower() == STR_FALSE)
            {
                cmbResourceType.Visible = true;
                txtConstantHours.Visible = true;
                txtUom.Visible = true;
                txtMultiplier.Visible = true;
                // Business unit and practice stay hidden in both layouts. Only their stored values
                // are cleared when a top-level entry is saved.
                txtBu.Visible = false;
                txtPractice.Visible = false;
                txtVariables.Visible = true;
                txtTotalHours.Visible = true;
                cmbWBSDel.Visible = true;
                cmbAdhocDel.Visible = true;

                rtfLongDesc.Visible = true;

                lblBu.Visible = false;
                lblConstantHours.Visible = true;
                lblDeliverable.Visible = true;
                lblLongDesc.Visible = true;
                lblMultiplier.Visible = true;
                lblPractice.Visible = false;
                lblResourceType.Visible = true;
                lblTotalHours.Visible = true;
                lblUom.Visible = true;
                lblVariables.Visible = true;
                label3.Visible = true;
                tsTaskCaption.Text = "Sub Task Details [WBS]";
                lblShortDesc.Text = "Short description";

                // Puts back the row heights that CompressRightPanelTable set to zero, so the two
                // methods must change the same row indices.
                ExpandRightPanelTable();
            }
        }

        /// <summary>
        /// Collapses rows 2–7, 11 and 12 of tblSubTaskInfo to zero height with Absolute sizing,
        /// because a zero height has no effect on an AutoSize row. Rows 8 and 10 are kept at small
        /// fixed heights instead. The indices must match the row order of the table.
        /// </summary>
        private void CompressRightPanelTable()
        {
            tblSubTaskInfo.RowStyles[8].SizeType = SizeType.Absolute; //No need to show controls "rtfLongDesc", when task is zero level, so dispose space of that
            tblSubTaskInfo.RowStyles[8].Height = 40;


            tblSubTaskInfo.RowStyles[10].SizeType = SizeType.Absolute; //No need to show controls "tblCompTaskActions", when task is zero level, so dispose space of that
            tblSubTaskInfo.RowStyles[10].Height = 100;

            // Rows 11 and 12 are switched to Absolute here, and ExpandRightPanelTable gives them a
            // height back (14) and AutoSize respectively.
            tblSubTaskInfo.RowStyles[2].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[3].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[4].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[5].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[6].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[7].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[11].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[12].SizeType = SizeType.Absolute;

            tblSubTaskInfo.RowStyles[2].Height = 0;
            tblSubTaskInfo.RowStyles[3].Height = 0;
            tblSubTaskInfo.RowStyles[4].Height = 0;
            tblSubTaskInfo.RowStyles[5].Height = 0;
            tblSubTaskInfo.RowStyles[6].Height = 0;
            tblSubTaskInfo.RowStyles[7].Height = 0;
            tblSubTaskInfo.RowStyles[11].Height = 0;
            tblSubTaskInfo.RowStyles[12].Height = 0;
        }

        /// <summary>
        /// Puts back the full layout that CompressRightPanelTable collapses. Rows 4 and 7 stay at
        /// zero height in both layouts, and row 10 and row 12 go back to AutoSize so they size to
        /// their contents.
        /// </summary>
        private void ExpandRightPanelTable()
        {
            tblSubTaskInfo.RowStyles[8].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[8].Height = 85;


            // With AutoSize the height 100 set by CompressRightPanelTable no longer applies, so it
            // does not need resetting.
            tblSubTaskInfo.RowStyles[10].SizeType = SizeType.AutoSize;

            tblSubTaskInfo.RowStyles[2].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[3].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[4].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[5].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[6].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[7].SizeType = SizeType.Absolute;
            tblSubTaskInfo.RowStyles[11].SizeType = SizeType.Absolute;

            tblSubTaskInfo.RowStyles[2].Height = 40;
            tblSubTaskInfo.RowStyles[3].Height = 40;
            tblSubTaskInfo.RowStyles[4].Height = 0;
            tblSubTaskInfo.RowStyles[5].Height = 15;
            tblSubTaskInfo.RowStyles[6].Height = 25;
            tblSubTaskInfo.RowStyles[7].Height = 0;
            tblSubTaskInfo.RowStyles[11].Height = 14;
            tblSubTaskInfo.RowStyles[12].SizeType = SizeType.AutoSize;
        }

        /// <summary>
        /// Opens the shared editor modally for the given HTML text control and waits until it
        /// closes. ShowDialog does not dispose a form when it closes, so Dispose is called
        /// explicitly to release the window handle after each edit.
        /// </summary>
        public void ShowEditorWindow(RichTextBox sourceEditor)
        {
            EditorWindow editorWindow = new EditorWindow(sourceEditor);
            editorWindow.StartPosition = FormStartPosition.CenterScreen;
            editorWindow.ShowDialog(this);
            editorWindow.Dispose();
        }

        /// <summary>
        /// Writes an empty html/head/body skeleton into the control's document and refreshes it
        /// before assigning BodyHtml, so the new body text goes into a document that already has a
        /// body element.
        /// </summary>
        public void WriteDataToHtmlDoc(RichTextBox _rtfControl, string htmlText)
        {
            HtmlDocument _document = _rtfControl.Document;
            string _data = "<html><head></head><body></body></html>";
            _document.Write(_data);
            _rtfControl.Refresh();

            _rtfControl.BodyHtml = htmlText;
        }

        /// <summary>
        /// The four document click handlers differ only in which HTML text control they hand to
        /// ShowEditorWindow, so clicking any description field opens it in the full editor.
        /// </summary>
        private void rtfLongDescDocument_Click(object sender, HtmlElementEventArgs e)
        {
            ShowEditorWindow(rtfLongDesc);
        }

        private void rtfShortDescDocument_Click(object sender, HtmlElementEventArgs e)
        {
            ShowEditorWindow(rtfShortDesc);
        }

        private void txtTaskDescDocument_Click(object sender, HtmlElementEventArgs e)
        {
            ShowEditorWindow(txtTaskDesc);
        }

        private void txtDeliDescDocument_Click(object sender, HtmlElementEventArgs e)
        {
            ShowEditorWindow(txtDeliDesc);
        }

        /// <summary>
        /// Returns task_id_copy of the first row whose task name matches taskName after trimming
        /// and lower-casing both, so " Build " matches "build". It returns an empty string when
        /// nothing matches or when reading a row throws.
        /// </summary>
        private string GetTaskIdByTaskName(GaldaLor.eSOW.Schema.wbs.subtaskDataTable subTaskTable, string taskName)
        {
            try
            {
                string taskId = string.Empty;
                foreach (GaldaLor.eSOW.Schema.wbs.subtaskRow row in subTaskTable)
                {
                    if (row.task_name.Trim().ToLower() == taskName.Trim().ToLower())
                    {
                        taskId = row.task_id_copy;
                        break;
                    }
                }

                return taskId;

            }
            catch
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Finds the third-level treeViewWbs node whose tag id equals taskId and whose text equals
        /// taskName exactly, case and spaces included. It returns "root,category,task,childCount",
        /// for example "0,2,1,3" when the task node sits at root 0, category 2, index 1 and has
        /// three children. Each node at that level must carry a TreviewAttributes tag. The result
        /// is empty when nothing matches.
        /// </summary>
        private string GetUiRefBtTaskNameAndId(string taskName, string taskId)
        {
            bool isFound = false;
            string uiRef = string.Empty;

            foreach (TreeNodeAdv node in treeViewWbs.Nodes)
            {
                foreach (TreeNodeAdv node1 in node.Nodes)
                {
                    foreach (TreeNodeAdv node2 in node1.Nodes)
                    {
                        GaldaLor.eSOW.Manager.TreviewAttributes checkItemTag = ((GaldaLor.eSOW.Manager.TreviewAttributes)node2.Tag);

                        if (checkItemTag.id == taskId && taskName == node2.Text)
                        {
                            // The last part is the child count rather than a child index, so it
                            // equals the index that a child appended to this task node next would
                            // get. CheckUncheckZltFromTree and RemoveZltFromTree read it as the
                            // sub-task node's index.
                            uiRef = node.Index.ToString() + ","
                            + node1.Index.ToString() + ","
                            + node2.Index.ToString() + ","
                            + node2.Nodes.Count.ToString();

                            isFound = true;
                            break;
                        }

                    }
                    // Each nested loop needs its own isFound check, because break only leaves the
                    // innermost loop.
                    if (isFound) break;
                }
                if (isFound) break;
            }

            return uiRef;
        }

        /// <summary>
        /// Trims spaces only from the part before the first colon and keeps at most two parts.
        /// "Design : Build" becomes "Design: Build", "A:B:C" becomes "A:B", and text without a
        /// colon comes back unchanged.
        /// </summary>
        private string TrimGroupText(string groupText)
        {
            string txt = groupText;
            string[] arr = txt.Split(':');
            string outputText = string.Empty;
            if (arr.Length > 1)
            {
                outputText = arr[0].Trim() + ":" + arr[1];
            }
            else
            {
                outputText = groupText;
            }

            return outputText;
        }

        /// <summary>
        /// Starts a new top-level entry. It only opens the WBS task tab and the reduced editor when
        /// the scope already holds sub-task rows, because the entry's category is chosen from those
        /// rows.
        /// </summary>
        private void tsZeroLevelSubTask_Click(object sender, EventArgs e)
        {
            try
            {
                if (!IsScopeEmpty())
                {
                    isAddNewClicked = true;
                    if (tbProjectScope.SelectedTab != tabWbsTask)
                        tbProjectScope.SelectedTab = tabWbsTask;

                    ManageComponenetDisplay(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);
                    ClearInputFields();
                    // Written after ClearInputFields runs, so txtID ends up holding STR_ZERO_LEVEL
                    // whatever that method resets.
                    txtID.Text = STR_ZERO_LEVEL;
                }
                else
                {
                    eSOWMessageBox.Show("Scope is empty.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Reports whether scopeSubTasks, seen through its DefaultView, has no distinct (group,
        /// task_id, task_index) combination. Any exception is logged and also counts as empty,
        /// which blocks adding a top-level entry.
        /// </summary>
        private bool IsScopeEmpty()
        {
            bool hasEssentialRecord = true;
            try
            {
                DataTable dt = null;
                dt = _managerClass.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable(true, new string[] { "group", "task_id", "task_index" });

                if (dt != null && dt.Rows.Count > 0)
                {
                    hasEssentialRecord = false;
                }

                return hasEssentialRecord;
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
                return true;
            }
        }

        /// <summary>
        /// Accepts the entry only when a name is typed and the selected category value is neither
        /// "-1" nor "adhoc" in any letter case. A name of spaces only passes. If reading
        /// SelectedValue throws, the exception is logged and the method still returns true.
        /// </summary>
        private bool ValidateZeroLevelEntries()
        {
            bool isValidates = true;
            try
            {
                if (txtName.Text == string.Empty)
                {
                    isValidates = false;
                }
                else if (cmbCategory.SelectedValue == null || cmbCategory.SelectedValue.ToString() == "-1" || cmbCategory.SelectedValue.ToString().ToLower() == "adhoc")
                {
                    isValidates = false;
                }

                return isValidates;
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
                return isValidates;
            }
        }

        /// <summary>
        /// Builds a new top-level subtask row from the editor fields and stores it in one of two
        /// ways, depending on chkSaveInLib. NewsubtaskRow only creates a detached row, so the row
        /// reaches a table only through SaveSubTask or AddZLTToScopeDataTable. Afterwards it
        /// refreshes the tree, grid and editor.
        /// </summary>
        private void AddAdhocZeroLevelSubTask()
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.subtaskRow subTaskRow = _managerClass.Wbs_Manager.WBSDS.subtask.NewsubtaskRow();
                subTaskRow.id = System.Guid.NewGuid().ToString();
                subTaskRow.isZeroLevel = STR_TRUE;
                subTaskRow.resource_type = "-1";
                int categoryDtCount = _managerClass.Wbs_Manager.WBSDS.category.Rows.Count;
                int adHocLibraryDtCount = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Count;

                // Combo text is expected as "group:task". The group is the text tidied by
                // TrimGroupText, and the task name is the part after the first colon with spaces
                // trimmed, so "Design : Build" gives task name "Build".
                subTaskRow.group = TrimGroupText(cmbCategory.Text);
                if (cmbCategory.Text != string.Empty)
                {
                    string[] categoryParts = cmbCategory.Text.Split(':');
                    if (categoryParts.Length > 1)
                    {
                        subTaskRow.task_name = categoryParts[1].Trim();
                    }
                }

                // The task id is looked up by name in the scope table, and the tree path is then
                // looked up by that name and id, so both depend on the task name taken from the
                // combo text.
                subTaskRow.task_Id = GetTaskIdByTaskName(_managerClass.Project_Scope_Manager.ScopeSubTaskDT, subTaskRow.task_name);
                subTaskRow.ui_ref = GetUiRefBtTaskNameAndId(subTaskRow.task_name, subTaskRow.task_Id);
                subTaskRow.task_id_copy = subTaskRow.task_Id;

                // The task index is read from the combo's selected row, so SelectedItem must be a
                // DataRowView with a task_index column. An empty value is stored as -1.
                string taskIndex = ((DataRowView)cmbCategory.SelectedItem).Row[_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName].ToString();
                subTaskRow.task_index = -1;
                if (taskIndex != string.Empty)
                {
                    subTaskRow.task_index = Convert.ToInt32(taskIndex);
                }

                // With the library box checked the entry keeps its tree path and is marked
                // ZERO_LEVEL_ADHOC. Unchecked, the path is cleared and the entry is marked
                // ZERO_LEVEL_WBS, which sends it to the scope table only.
                if (chkSaveInLib.Checked)
                {
                    subTaskRow.source = Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);
                    string[] removeInLibUiRef = subTaskRow.ui_ref.Split(',');
                }
                else
                {
                    subTaskRow.ui_ref = string.Empty;
                    subTaskRow.source = Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS);
                }

                subTaskRow.name = txtName.Text;
                // Top-level entries carry no LOE data, so units, variables, hours, multiplier and
                // total are all zeroed or emptied.
                subTaskRow.uom = string.Empty;
                subTaskRow.loe_variables = string.Empty;
                subTaskRow.loe_constant_hours = 0;
                subTaskRow.bu = string.Empty;
                subTaskRow.practice = string.Empty;
                if (rtfShortDesc.BodyHtml != null)
                    subTaskRow.desc_short = GaldaLor.eSOW.Library.Common.AddCData(rtfShortDesc.BodyHtml);
                else
                    subTaskRow.desc_short = string.Empty;
                // Long description is set to the short one because the long description editor is
                // hidden for top-level entries.
                subTaskRow.desc_long = subTaskRow.desc_short;
                subTaskRow.multiplier = 0;
                subTaskRow.total = 0;

                txtID.Text = subTaskRow.id;

                if (subTaskRow.source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC))
                {
                    _managerClass.Project_Scope_Manager.SaveSubTask(subTaskRow);
                }
                else if (subTaskRow.source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS))
                {
                    AddZLTToScopeDataTable(subTaskRow);
                }


                if (chkSaveInLib.Checked)
                {
                    // The handler is detached while the tree is rebuilt so that
                    // PopulateTasksTreeView does not run the interactive-check logic. It is
                    // attached again before the new entry's node is selected by its ui_ref path.
                    treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                    PopulateTasksTreeView();

                    treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);

                    ManageTreeViewSelection_Helper(subTaskRow.ui_ref.Split(','), treeViewWbs, true);

                }

                ManageComponenetDisplay(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);

                ClearInputFields();
                BindWbsGrid();
                isAddNewClicked = true;
                RemoveControlsForWbsTaskAndAdhocSubTask();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Saves the editor fields into an existing top-level row, or into a new detached row when
        /// row is null, using id as the row id or a new GUID when id is empty. The rest follows the
        /// same two paths as AddAdhocZeroLevelSubTask, and it also expands the tree to the entry
        /// and calls UpdateUiRef at the end.
        /// </summary>
        private void UpdateZeroLevelText(GaldaLor.eSOW.Schema.wbs.subtaskRow row, string id)
        {

            try
            {
                cmbAdhocSubTask.CausesValidation = false;
                txtDeliverableName.CausesValidation = false;

                if (row == null)
                {
                    row = _managerClass.Wbs_Manager.WBSDS.subtask.NewsubtaskRow();
                    if (id != string.Empty) row.id = id;
                    else row.id = System.Guid.NewGuid().ToString();

                    // A new row starts with an empty group and source ZERO_LEVEL_WBS. Both are
                    // only replaced when a category is selected or the library box is checked.
                    row.group = "";
                    row.source = Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS);

                    int categoryDtCount = _managerClass.Wbs_Manager.WBSDS.category.Rows.Count;
                    int adHocLibraryDtCount = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Count;
                }

                else
                {
                    row.id = id;
                }

                // The group, task index, task name and task ids are only changed when a real
                // category (value other than "-1") is selected. Otherwise an existing row keeps
                // its own values.
                if (cmbCategory.SelectedValue.ToString() != "-1")
                {
                    row.group = TrimGroupText(cmbCategory.Text);

                    string taskIndex = ((DataRowView)cmbCategory.SelectedItem).Row[_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName].ToString();
                    row.task_index = -1;
                    if (taskIndex != string.Empty) row.task_index = Convert.ToInt32(taskIndex);
                    if (cmbCategory.Text != string.Empty)
                    {
                        string[] categoryParts = cmbCategory.Text.Split(':');
                        if (categoryParts.Length > 1)
                        {
                            row.task_name = categoryParts[1].Trim();
                        }
                    }

                    row.task_Id = GetTaskIdByTaskName(_managerClass.Project_Scope_Manager.ScopeSubTaskDT, row.task_name);
                    row.task_id_copy = row.task_Id;
                }


                // An entry already in the library keeps the tree path it has. Only an entry
                // without one gets a path computed from its task name and id.
                if (chkSaveInLib.Checked)
                {
                    row.source = Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);
                    int librarySubTaskCount = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Count;
                    if (row.ui_ref != string.Empty)
                    {
                        row.ui_ref = row.ui_ref;
                    }
                    else
                    {
                        row.ui_ref = GetUiRefBtTaskNameAndId(row.task_name, row.task_Id);
                    }
                }
                else
                {
                    row.ui_ref = string.Empty;
                    row.source = Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS);
                }

                row.name = txtName.Text;
                row.uom = string.Empty;
                row.loe_variables = string.Empty;
                row.loe_constant_hours = Convert.ToDouble("0.0");
                row.bu = string.Empty;
                row.practice = string.Empty;
                if (rtfShortDesc.BodyHtml != null)
                    row.desc_short = GaldaLor.eSOW.Library.Common.AddCData(rtfShortDesc.BodyHtml);
                else
                    row.desc_short = string.Empty;
                row.desc_long = row.desc_short;
                row.multiplier = Convert.ToDouble("0.0");
                // Both factors were just set to zero, so the total is always 0 for a top-level
                // entry.
                row.total = Convert.ToDouble(row.loe_constant_hours) * Convert.ToDouble(row.multiplier);

                txtID.Text = row.id;

                // Set after the descriptive fields so that every row leaving this method, new or
                // existing, is flagged as top-level and has no resource type.
                row.isZeroLevel = STR_TRUE;
                row.resource_type = "-1";

                if (row.source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC))
                {
                    _managerClass.Project_Scope_Manager.SaveSubTask(row);
                }
                else if (row.source == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS))
                {
                    AddZLTToScopeDataTable(row);
                }
                if (chkSaveInLib.Checked)
                {
                    // Unlike the add path, the node is selected while the handler is still
                    // detached, and only then is the handler attached again and the tree expanded
                    // to the entry.
                    treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                    PopulateTasksTreeView();

                    ManageTreeViewSelection_Helper(row.ui_ref.Split(','), treeViewWbs, true);
                    treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                    ExpandTreeForZlt(row);
                }

                ManageComponenetDisplay(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);
                ClearInputFields();
                BindWbsGrid();
                isAddNewClicked = true;
                RemoveControlsForWbsTaskAndAdhocSubTask();

                UpdateUiRef();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Deletes a top-level entry everywhere: the in-memory library table, the user library, the
        /// scope table, the grid and the tree node, and then calls UpdateUiRef.
        /// </summary>
        private void RemoveZLTFromLibrary(GaldaLor.eSOW.Schema.wbs.subtaskRow row)
        {
            try
            {
                // The id, tree path and task id are copied first so that later steps do not read
                // the row after it may have been removed from its table.
                string rowId = row.id;
                string rowUiRef = row.ui_ref;
                string rowTaskId = row.task_id_copy;

                GaldaLor.eSOW.Schema.wbs.subtaskRow AdHocLibrarySubtask = _managerClass.User_Data_Manager.FindAdHocLibrarySubTask(row.id);
                if (AdHocLibrarySubtask != null)
                {
                    // Remove followed by AcceptChanges takes the row out immediately, leaving no
                    // deleted-row record behind in the library table.
                    _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Remove(AdHocLibrarySubtask);
                    _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.AcceptChanges();
                }

                _managerClass.User_Data_Manager.RemoveAdHocSubTaskFromLibrary(row);
                RemoveZLTFromScopeDataTable(rowId);

                BindWbsGrid();
                ClearInputFields();
                RemoveControlsForWbsTaskAndAdhocSubTask();

                // Removing a tree node lowers the index of every later sibling by one, which is
                // why UpdateUiRef runs right after the node is removed.
                RemoveZltFromTree(rowId, rowUiRef);
                UpdateUiRef();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Takes a top-level entry out of the scope only, leaving the library untouched. It does
        /// nothing when the row is null or its id is not in the scope table.
        /// </summary>
        private void RemoveZLTFromScope(GaldaLor.eSOW.Schema.wbs.subtaskRow row)
        {
            try
            {
                if (row != null)
                {
                    GaldaLor.eSOW.Schema.wbs.subtaskRow scopeZlt = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(row.id);
                    if (scopeZlt != null)
                    {
                        string rowId = row.id;
                        int rowSource = row.source;
                        string rowUiRef = row.ui_ref;
                        string[] selectedNodesArr = rowUiRef.Split(',');


                        // Only library-backed sources (ZERO_LEVEL_ADHOC, ZERO_LEVEL_WBS_UPDATED)
                        // have a tree node to uncheck. This runs while the scope row still exists,
                        // before the row is removed.
                        if (rowSource == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC) ||
                            rowSource == Convert.ToInt32(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS_UPDATED))
                        {
                            CheckUncheckZltFromTree(row, false);
                        }

                        RemoveZLTFromScopeDataTable(rowId);
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Removes the scope row with the given id and accepts the change at once. A missing id
        /// does nothing.
        /// </summary>
        private void RemoveZLTFromScopeDataTable(string rowId)
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.subtaskRow adHocSubtask = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(rowId);
                if (adHocSubtask != null)
                {
                    _managerClass.Project_Scope_Manager.ScopeSubTaskDT.Rows.Remove(adHocSubtask);
                    _managerClass.Project_Scope_Manager.ScopeSubTaskDT.AcceptChanges();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Copies a row's values into the scope table unless a row with the same id is already
        /// there, so adding twice does not duplicate it. LoadDataRow with true adds the values as a
        /// new Unchanged row, and the row passed in stays outside the table.
        /// </summary>
        private void AddZLTToScopeDataTable(GaldaLor.eSOW.Schema.wbs.subtaskRow row)
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.subtaskRow zlt = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(row.id);
                if (zlt == null)
                {
                    _managerClass.Project_Scope_Manager.ScopeSubTaskDT.LoadDataRow(row.ItemArray, true);
                    _managerClass.Project_Scope_Manager.ScopeSubTaskDT.AcceptChanges();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Returns the scope row for id only when its isZeroLevel is STR_TRUE after lower-casing.
        /// It returns null for ordinary sub-tasks, for unknown ids, and when reading the row fails.
        /// </summary>
        private GaldaLor.eSOW.Schema.wbs.subtaskRow GetScopeZLTById(string id)
        {
            GaldaLor.eSOW.Schema.wbs.subtaskRow zlt = null;

            try
            {
                GaldaLor.eSOW.Schema.wbs.subtaskRow subtask = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(id);
                if (subtask != null && subtask.isZeroLevel.ToLower() == STR_TRUE)
                {
                    zlt = subtask;
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }

            return zlt;
        }

        /// <summary>
        /// Writes only the name and description back to an existing row, leaving its category,
        /// source and tree path as they are, and saves it through SaveSubTask. It then rebinds both
        /// the WBS and deliverables grids.
        /// </summary>
        private void UpdateWbsZlt(GaldaLor.eSOW.Schema.wbs.subtaskRow row)
        {
            try
            {
                row.name = txtName.Text;
                row.desc_short = GaldaLor.eSOW.Library.Common.AddCData(rtfShortDesc.BodyHtml);
                row.desc_long = row.desc_short;

                txtID.Text = row.id;

                // A row with no isZeroLevel value is marked STR_FALSE before saving, so the saved
                // row always has a value there.
                if (row.IsisZeroLevelNull()) row.isZeroLevel = STR_FALSE;

                _managerClass.Project_Scope_Manager.SaveSubTask(row);
                ManageComponenetDisplay(GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC);

                ClearInputFields();
                BindWbsGrid();
                BindDeliverablesGrid();
                isAddNewClicked = true;
                RemoveControlsForWbsTaskAndAdhocSubTask();

            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Sets the check state of the sub-task node that row.ui_ref points to. The four parts are
        /// taken as node indices, so "0,2,1,3" reaches Nodes[0].Nodes[2].Nodes[1].Nodes[3]. An
        /// index that is out of range or not a number throws, and the exception is logged.
        /// </summary>
        private void CheckUncheckZltFromTree(GaldaLor.eSOW.Schema.wbs.subtaskRow row, bool isChecked)
        {
            // Both tree handlers are detached so that the programmatic check is not handled as a
            // user action. The finally block attaches them again even when the lookup throws.
            treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
            treeViewDeliverables.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);

            try
            {
                if (row.ui_ref != string.Empty)
                {
                    string[] selectedNodesArr = row.ui_ref.Split(',');
                    if (selectedNodesArr.Length > 0)
                    {
                        TreeNodeAdv currentNode = treeViewWbs.Nodes[Convert.ToInt32(selectedNodesArr[0])];
                        if (currentNode != null)
                        {
                            TreeNodeAdv catNode = currentNode.Nodes[Convert.ToInt32(selectedNodesArr[1])];
                            if (catNode != null)
                            {
                                TreeNodeAdv taskNode = catNode.Nodes[Convert.ToInt32(selectedNodesArr[2])];
                                if (taskNode != null)
                                {
                                    TreeNodeAdv subTaskNode = taskNode.Nodes[Convert.ToInt32(selectedNodesArr[3])];
                                    subTaskNode.Checked = isChecked;
                                }
                            }
                        }
                    }
                }


            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
            finally
            {
                treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                treeViewDeliverables.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);
            }

        }

        /// <summary>
        /// Unchecks and removes the sub-task node at the rowUiRef path. The path is only followed
        /// while each part exists and parses as an integer, so a short or empty path ends quietly
        /// without touching the tree.
        /// </summary>
        private void RemoveZltFromTree(string rowId, string rowUiRef)
        {
            treeViewWbs.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
            treeViewDeliverables.AfterInteractiveChecks -= new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);

            try
            {
                string[] selectedNodesArr = rowUiRef.Split(',');
                if (selectedNodesArr.Length > 0 && isNumeric(selectedNodesArr[0], System.Globalization.NumberStyles.Integer))
                {
                    TreeNodeAdv currentNode = treeViewWbs.Nodes[Convert.ToInt32(selectedNodesArr[0])];
                    if (currentNode != null && selectedNodesArr.Length > 1 && isNumeric(selectedNodesArr[1], System.Globalization.NumberStyles.Integer))
                    {
                        TreeNodeAdv catNode = currentNode.Nodes[Convert.ToInt32(selectedNodesArr[1])];
                        if (catNode != null && selectedNodesArr.Length > 2 && isNumeric(selectedNodesArr[2], System.Globalization.NumberStyles.Integer))
                        {
                            TreeNodeAdv taskNode = catNode.Nodes[Convert.ToInt32(selectedNodesArr[2])];
                            if (taskNode != null && selectedNodesArr.Length > 3 && isNumeric(selectedNodesArr[3], System.Globalization.NumberStyles.Integer))
                            {
                                TreeNodeAdv subTaskNode = taskNode.Nodes[Convert.ToInt32(selectedNodesArr[3])];
                                if (subTaskNode != null)
                                {
                                    // The node is unchecked before it is removed while both check
                                    // handlers are still detached, so neither handler reacts to
                                    // the change.
                                    subTaskNode.Checked = false;
                                    subTaskNode.Remove();
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
            finally
            {
                treeViewWbs.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewWbs_AfterInteractiveChecks);
                treeViewDeliverables.AfterInteractiveChecks += new TreeNodeAdvEventHandler(treeViewDeliverables_AfterInteractiveChecks);
            }
        }

        /// <summary>
        /// Selects every grid record whose name equals the scope row's name, for the two
        /// library-backed sources only. Names are matched, not ids, so entries sharing a name are
        /// all selected. Records selected earlier stay selected, and other sources or an unknown id
        /// do nothing.
        /// </summary>
        private void HighlightZltInWbsGrid(string id, GaldaLor.eSOW.Library.Enumerations.ScopeItemSource source)
        {
            try
            {
                if (source == GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_ADHOC)
                {
                    GaldaLor.eSOW.Schema.wbs.subtaskRow row = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(id);
                    if (row != null)
                    {
                        for (int i = 0; i <= this.grdWbsTask.Table.Records.Count - 1; i++)
                        {
                            if (this.grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.nameColumn.ColumnName).ToString() == row.name)
                            {
                                this.grdWbsTask.Table.Records[i].SetSelected(true);
                            }
                        }
                    }
                }

                else if (source == GaldaLor.eSOW.Library.Enumerations.ScopeItemSource.ZERO_LEVEL_WBS_UPDATED)
                {
                    GaldaLor.eSOW.Schema.wbs.subtaskRow row = _managerClass.Project_Scope_Manager.ScopeSubTaskDT.FindByid(id);
                    if (row != null)
                    {
                        for (int i = 0; i <= this.grdWbsTask.Table.Records.Count - 1; i++)
                        {
                            if (this.grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.nameColumn.ColumnName).ToString() == row.name)
                            {
                                this.grdWbsTask.Table.Records[i].SetSelected(true);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }


    }
    #endregion
}
