/*
 * Manages the scope of a project's work. Handlers for removing, saving and cancelling call
 * _managerClass.Project_Scope_Manager to change the scope subtask and deliverable tables. They
 * then rebind the WBS and deliverable grids and check or uncheck tree nodes. Each scope row finds
 * its tree node through ui_ref, a comma-separated path of child indexes. ManageComponenetDisplay
 * and currentRightComponenet decide which detail panel shows on the right, while taskID and
 * isAddNewClicked carry state from one click to the next. InitializeProjectScope reloads the WBS
 * and empties every scope table, so it must run before the other handlers see consistent data.
 */
#region Using directives
using System;
using System.Data;
using System.Drawing;
using System.Windows;
using System.Drawing.Text;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Syncfusion.Windows.Forms.Tools;
using System.Collections.Generic;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.UserControls;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Grouping;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Tools;
#endregion

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : UserControl
    {
        # region-global objects
        /// <summary>
        /// Last non-empty task id seen by btnTaskSave_Click; kept so a later save still finds the
        /// task after txtID is cleared. Being static, it is shared by every ProjectScope instance.
        /// </summary>
        static string taskID;
        
        /// <summary>
        /// Static, so one table is shared across all instances; it is a separate table from
        /// Project_Scope_Manager.selectedSubTasks, which InitializeProjectScope clears.
        /// </summary>
        public static wbs.subtaskDataTable selectedSubTasks;
        #endregion

        /// <summary>
        /// Takes a subtask out of scope by id; an id not found in scopeSubTasks does nothing.
        /// Ordinary subtasks are removed through the grid and tree, while the three NO_SUBTASK
        /// sources are removed by RemoveZLTFromScope.
        /// </summary>
        private void RemoveItemFromScope(string id)
        {
            try
            {
                wbs.subtaskRow drSubTask = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(id);
                if (drSubTask != null)
                {
                    int sourceType = drSubTask.source;

                    //When selected deleverable is 'No Subtask' it must be treated differently
                    if ((sourceType != Convert.ToInt32(ScopeItemSource.NO_SUBTASK_ADHOC_EXISTING)) &&
                        (sourceType != Convert.ToInt32(ScopeItemSource.NO_SUBTASK_WBS_EXISTING)) && 
                        (sourceType != Convert.ToInt32(ScopeItemSource.NO_SUBTASK_ADHOC_USER_CREATED)))
                    {
                        // ui_ref is a path of node indexes from the tree root, so "2,0,3" means
                        // root node 2, its child 0, then that child's child 3.
                        string[] uiRefArray = drSubTask.ui_ref.Split(',');
                        ScopeItemSource _itemSource = (ScopeItemSource)drSubTask.source;

                        //Update Tree view selection
                        ManageTreeViewSelection_Helper(uiRefArray, treeViewWbs, false);

                        //Add row to grid
                        ManageScopeSubTaskGrid(id, _itemSource, false, _managerClass.Project_Scope_Manager.SUBTASK_CALLER, string.Empty, false);
                        // Rebinding the deliverables grid is needed because removing a subtask can
                        // change which deliverables show against it.
                        BindDeliverablesGrid();

                        //Rebind sub tasks only if RHS sub tasks component is active
                        if (_itemSource == ScopeItemSource.LIB_SUBTASK)
                        {
                            // Library subtasks and WBS subtasks feed different combo lists, so
                            // only the list for this item's source is refreshed.
                            BindAdHocLibrarySubTasks();
                        }
                        else
                        {
                            BindWbsSubTasks();
                        }

                        //Manage component's visibility
                        ManageComponenetDisplay(ScopeItemSource.WBS_SUBTASK);

                        //Clear values from all fields
                        ClearInputFields();
                    }
                    else
                    {
                        // Zero-level items have no tree path of their own here, so only the WBS
                        // grid is rebound after removal.
                        RemoveZLTFromScope(drSubTask);
                        BindWbsGrid();
                        //Manage component's visibility
                        ManageComponenetDisplay(ScopeItemSource.WBS_SUBTASK);

                        //Clear values from all fields
                        ClearInputFields();
                    }

                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Takes a deliverable out of scope. The id must exist in scopeDeliverables, because the
        /// row is used without a null check and a missing row throws when ui_ref is read.
        /// isDeletedFromLibrary is passed on to the manager and also triggers a library tree
        /// rebuild.
        /// </summary>
        private void RemovedeliverableItemFromScope(string id, bool isDeletedFromLibrary)
        {
            try
            {
                wbs.deliverableRow drDeliverable = _managerClass.Project_Scope_Manager.scopeDeliverables.FindByid(id);
                string[] uiRefArray = drDeliverable.ui_ref.Split(',');
                //Update Tree view selection
                ManageTreeViewSelection_Helper(uiRefArray, treeViewDeliverables, false);
                //Add row to grid
                ManageScopDeliverableGrid(id, (ScopeItemSource)drDeliverable.source, false, _managerClass.Project_Scope_Manager.DELIVERABLE_CALLER, string.Empty, isDeletedFromLibrary);
                // Both grids are rebound after the tree and scope changes, so the subtask grid
                // reflects any subtask freed by the deliverable.
                BindWbsGrid();
                BindDeliverablesGrid();
                ClearInputFields();
                // After a library delete, the library tree is rebuilt. The adhoc subtask combo is
                // enabled only when StandAloneAdhocSubTask returns true, with its first entry
                // selected when it has any.
                if (isDeletedFromLibrary)
                {
                    PopulateDeliverablesTreeView();
                    if (StandAloneAdhocSubTask())
                    {
                        if (cmbAdhocSubTask.Items.Count > 0)
                        {
                            cmbAdhocSubTask.SelectedIndex = 0;
                            cmbAdhocSubTask.Enabled = true;
                        }
                    }
                    else
                    {
                        cmbAdhocSubTask.Enabled = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void btnRemove_Click(object sender, EventArgs e)
        {
        }

        #region-Methods

        /// <summary>
        /// Adds to or removes from scope according to shouldAdd. The manager returns the ids of the
        /// records it touched, which are then used to set the tree check state. Here the grids are
        /// rebound before the tree is updated. Exceptions propagate to the caller, so a value is
        /// returned only on success.
        /// </summary>
        private List<string> ManageScopeSubTaskGrid(string id, ScopeItemSource source, bool shouldAdd, string caller, string searchText, bool isDeletedFromLib)
        {
            List<string> selectedRecords = null;
            try
            {
                TreviewAttributes attribs = new TreviewAttributes();
                attribs.id = id;
                attribs.ItemSource = source;
                selectedRecords = _managerClass.Project_Scope_Manager.ManageScopeSubTaskGrid(id, source, shouldAdd, caller, searchText, isDeletedFromLib);
                BindWbsGrid();
                BindDeliverablesGrid();
                ManageTreeViewSelection(attribs, selectedRecords, shouldAdd);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return selectedRecords;
        }

        /// <summary>
        /// Adds or removes deliverables from scope
        /// </summary>
        private List<string> ManageScopDeliverableGrid(string id, ScopeItemSource source, bool shouldAdd, string caller, string searchText, bool isDeletedFromLibrary)
        {
            // Stays null when the manager call throws, because the catch below logs instead of
            // rethrowing, so callers can receive null.
            List<string> selectedRecords = null;
            try
            {
                TreviewAttributes attribs = new TreviewAttributes();
                attribs.id = id;
                attribs.ItemSource = source;

                // Same manager contract as the subtask path, with one extra trailing argument
                // passed as empty.
                selectedRecords = _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(id, source, shouldAdd, caller, searchText, isDeletedFromLibrary,string.Empty);

                ManageTreeViewSelection(attribs, selectedRecords, shouldAdd);
                BindWbsGrid();
                BindDeliverablesGrid();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
            return selectedRecords;
        }

        /// <summary>
        /// Walks the index path from the root: the first index selects a top-level node, and each
        /// later index selects a child. The first non-root node whose tag source is WBS_PHASE is
        /// renamed, and the walk stops there. For example, {"1","4"} renames Nodes[1].Nodes[4] if
        /// it is a phase. An empty array does nothing. A bad index, or a tag that is not a
        /// TreviewAttributes, throws to the caller.
        /// </summary>
        private void ManageTreeviewUpdatedInformation(string name, string[] array, TreeViewAdv targeTreeView, string nodeType)
        {
            try
            {
                TreeNodeAdv tmpNode = null;

                foreach (string strIndex in array)
                {
                    if (tmpNode == null)
                    {
                        tmpNode = targeTreeView.Nodes[Convert.ToInt32(strIndex)];
                    }
                    else
                    {
                        tmpNode = tmpNode.Nodes[Convert.ToInt32(strIndex)];
                        TreviewAttributes att = (TreviewAttributes)tmpNode.Tag;
                        // Comparing the enum names as strings gives the same result as comparing
                        // the enum values directly.
                        if (att.ItemSource.ToString() == ScopeItemSource.WBS_PHASE.ToString())
                        {
                            tmpNode.Text = name;
                            break;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void btnDelSave_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Discards unsaved edits by clearing the fields and reloading them from the stored
        /// deliverable row. A new deliverable that has no id yet, or is not in scope, is left
        /// untouched.
        /// </summary>
        private void btnDelCancel_Click(object sender, EventArgs e)
        {
            try
            {
                if (txtDeliverableID.Text != "")
                {
                    wbs.deliverableRow drSub = _managerClass.Project_Scope_Manager.scopeDeliverables.FindByid(txtDeliverableID.Text);
                    if (drSub != null)
                    {
                        ClearInputFields();
                        BindInformation(drSub.id, (ScopeItemSource)drSub.source);
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Switches the right-hand detail panel. The previous component is kept so that controls
        /// hidden for a zero-level view can be restored. All three panels are hidden first, then
        /// only the one matching the target is shown. A target that matches no branch, such as
        /// SCOPE_HEADER_SELECT, leaves every panel hidden but still becomes the current component.
        /// </summary>
        void ManageComponenetDisplay(ScopeItemSource targetComponenet)
        {
            try
            {
                ScopeItemSource subTaskSource = currentRightComponenet;

                // Returning early when the target is already current avoids re-docking the panels
                // and resetting the captions on every selection.
                if (currentRightComponenet == targetComponenet)
                    return;

                currentRightComponenet = targetComponenet;

                tblDeliverableInfo.Visible = false;
                tblSubTaskInfo.Visible = false;
                tblTaskInfo.Visible = false;

                if ((targetComponenet == ScopeItemSource.ADHOC_DELIVERABLE) || (targetComponenet == ScopeItemSource.WBS_DELIVERABLE) || (targetComponenet == ScopeItemSource.LIB_DELIVERABLE))
                {
                    tbProjectScope.SelectTab(tbProjectScope.TabPages[1].Name);
                    tblDeliverableInfo.Dock = DockStyle.Fill;
                    // Adding the table to panDelRightBody moves it out of its previous parent,
                    // because a WinForms control belongs to only one Controls collection.
                    panDelRightBody.Controls.Add(tblDeliverableInfo);
                    tblDeliverableInfo.Visible = true;

                    // Library deliverables are ad hoc in origin, so they share the Adhoc caption
                    // with ADHOC_DELIVERABLE.
                    if ((targetComponenet == ScopeItemSource.ADHOC_DELIVERABLE) || (targetComponenet == ScopeItemSource.LIB_DELIVERABLE))
                    {
                        tsDelRightCaption.Text = "Deliverable Details [Adhoc]";
                    }
                    else
                    {
                        tsDelRightCaption.Text = "Deliverable Details [WBS]";
                    }
                }
                else
                {
                    if ((targetComponenet == ScopeItemSource.LIB_SUBTASK) || (targetComponenet == ScopeItemSource.WBS_SUBTASK))
                    {
                        tbProjectScope.SelectTab(tbProjectScope.TabPages[0].Name);
                        tblSubTaskInfo.Visible = true;
                        tsTaskCaption.Text = "Sub Task Details [Adhoc]";
                        //based on above data source value, we want to hide the controls
                        if ((subTaskSource == ScopeItemSource.NO_SUBTASK_ADHOC_USER_CREATED) || (subTaskSource == ScopeItemSource.NO_SUBTASK_ADHOC_EXISTING) || (subTaskSource == ScopeItemSource.NO_SUBTASK_WBS_EXISTING) || (subTaskSource == ScopeItemSource.SCOPE_HEADER_SELECT))
                        {
                            // When the previous component was one of these four zero-level or
                            // header views, the controls they hid are shown again for normal
                            // subtask editing.
                            ShowHideControlsForZeroLevel(STR_FALSE,Convert.ToInt32(targetComponenet));
                        }
                    }
                    else if (targetComponenet == ScopeItemSource.NO_SUBTASK_WBS_EXISTING)
                    {
                        tbProjectScope.SelectTab(tbProjectScope.TabPages[0].Name);
                        tblSubTaskInfo.Visible = true;
                        tsTaskCaption.Text = STR_ZERO_LEVEL_TEXT + " [WBS]";
                        ShowHideControlsForZeroLevel(STR_TRUE, Convert.ToInt32(ScopeItemSource.NO_SUBTASK_WBS_EXISTING));
                    }
                    else if (targetComponenet == ScopeItemSource.NO_SUBTASK_ADHOC_USER_CREATED)
                    {
                        tbProjectScope.SelectTab(tbProjectScope.TabPages[0].Name);
                        tblSubTaskInfo.Visible = true;
                        tsTaskCaption.Text = STR_ZERO_LEVEL_TEXT + " [Adhoc]";
                        ShowHideControlsForZeroLevel(STR_TRUE, Convert.ToInt32(ScopeItemSource.NO_SUBTASK_ADHOC_USER_CREATED));
                    }
                    else if (targetComponenet == ScopeItemSource.NO_SUBTASK_ADHOC_EXISTING)
                    {
                        tbProjectScope.SelectTab(tbProjectScope.TabPages[0].Name);
                        tblSubTaskInfo.Visible = true;
                        tsTaskCaption.Text = STR_ZERO_LEVEL_TEXT + " [Adhoc]";
                        ShowHideControlsForZeroLevel(STR_TRUE, Convert.ToInt32(ScopeItemSource.NO_SUBTASK_ADHOC_EXISTING));
                    }
                    else if (targetComponenet == ScopeItemSource.WBS_TASK)
                    {
                        tbProjectScope.SelectTab(tbProjectScope.TabPages[0].Name);
                        tblSubTaskInfo.Visible = true;
                        tsTaskCaption.Text = "Sub Task Details [WBS]";
                    }                   
                    else if (targetComponenet == ScopeItemSource.WBS_PHASE)
                    {
                        // Phase selection shows the task panel without switching tabs, docked into
                        // the subtask tab's right body.
                        tblTaskInfo.Dock = DockStyle.Fill;
                        panRightBody.Controls.Add(tblTaskInfo);
                        tblTaskInfo.Visible = true;
                        tsTaskCaption.Text = "Task Details";
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Saves the edited WBS task name and description. The new name is then pushed into every
        /// scope subtask under the task, and the tree node is renamed.
        /// </summary>
        private void btnTaskSave_Click(object sender, EventArgs e)
        {
            try
            {
                if (txtID.Text != "")
                {
                    // An empty txtID falls back to the id kept from an earlier save.
                    taskID = txtID.Text;
                }

                string strUI_Ref = "";

                wbs.taskRow dr = _managerClass.Wbs_Manager.WBSDS.task.FindByid(taskID);
                if (dr != null)
                {
                    dr.name = txtWbsTaskName.Text;
                    dr.desc_long = Common.AddCData(txtTaskDescription.BodyHtml);
                    _managerClass.Wbs_Manager.SaveWbsTask(dr);

                    string PhaseId = dr.id;
                    // The task's own id is the key scope subtasks use in task_Id, so this filter
                    // picks every scope subtask under the task.
                    string PhaseExpression = "task_Id='" + PhaseId + "'";

                    wbs.subtaskRow[] drNodes = (wbs.subtaskRow[])_managerClass.Project_Scope_Manager.scopeSubTasks.Select(PhaseExpression);
                    foreach (wbs.subtaskRow SubTaskNode in drNodes)
                    {
                        // Only the last subtask's ui_ref survives the loop; any of them leads to
                        // the same phase node. With no matching subtasks the path stays empty,
                        // Convert.ToInt32 on "" throws, and the error is logged after the task and
                        // subtasks were already saved.
                        strUI_Ref = SubTaskNode.ui_ref;
                        //Update Task name in wbs task object from xml                        
                        SubTaskNode.task_name = dr.name;

                        //Added on 03-July-09 to fix group name on save of wbs task/phase
                        SubTaskNode.group = SubTaskNode.group.Substring(0, SubTaskNode.group.IndexOf(":"));
                        // Together with the previous line, this keeps the text before the first
                        // colon and appends the new task name. For example, "P1:Design" renamed to
                        // Build becomes "P1:Build". A group without a colon makes Substring throw.
                        SubTaskNode.group = SubTaskNode.group + ":" + dr.name;

                        _managerClass.Project_Scope_Manager.SaveSubTask(SubTaskNode);
                    }

                    string[] strKeys = strUI_Ref.Split(',');
                    ManageTreeviewUpdatedInformation(dr.name, strKeys, treeViewWbs, ScopeItemSource.WBS_PHASE.ToString());
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void btnCollapse_Click(object sender, EventArgs e)
        {
            try
            {
                // Acts on whichever tree is on screen: the deliverables tree when visible,
                // otherwise the WBS tree.
                if (treeViewDeliverables.Visible == true)
                {
                    treeViewDeliverables.CollapseAll();
                }
                else
                {
                    treeViewWbs.CollapseAll();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void btnExpand_Click(object sender, EventArgs e)
        {
            try
            {
                if (treeViewDeliverables.Visible == true)
                {
                    treeViewDeliverables.ExpandAll();
                    // ExpandAll can leave the view scrolled down, so the scroll position is reset
                    // to show the first node.
                    treeViewDeliverables.VScrollPos = 0;
                }
                else
                {
                    treeViewWbs.ExpandAll();
                    treeViewWbs.VScrollPos = 0;
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Saves the deliverable in the right panel. The steps are: validate, create a row if it is
        /// new, attach the chosen subtask, detach that subtask from other deliverables, detach the
        /// old subtask, then save and rebind. Any exception is logged, leaving already-applied
        /// steps in place.
        /// </summary>
        private void btnDelSave_Click_1(object sender, EventArgs e)
        {
            try
            {
                //Check for duplicate record while 'Add New' is clicked
                if ((txtDeliverableName.Text != string.Empty) && isAddNewClicked)
                {
                    // The duplicate check runs only in add-new mode. It is exact and case
                    // sensitive, and covers every deliverable in the WBS dataset, not only ad hoc
                    // ones.
                    string adhocName = txtDeliverableName.Text;
                    bool isDuplicateName = false;
                    foreach (wbs.deliverableRow uRow in _managerClass.Wbs_Manager.WBSDS.deliverable)
                    {
                        if (uRow.name == adhocName)
                        {
                            isDuplicateName = true;
                            break;
                        }
                    }
                    if (isDuplicateName)
                    {
                        eSOWMessageBox.Show("AdHoc deleverable with same name already exists." + 
                            "\nPlease choose some other name", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        txtDeliverableName.Focus();
                        return;
                    }
                }

                //Avoid validation on some fields
                this.txtName.CausesValidation = false;
                // These inputs belong to the subtask panel, so they are excluded from the
                // ValidateChildren call below.
                this.cmbResourceType.CausesValidation = false;
                this.txtConstantHours.CausesValidation = false;

                //Check if validation succeeded
                string deliveralbeId = txtDeliverableID.Text;
                wbs.deliverableRow drDeliverable = _managerClass.Project_Scope_Manager.scopeDeliverables.FindByid(deliveralbeId);
                
                //No validation required if deliverable is 'WBS'
                bool returnValidationFlag = true;
                // A WBS deliverable takes its subtask from cmbWBSSubTask, so the adhoc combo must
                // not block validation.
                if (drDeliverable != null && drDeliverable.source == (Convert.ToInt32(ScopeItemSource.WBS_DELIVERABLE)))
                {
                    cmbAdhocSubTask.CausesValidation = false;
                }

                // ValidateChildren returns false if any child that still causes validation cancels
                // its Validating event.
                returnValidationFlag = this.ValidateChildren();

                if (!returnValidationFlag)
                {
                    eSOWMessageBox.Show("Please provide inputs for required fields", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                // A new row gets a fresh GUID, no subtask yet and the ad hoc category caption.
                // When saved to the library, its index is the current library row count so it
                // sorts last; for example, 5 existing rows give index 5.
                if (drDeliverable == null)
                {
                    drDeliverable = _managerClass.Project_Scope_Manager.scopeDeliverables.NewdeliverableRow();
                    drDeliverable.id = Guid.NewGuid().ToString();
                    drDeliverable.subtask_id = "";
                    drDeliverable.category = _managerClass.Wbs_Manager.ADHOC_DEL_CATEGORY_CAPTION_FOR_TV;

                    //Add Headerrow Entry only in case of  Ad Hoc Records                                    
                    if (chkDelDoSaveinLib.Checked)
                    {
                        drDeliverable.index = _managerClass.User_Data_Manager.AdHocLibraryDeliverableDT.Rows.Count;
                        drDeliverable.source = Convert.ToInt32(ScopeItemSource.LIB_DELIVERABLE);
                    }
                    else
                    {
                        drDeliverable.source = Convert.ToInt32(ScopeItemSource.ADHOC_DELIVERABLE);
                    }
                }

                // Writing the id back lets a later Save or Cancel find this row again.
                txtDeliverableID.Text = drDeliverable.id;
                drDeliverable.name = txtDeliverableName.Text;
                drDeliverable.desc = Common.AddCData(txtDeliDesc.BodyHtml);

                // Placeholder id; both branches below overwrite it from the matching combo's
                // SelectedValue.
                string subTaskCombinedId = "-1";
                string subTaskName = "";
                wbs.subtaskRow drSubtask = null;
                wbs.subtaskRow drOldSubtask = null;
                
                // The previous subtask is captured before the link is reassigned, so it can be
                // released afterwards.
                if (drDeliverable.subtask_id != "")
                {
                    drOldSubtask = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(drDeliverable.subtask_id);
                    if (drOldSubtask == null)
                    {
                        drOldSubtask = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.FindByid(drDeliverable.subtask_id);
                    }
                }

                if (drDeliverable.source == Convert.ToInt32(ScopeItemSource.WBS_DELIVERABLE))
                {
                    subTaskCombinedId = cmbWBSSubTask.SelectedValue.ToString();
                    drSubtask = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(subTaskCombinedId);
                    subTaskName = cmbWBSSubTask.Text;
                }
                else
                {
                    subTaskCombinedId = cmbAdhocSubTask.SelectedValue.ToString();
                    // Ad hoc and library deliverables pick from the library subtask set, not from
                    // the WBS subtask table.
                    drSubtask = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.FindByid(subTaskCombinedId);
                    subTaskName = cmbAdhocSubTask.Text;
                }

                //Validation for Deliverables, already belongs to subtask
                if (drSubtask != null)
                {
                    // A subtask may serve only one deliverable. The user is asked once for each
                    // other deliverable already linked to it. Any No resets the combo to its first
                    // item and ends the save before the scope grids change.
                    string strDeliverablesExpression = "subtask_id='" + drSubtask.id + "'";

                    foreach (DataRow drow in _managerClass.Wbs_Manager.WBSDS.deliverable.Select(strDeliverablesExpression))
                    {
                        wbs.deliverableRow drDel = (wbs.deliverableRow)drow;
                        if (drDel != null)
                        {
                            if (drDel.id != string.Empty && drDel.id != "-1" && drDel.id != drDeliverable.id)
                            {
                                string msg = "";
                                msg = subTaskName.ToUpper() + " subtask already belongs to " + drDel.name.ToUpper() + ". Do you want to assign it to " + drDeliverable.name.ToUpper() + " ?";

                                if (eSOWMessageBox.Show(msg, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                                {
                                    if (drDeliverable.source == Convert.ToInt32(ScopeItemSource.WBS_DELIVERABLE))
                                    {
                                        cmbWBSSubTask.SelectedIndex = 0;
                                    }
                                    else
                                    {
                                        cmbAdhocSubTask.SelectedIndex = 0;
                                    }

                                    return;
                                }
                            }
                        }
                    }

                    // Accepting puts the chosen subtask into scope and checks its WBS tree node.
                    _managerClass.Project_Scope_Manager.ManageScopeSubTaskGrid
                        (drSubtask.id, (ScopeItemSource)(drSubtask.source),
                        true, _managerClass.Project_Scope_Manager.DELIVERABLE_CALLER, "", false);

                    string[] strKeys = drSubtask.ui_ref.Split(',');
                    ManageTreeViewSelection_Helper(strKeys, treeViewWbs, true);
                }

                //Update old sub task
                if (drOldSubtask != null && drOldSubtask.id != subTaskCombinedId)
                {
                    // Every deliverable still linked to the old subtask is unlinked, and library
                    // deliverables are persisted so the library copy matches. The old subtask is
                    // then unchecked and taken out of scope.
                    string strDeliverablesExpressionForOldSBT = "subtask_id='" + drOldSubtask.id + "'";
                    foreach (DataRow drow in _managerClass.Wbs_Manager.WBSDS.deliverable.Select(strDeliverablesExpressionForOldSBT))
                    {
                        wbs.deliverableRow drDel = (wbs.deliverableRow)drow;
                        if (drDel != null)
                        {
                            if (drDel.id != string.Empty && drDel.id != "-1")
                            {
                                drDel.subtask_id = "";

                                //Fix for 'Null Reference Exception while saving deliverable with sub task already used'
                                //Update sub task in Library
                                if (drDel.source == (int)ScopeItemSource.LIB_DELIVERABLE)
                                {
                                    _managerClass.User_Data_Manager.SaveAdHocDeliverableInLibrary(drDel);
                                }
                            }
                        }
                    }

                    string[] strKeys = drOldSubtask.ui_ref.Split(',');
                    ManageTreeViewSelection_Helper(strKeys, treeViewWbs, false);                           
                    _managerClass.Project_Scope_Manager.ManageScopeSubTaskGrid(drOldSubtask.id, (ScopeItemSource)(drOldSubtask.source),
                        false, _managerClass.Project_Scope_Manager.DELIVERABLE_CALLER, "", false);                            
                }

                //Update to current deliverable
                if (_managerClass.Wbs_Manager.WBSDS.deliverable.FindByid(drDeliverable.id) != null)
                {
                    // AcceptChanges commits every pending change in the WBS dataset, not only this
                    // row.
                    _managerClass.Wbs_Manager.WBSDS.deliverable.FindByid(drDeliverable.id).subtask_id = subTaskCombinedId;
                    _managerClass.Wbs_Manager.WBSDS.AcceptChanges();
                }

                //For other deliverables attached with sub task, update it's subtask
                wbs.deliverableRow[] drDelOldRow = (wbs.deliverableRow[])_managerClass.Wbs_Manager.WBSDS.deliverable.Select("subtask_id='"+ subTaskCombinedId +"'");                        
                // Any other WBS deliverable row now pointing at the chosen subtask is unlinked, and
                // library ones are persisted. The assignment that follows then sets the link on
                // the row being saved.
                foreach (wbs.deliverableRow drDelRow in drDelOldRow)
                {
                    if (drDelRow.id == drDeliverable.id)
                        continue;
                    drDelRow.subtask_id = "";

                    //Update sub task in Library
                    if (drDelRow.source == (int)ScopeItemSource.LIB_DELIVERABLE)
                    {
                        _managerClass.User_Data_Manager.SaveAdHocDeliverableInLibrary(drDelRow);
                    }
                }
                drDeliverable.subtask_id = subTaskCombinedId;
                
                //Save accepted subtask into dataset
                _managerClass.Project_Scope_Manager.scopeDeliverables.AcceptChanges();
                                        
                _managerClass.Project_Scope_Manager.SaveDeliverable(drDeliverable);

                // The library tree is rebuilt only when the deliverable went into the library,
                // because only then did its contents change.
                if (chkDelDoSaveinLib.Checked)
                {
                    PopulateDeliverablesTreeView();
                }
                BindWbsGrid();
                BindDeliverablesGrid();
                // Shows the deliverable panel with the Adhoc caption regardless of the saved row's
                // source.
                ManageComponenetDisplay(ScopeItemSource.ADHOC_DELIVERABLE);
                ClearInputFields();


                if (StandAloneAdhocSubTask())
                {
                    cmbAdhocSubTask.Enabled = true;
                }
                // Resetting to add-new mode means the next save runs the duplicate-name check
                // again.
                isAddNewClicked = true;
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        #endregion Methods

        private void txtMultiplier_TextChanged(object sender, EventArgs e)
        {
            try
            {
                // Multiplier and constant hours both drive the total, so each change recomputes
                // it.
                CalculateTotalHours();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void txtConstantHours_TextChanged(object sender, EventArgs e)
        {
            try
            {
                CalculateTotalHours();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }


        /// <summary>
        /// Blank fields count as zero, and the total is their product; for example, 3 and 2.5 give
        /// 7.5. Parsing uses the current culture. Text that is not a number throws to the
        /// TextChanged handler, which logs it and leaves the previous total shown.
        /// </summary>
        private void CalculateTotalHours()
        {
            try
            {
                double multiplier = 0;
                if (txtMultiplier.Text.Trim().Length > 0)
                {
                    multiplier = Convert.ToDouble(txtMultiplier.Text);
                }
                double constantHours = 0;
                if (txtConstantHours.Text.Trim().Length > 0)
                {
                    constantHours = Convert.ToDouble(txtConstantHours.Text);
                }
                double totalHours = multiplier * constantHours;
                txtTotalHours.Text = totalHours.ToString();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Ids are collected before any removal because each removal rebinds the grid and changes
        /// its selected records. The first selected record is then reselected and loaded into the
        /// right panel.
        /// </summary>
        private void btnRemoveDeliverable_Click(object sender, EventArgs e)
        {
            try
            {
                List<string> deliverableIds = new List<string>();
                Record prevRow = null;
                for (int i = 0; i < grdDeliverables.Table.SelectedRecords.Count; i++)
                {
                    Record row = grdDeliverables.Table.SelectedRecords[i].Record;
                    if (row != null)
                    {
                        if (prevRow == null)
                            prevRow = row;

                        GetRecordIndex(grdDeliverables.Table.SelectedRecords[0], grdDeliverables);
                        object idColumnValue = row.GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ToString());
                        if (idColumnValue != null)
                        {
                            deliverableIds.Add(idColumnValue.ToString());
                        }
                    }
                }
                foreach (string deliverableId in deliverableIds)
                {
                    RemovedeliverableItemFromScope(deliverableId, false);
                }

                if (prevRow != null)
                {
                    prevRow.SetSelected(true);
                    PoulateSelectedRecordInRightSection(grdDeliverables);
                }                
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void txtDeliverableSearch_Click(object sender, EventArgs e)
        {
            try
            {
                // Clicking clears the placeholder caption, detected by containing "Search" in any
                // case, and rebuilds the full tree. Typed text containing that word is cleared as
                // well.
                if (txtDeliverableSearch.Text.IndexOf("Search", StringComparison.CurrentCultureIgnoreCase) > -1)
                {
                    txtDeliverableSearch.Text = "";
                    PopulateDeliverablesTreeView();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void txtDeliverableSearch_KeyUp(object sender, KeyEventArgs e)
        {
        }

        private void rightSP_SplitterMoved(object sender, SplitterEventArgs e)
        {
            try
            {
                if (grdWbsTask.TableDescriptor.Columns.Count > 0)
                {
                    // The first WBS grid column takes the panel width minus 160 pixels for the
                    // other columns; for example, a 600-pixel panel gives 440.
                    grdWbsTask.TableDescriptor.Columns[0].Width = panMiddleBody.Width - 160;
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void baseSP_SplitterMoved(object sender, SplitterEventArgs e)
        {
            try
            {
                if (grdWbsTask.TableDescriptor.Columns.Count > 0)
                {
                    SetSubTaskColWidth();
                }
                if (grdDeliverables.TableDescriptor.Columns.Count > 0)
                {
                    // The first deliverable column takes 90% of the grid's client width; for
                    // example, 500 gives 450. Convert.ToInt32 rounds any half value to the nearest
                    // even number.
                    grdDeliverables.TableDescriptor.Columns[0].Width = Convert.ToInt32(grdDeliverables.ClientRectangle.Width * 0.9);
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        private void label1_Click(object sender, EventArgs e)
        {
        }

        private void txtConstantHours_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Constant hours accept a decimal point, unlike the multiplier field below.
                gen.AllowNumericAndDecimal(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void txtMultiplier_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // The multiplier uses the numeric-only filter, so it takes whole numbers through
                // key entry.
                gen.AllowOnlyNumeric(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void treeViewWbs_ItemDrag(object sender, ItemDragEventArgs e)
        {
            try
            {
                // DoDragDrop blocks until the drop ends, and it carries the dragged tree item with
                // a Move effect.
                this.DoDragDrop(e.Item, DragDropEffects.Move);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        private void grdWbsTask_DragEnter(object sender, DragEventArgs e)
        {
            try
            {
                // Every drag entering the grid is offered Move, whatever data it carries.
                e.Effect = DragDropEffects.Move;
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        #region Initialize
        /// <summary>
        /// Resets the control for a newly opened project. It clears the trees, reloads the WBS,
        /// empties all scope tables and the screen, then repopulates the trees, grids and combos.
        /// The order matters: the trees and grids are built from the reloaded WBS and the emptied
        /// scope tables. A ConstraintException is logged and initialization stops where it failed;
        /// other exceptions propagate.
        /// </summary>
        public void InitializeProjectScope()
        {
            try
            {
                //Set Initial Strings Of TextBox For Search
                SetSearchTextCaption(txtSearch);
                SetSearchTextCaption(txtDeliverableSearch);

                this.BackColor = SystemColors.Control;

                treeViewWbs.Nodes.Clear();
                AdHocParentNode.Nodes.Clear();
                treeViewDeliverables.Nodes.Clear();
                AdHocDeliverableParentNode.Nodes.Clear();
                //Clear Data & Tables.
                _managerClass.Wbs_Manager.WBSDS = null;
                // Setting WBSDS to null before GetWBS makes the WBS dataset load afresh instead of
                // reusing the previous project's rows.
                _managerClass.Wbs_Manager.GetWBS();

                // Clears All Datasets.
                _managerClass.Project_Scope_Manager.ScopeSubTaskDT.Rows.Clear();
                _managerClass.Project_Scope_Manager.scopeSubTasks.Rows.Clear();
                _managerClass.Project_Scope_Manager.selectedSubTasks.Rows.Clear();
                _managerClass.Project_Scope_Manager.scopeDeliverables.Rows.Clear();

                // Clear Screen..                
                wbsProjectScope.Clear();

                //Populate Task Data From QMD / DB
                PopulateTasksTreeView();
                // The deliverables tree is built after the WBS reload, so library and WBS
                // deliverables come from the new data.
                PopulateDeliverablesTreeView();
                ClearInputFields();
                BindWbsGrid();
                BindDeliverablesGrid();

                // Attach Datasources To Combobox...
                BindResources();
                // The combos are bound after the grids, from the same freshly loaded datasets.
                BindWbsDeliverables();
                BindAdhocLibraryDeliverables();
                BindAdHocLibrarySubTasks();
                BindWbsSubTasks();
                BindWbsCategory();

                //Fix : To avoid visibility of Task Info tab on open new project
                tblTaskInfo.Visible = false;
                // Hiding all detail panels leaves the right side empty until the user selects an
                // item.
                tblDeliverableInfo.Visible = false;
                tblSubTaskInfo.Visible = false;

                treeViewWbs.CollapseAll();
                treeViewDeliverables.CollapseAll();

                // The subtask graph is loaded last, after the scope tables have been reset.
                ucSubTaskGraph.LoadSubTaskGraphData(_managerClass);
            }
            catch (ConstraintException cex)
            {
                gen.WriteExceptionLog(cex, false);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion Initialize


        private void cmbAdhocDel_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void lblDeliverable_Click(object sender, EventArgs e)
        {

        }

        private void treeViewWbs_DragEnter(object sender, DragEventArgs e)
        {
            try
            {
                // Like the grid, the WBS tree offers Move for any drag entering it.
                e.Effect = DragDropEffects.Move;
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
    }
}
