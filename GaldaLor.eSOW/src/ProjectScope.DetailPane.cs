/*
 * Drives the detail pane of the project scope screen: it selects matching rows in the subtask and
 * deliverable grids, syncs check marks in the deliverable tree, and handles search, expand and
 * collapse. For the chosen work item, it fills the editing fields and marks each field that
 * differs from its original value. ClearInputFields resets the pane and sets which controls are
 * visible or enabled for the kind of item held in currentRightComponenet. BindInformation then
 * loads one subtask, task or deliverable into those controls and selects it in the trees and
 * grids. Callers such as btnCancel_Click therefore call ClearInputFields first, so stale values
 * and info icons from the previous item do not remain.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Chart;
using TextBox = System.Windows.Forms.TextBox;
using System.Data.SqlClient;
using GaldaLor.eSOW.Manager;

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Selects every grid record whose name equals rowText and whose task_name equals parent,
        /// or whose group is "ADHOC", and deselects all the others, so several records can stay
        /// selected. The name field is looked up by ColumnName but task_name and group by their
        /// column Caption, so the grid's field names must match those captions. Example: with
        /// rowText "Design" and parent "Phase 1", a "Design" row under "Phase 1" is selected, a
        /// "Design" row in group ADHOC is selected whatever its task, and a "Design" row under
        /// "Phase 2" is deselected.
        /// </summary>
        private void HighlightSubTaskGridRow(GridGroupingControl grid, string rowText, string parent)
        {
            for (int j = 0; j <= grid.Table.Records.Count - 1; j++)
            {
                if (grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.nameColumn.ColumnName).ToString() == rowText)
                {
                    // A record with no task or group value throws here when ToString is called on
                    // it, and the exception leaves the loop with some records already changed.
                    if (grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.Columns["task_name"].Caption).ToString() == parent
                        || grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.Columns["group"].Caption).ToString() == "ADHOC")
                    {
                        grid.Table.Records[j].SetSelected(true);
                    }
                    else
                    {
                        grid.Table.Records[j].SetSelected(false);
                    }
                }
                else
                {
                    grid.Table.Records[j].SetSelected(false);
                }
            }
        }
        /// <summary>
        /// Works like HighlightSubTaskGridRow, but for deliverables: the name is read from the
        /// field captioned like the first column of scopeDeliverables, and the parent is matched
        /// against the category field. ADHOC is also checked in category, so an ad hoc deliverable
        /// with the same name is selected under any parent.
        /// </summary>
        private void HighlightDeliverableGridRow(GridGroupingControl grid, string rowText, string parent)
        {
            for (int j = 0; j <= grid.Table.Records.Count - 1; j++)
            {
                if (grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.Columns[0].Caption).ToString() == rowText)
                {
                    if (grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.Columns["category"].Caption).ToString() == parent
                        || grid.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.Columns["category"].Caption).ToString() == "ADHOC")
                    {
                        grid.Table.Records[j].SetSelected(true);
                    }
                    else
                    {
                        grid.Table.Records[j].SetSelected(false);
                    }
                }
                else
                {
                    grid.Table.Records[j].SetSelected(false);
                }
            }
        }
        /// <summary>
        /// Re-applies check marks to the second level of the deliverables tree from
        /// selectedDeliverables, so checks match the stored selection after the tree is rebuilt.
        /// Top-level nodes and anything deeper than their direct children are left unchanged.
        /// </summary>
        private void RetainDeliverablesViewState()
        {
            try
            {
                foreach (TreeNodeAdv nd in this.treeViewDeliverables.Nodes)
                {
                    if (nd.HasChildren)
                    {
                        foreach (TreeNodeAdv catNode in nd.Nodes)
                        {
                            // When the table is empty, every node is unchecked without calling
                            // Find.
                            if (selectedDeliverables.Rows.Count > 0)
                            {
                                // Each node's HelpText holds the key that Rows.Find looks up, so
                                // selectedDeliverables must have a primary key;
                                // DataTable.Rows.Find throws when no primary key is set.
                                if (selectedDeliverables.Rows.Find(catNode.HelpText) != null)
                                {
                                    catNode.Checked = true;
                                }
                                else
                                {
                                    catNode.Checked = false;
                                }
                            }
                            else
                            {
                                catNode.Checked = false;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Only the Enter key rebuilds the task tree; any other key leaves it as typed until Enter
        /// is pressed.
        /// </summary>
        private void txtSearch_KeyUp(object sender, KeyEventArgs e)
        {
            try
            {
                if (e.KeyCode == Keys.Return)
                {
                    PopulateTasksTreeView();
                }
            }
            catch (Exception ex)
            {
                // The exception is logged here and not passed on, so a failed rebuild does not end
                // the event.
                gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Text containing "Search" is treated as the placeholder, so clicking clears it and
        /// rebuilds the tree unfiltered. The test is a case-insensitive substring match under the
        /// current culture, so user text such as "research" is also cleared on click.
        /// </summary>
        private void txtSearch_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (txtSearch.Text.IndexOf("Search", StringComparison.CurrentCultureIgnoreCase) > -1)
                {
                    txtSearch.Text = "";
                    PopulateTasksTreeView();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        private void imgCollapse_Click(System.Object sender, System.EventArgs e)
        {
            try
            {
                // Tab 0 maps to the WBS tree and tab 1 to the deliverables tree; any other tab
                // index does nothing.
                switch (this.tbProjectScope.SelectedIndex)
                {
                    case 0:
                        this.treeViewWbs.CollapseAll();
                        break;
                    case 1:
                        this.treeViewDeliverables.CollapseAll();
                        break;
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        private void imgExpand_Click(System.Object sender, System.EventArgs e)
        {

            try
            {
                switch (this.tbProjectScope.SelectedIndex)
                {
                    case 0:
                        // The vertical scrollbar is turned off while every node expands, then
                        // turned back on and moved to position 0, so the expanded tree is shown
                        // from its top node.
                        this.treeViewWbs.VScroll = false;
                        this.treeViewWbs.ExpandAll();
                        this.treeViewWbs.VScroll = true;
                        this.treeViewWbs.VScrollPos = 0;
                        break;
                    case 1:
                        this.treeViewDeliverables.VScroll = false;
                        this.treeViewDeliverables.ExpandAll();
                        this.treeViewDeliverables.VScroll = true;
                        this.treeViewDeliverables.VScrollPos = 0;
                        break;
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Discards edits to the current subtask by clearing the pane and loading the row again
        /// from scopeSubTasks. Nothing happens when txtID is empty or the id is not in
        /// scopeSubTasks, so deliverables and subtasks held only in WBSDS are not reloaded here.
        /// </summary>
        private void btnCancel_Click(System.Object sender, System.EventArgs e)
        {
            try
            {
                if (this.txtID.Text != "")
                {
                    wbs.subtaskRow st = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(this.txtID.Text);
                    if (st != null)
                    {
                        // Clearing first is needed because SetValue_helper only adds info icons
                        // and never removes them, so an icon left from the edit would stay after
                        // the reload.
                        ClearInputFields();
                        // The row's integer source is cast straight to ScopeItemSource, so it
                        // picks which branch of BindInformation loads the fields.
                        BindInformation(st.id, (Library.Enumerations.ScopeItemSource)st.source);
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Puts the current value into the text box, then lets SetValue_helper add an info icon if
        /// it differs from WBSValue.
        /// </summary>
        private void SetValue(TextBox control, string currentValue, string WBSValue, ErrorProvider errorProvider)
        {
            try
            {
                control.Text = currentValue;
                SetValue_helper(control, currentValue, WBSValue, errorProvider);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// currentValue here is a resource id. The combo box shows the name that ResourceNameByID
        /// returns for it. An empty id leaves the combo's text as it was, but still goes to the
        /// comparison.
        /// </summary>
        private void SetValue(ComboBox control, string currentValue, string WBSValue, ErrorProvider errorProvider)
        {
            try
            {
                if (currentValue != "")
                {
                    string resource_name = _managerClass.Project_Scope_Manager.ResourceNameByID(currentValue);
                    control.Text = resource_name;
                }
                SetValue_helper(control, currentValue, WBSValue, errorProvider);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Uses the ErrorProvider with the blue info icon as an "original value" marker rather than
        /// an error. The icon is set on the control only when the current and original values
        /// differ, and its tooltip gives the original value. Matching values add nothing and clear
        /// nothing. The exact-type checks mean a control derived from TextBox or ComboBox gets no
        /// icon at all.
        /// </summary>
        private void SetValue_helper(Control control, string currentValue, string WBSValue, ErrorProvider errorProvider)
        {
            try
            {
                string strErrorMsg = "";
                errorProvider.Icon = GaldaLor.eSOW.Properties.Resources.InfoBlue;
                if (control.GetType() == typeof(TextBox))
                {
                    // Values are compared as strings, so numbers must be formatted the same way on
                    // both sides. Example: a current value of "8" against an original "8.0"
                    // differs and gets an icon.
                    if (currentValue != WBSValue)
                    {
                        errorProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink;
                        // An empty original value gives the "undefined" message, not an empty pair
                        // of quotes.
                        if (WBSValue == "")
                        {
                            strErrorMsg = "Original value is undefined";
                        }
                        else
                        {
                            strErrorMsg = "Original value is '" + WBSValue + "'";
                        }
                        errorProvider.SetError(control, strErrorMsg);
                    }
                }
                else if (control.GetType() == typeof(ComboBox))
                {
                    // For a combo box both values are resource ids. Ids are compared, but the
                    // tooltip turns the original id into a resource name.
                    if (currentValue != WBSValue)
                    {
                        errorProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink;
                        if (WBSValue == "")
                        {
                            strErrorMsg = "Original value is undefined";
                        }
                        else
                        {
                            string resource_name = _managerClass.Project_Scope_Manager.ResourceNameByID(WBSValue);
                            strErrorMsg = "Original value is '" + resource_name + "'";
                        }
                        errorProvider.SetError(control, strErrorMsg);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Loads one scope item, chosen by id and source type, into the detail controls. It sets
        /// library-save and delete buttons by type, reads the working row and its original row, and
        /// fills fields with info icons. It then selects the matching tree nodes and grid record.
        /// It depends on ClearInputFields having run first for the same item type, because it only
        /// changes some controls and leaves the rest as that call set them.
        /// </summary>
        private void BindInformation(string Id, Library.Enumerations.ScopeItemSource componentType)
        {
            try
            {
                // Sets whether the subtask can be saved to the library for each subtask type. Only
                // Template_SubTask also checks the box. Types not listed here keep the box as
                // ClearInputFields left it.
                if (componentType == Library.Enumerations.ScopeItemSource.AdHoc_SubTask || componentType == Library.Enumerations.ScopeItemSource.WBS_SUBTASK)
                {
                    chkSaveInLib.Enabled = false;

                }
                else if (componentType == Library.Enumerations.ScopeItemSource.AdHoc_SubTask_New)
                {
                    chkSaveInLib.Enabled = true;

                }
                else if (componentType == Library.Enumerations.ScopeItemSource.Template_SubTask)
                {
                    chkSaveInLib.Enabled = true;
                    chkSaveInLib.Checked = true;
                }
                else if (componentType == Library.Enumerations.ScopeItemSource.Library_SubTask)
                {
                    chkSaveInLib.Enabled = true;
                }
                // Library delete stays off unless a later branch finds a library or template
                // subtask.
                btnAdHocLibDelete.Enabled = false;
                // Becomes true when an id is missing from the dataset searched first and is found
                // in the other one; used at the end of the ad hoc branch to turn off library
                // options.
                bool isStandAloneSubTask = false;
                txtID.Text = Id;
                // A WBS task only shows its name and long description; tr must exist in WBSDS or
                // the name lookup throws.
                if (componentType == Library.Enumerations.ScopeItemSource.WBS_TASK)
                {
                    wbs.taskRow tr = _managerClass.Wbs_Manager.WBSDS.task.FindByid(Id);
                    txtWbsTaskName.Text = tr.name;
                    txtTaskDescription.BodyText = string.Empty;
                    WriteDataToHtmlDoc(txtTaskDescription, Library.Common.ReplaceCData(tr.desc_long));
                }
                else
                {

                    // Ad hoc subtasks are looked up in scopeSubTasks first and in WBSDS second.
                    // The original record comes from WBSSeedDS, then WBSDS, then the working row
                    // itself. When it falls back to the working row, every comparison matches and
                    // no info icon appears.
                    if (componentType == Library.Enumerations.ScopeItemSource.AdHoc_SubTask
                            || componentType == Library.Enumerations.ScopeItemSource.AdHoc_SubTask_New
                            || componentType == Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                    {
                        this.btnRemove.Enabled = true;
                        wbs.subtaskRow pr = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(Id);
                        wbs.subtaskRow seedRecord = _managerClass.Wbs_Manager.WBSSeedDS.subtask.FindByid(Id);
                        if (seedRecord == null)
                        {
                            seedRecord = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                        }
                        if (pr == null)
                        {
                            pr = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                            isStandAloneSubTask = true;
                        }
                        if (seedRecord == null)
                        {
                            seedRecord = pr;
                        }

                        ShowHideControlsForZeroLevel(pr.isZeroLevel, pr.source);
                        this.txtName.Text = pr.name;
                        this.txtID.Text = pr.id;
                        // The name is only checked against its original when it is editable, so
                        // read-only names never get an info icon.
                        if (this.txtName.ReadOnly == false)
                        {
                            SetValue(this.txtName, pr.name, seedRecord.name, this.epName);
                        }
                        SetValue(this.cmbResourceType, pr.resource_type, seedRecord.resource_type, this.epResourceType);
                        // The numeric fields are compared through ToString. A value equal to its
                        // original but formatted differently would still show as changed.
                        SetValue(this.txtConstantHours, pr.loe_constant_hours.ToString(), seedRecord.loe_constant_hours.ToString(), this.epConstantHours);
                        SetValue(this.txtUom, pr.uom.ToString(), seedRecord.uom.ToString(), this.epUOM);
                        SetValue(this.txtMultiplier, pr.multiplier.ToString(), seedRecord.multiplier.ToString(), this.epMultiplier);
                        SetValue(this.txtBu, pr.bu, seedRecord.bu, this.epBU);
                        SetValue(this.txtPractice, pr.practice, seedRecord.practice, this.epPractice);
                        SetValue(this.txtVariables, pr.loe_variables, seedRecord.loe_variables, this.epVariable);
                        this.txtTotalHours.Text = pr.total.ToString();
                        // Only the first linked deliverable is shown. A WBS document is picked in
                        // cmbWBSDel. Any other kind is picked in cmbAdhocDel, which is then locked
                        // so the link cannot be changed here.
                        wbs.deliverableRow[] drs = pr.GetdeliverableRows();
                        if (drs.Length > 0)
                        {
                            string name = drs[0].name;
                            if (drs[0].source == (int)Library.Enumerations.ScopeItemSource.WBS_DOCUMENT)
                            {
                                this.cmbWBSDel.SelectedValue = drs[0].id;
                            }
                            else
                            {
                                this.cmbAdhocDel.SelectedValue = drs[0].id;
                                this.cmbAdhocDel.Enabled = false;
                            }

                        }
                        if (seedRecord.GetdeliverableRows().Length > 0)
                        {
                            string name = seedRecord.GetdeliverableRows()[0].name;
                        }
                        this.rtfShortDesc.BodyText = string.Empty;
                        WriteDataToHtmlDoc(this.rtfShortDesc, Library.Common.ReplaceCData(pr.desc_short));
                        this.rtfLongDesc.BodyText = string.Empty;
                        WriteDataToHtmlDoc(this.rtfLongDesc, Library.Common.ReplaceCData(pr.desc_long));
                        // A library subtask with no linked deliverable fills the ad hoc
                        // deliverable combo only when StandAloneAdHocDeliverables(false) returns
                        // true. The combo is then set to the first library document whose
                        // subtask_id equals this subtask. With no match, it stays at index 0.
                        // Either way the combo is locked.
                        if (pr.source == (int)Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                        {
                            this.btnAdHocLibDelete.Enabled = true;
                            if (drs.Length == 0)
                            {
                                if (StandAloneAdHocDeliverables(false))
                                {
                                    this.cmbAdhocDel.Enabled = false;
                                    this.cmbAdhocDel.SelectedIndex = 0;
                                    foreach (wbs.deliverableRow d in _managerClass.Wbs_Manager.GetDeliverableTable(Library.Enumerations.ScopeItemSource.Library_Document))
                                    {
                                        if (d.subtask_id == pr.id)
                                        {
                                            this.cmbAdhocDel.Text = d.name;
                                            break;
                                        }
                                    }
                                }
                                else
                                {
                                    this.cmbAdhocDel.Enabled = false;
                                }

                            }
                            if (pr.group != string.Empty)
                            {
                                this.cmbCategory.Text = pr.group;
                            }
                        }
                        // An ad hoc subtask with no resource type shows the first resource type
                        // entry and not a blank.
                        if (pr.source == (int)Library.Enumerations.ScopeItemSource.AdHoc_SubTask)
                        {

                            if (pr.resource_type == string.Empty)
                            {
                                this.cmbResourceType.SelectedIndex = 0;
                            }
                            if (pr.group != string.Empty)
                            {
                                this.cmbCategory.Text = pr.group;
                            }
                        }
                        // ui_ref holds comma-separated node references, split here to locate and
                        // activate the subtask's node in the WBS tree. The deliverable tree
                        // follows the first linked deliverable, or loses its active node when
                        // there is none.
                        ManageTreeViewSelection_Helper(pr.ui_ref.Split(','), this.treeViewWbs, true);
                        if (pr.GetdeliverableRows().Length > 0)
                        {
                            ManageTreeViewSelection_Helper(pr.GetdeliverableRows()[0].ui_ref.Split(','), this.treeViewDeliverables, true);
                        }
                        else
                        {
                            ClearActiveNode(this.deliverable_Last_ActiveNode);
                        }
                        // Clears the grid selection, then selects and makes current only the first
                        // record whose id matches; the break stops further matches from being
                        // selected.
                        this.grdWbsTask.Table.SelectedRecords.Clear();
                        for (int j = 0; j <= this.grdWbsTask.Table.Records.Count - 1; j++)
                        {
                            if (this.grdWbsTask.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString() == pr.id)
                            {
                                this.grdWbsTask.Table.Records[j].SetSelected(true);
                                this.grdWbsTask.Table.CurrentRecord = this.grdWbsTask.Table.Records[j];
                                break;
                            }
                        }
                        // For an ad hoc subtask, StandAloneDeliverables runs first. The combo then
                        // shows the name of the first WBSDS deliverable whose subtask_id points at
                        // this subtask.
                        if (componentType == Library.Enumerations.ScopeItemSource.AdHoc_SubTask)
                        {
                            StandAloneDeliverables();
                            foreach (wbs.deliverableRow drRow in _managerClass.Wbs_Manager.WBSDS.deliverable)
                            {
                                if (drRow.subtask_id == pr.id)
                                {
                                    this.cmbAdhocDel.Text = drRow.name;
                                    break;
                                }

                            }
                        }
                        // A subtask found only in the dataset searched second cannot be saved to
                        // or deleted from the library, whatever the earlier steps set.
                        if (isStandAloneSubTask)
                        {
                            this.chkSaveInLib.Checked = false;
                            this.chkSaveInLib.Enabled = false;
                            this.btnAdHocLibDelete.Enabled = false;
                        }
                    }
                    else if (componentType == Library.Enumerations.ScopeItemSource.WBS_SUBTASK)
                    {
                        this.btnRemove.Enabled = true;
                        // Unlike the ad hoc branch, a WBS subtask is looked up in WBSDS first and
                        // in scopeSubTasks second. Only its name and descriptions are loaded.
                        wbs.subtaskRow pr = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                        wbs.subtaskRow seedRecord = _managerClass.Wbs_Manager.WBSSeedDS.subtask.FindByid(Id);
                        if (seedRecord == null)
                        {
                            seedRecord = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                        }
                        if (pr == null)
                        {
                            pr = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(Id);
                            isStandAloneSubTask = true;
                        }
                        if (seedRecord == null)
                        {
                            seedRecord = pr;
                        }

                        ShowHideControlsForZeroLevel(pr.isZeroLevel, pr.source);
                        this.txtName.Text = pr.name;
                        this.txtID.Text = pr.id;
                        // The ReadOnly test sees the state from before this call, because txtName
                        // is only made read-only further down in this branch.
                        if (this.txtName.ReadOnly == false)
                        {
                            SetValue(this.txtName, pr.name, seedRecord.name, this.epName);
                        }

                        this.rtfShortDesc.BodyText = string.Empty;
                        WriteDataToHtmlDoc(this.rtfShortDesc, Library.Common.ReplaceCData(pr.desc_short));
                        this.rtfLongDesc.BodyText = string.Empty;
                        WriteDataToHtmlDoc(this.rtfLongDesc, Library.Common.ReplaceCData(pr.desc_long));
                        if (pr.group != string.Empty)
                        {
                            // SelectedText replaces the combo's selected text rather than choosing
                            // an item, unlike the Text assignment used in the other branches.
                            this.cmbCategory.SelectedText = pr.group;
                        }

                        ManageTreeViewSelection_Helper(pr.ui_ref.Split(','), this.treeViewWbs, true);
                        this.grdWbsTask.Table.SelectedRecords.Clear();
                        for (int j = 0; j <= this.grdWbsTask.Table.Records.Count - 1; j++)
                        {
                            if (this.grdWbsTask.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString() == pr.id)
                            {
                                this.grdWbsTask.Table.Records[j].SetSelected(true);
                                this.grdWbsTask.Table.CurrentRecord = this.grdWbsTask.Table.Records[j];
                                break;
                            }
                        }

                        // A WBS subtask's name and category are locked after loading, so they are
                        // read-only whenever this item is shown.
                        this.txtName.ReadOnly = true;
                        this.cmbCategory.Enabled = false;
                    }

                    else if (componentType == Library.Enumerations.ScopeItemSource.Template_SubTask
                        || componentType == Library.Enumerations.ScopeItemSource.Library_SubTask)
                    {
                        this.btnRemove.Enabled = true;
                        // Template and library subtasks use the same lookup order as WBS subtasks,
                        // but load only the name and short description. The whole load is skipped
                        // when the id is in neither dataset.
                        wbs.subtaskRow pr = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                        wbs.subtaskRow seedRecord = _managerClass.Wbs_Manager.WBSSeedDS.subtask.FindByid(Id);
                        if (seedRecord == null)
                        {
                            seedRecord = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(Id);
                        }
                        if (pr == null)
                        {
                            pr = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(Id);
                            isStandAloneSubTask = true;
                        }
                        if (seedRecord == null)
                        {
                            seedRecord = pr;
                        }
                        if (pr != null)
                        {
                            ShowHideControlsForZeroLevel(pr.isZeroLevel, pr.source);
                            this.txtName.Text = pr.name;
                            this.txtID.Text = pr.id;

                            if (this.txtName.ReadOnly == false)
                            {
                                SetValue(this.txtName, pr.name, seedRecord.name, this.epName);
                            }
                            this.rtfShortDesc.BodyText = string.Empty;
                            WriteDataToHtmlDoc(this.rtfShortDesc, Library.Common.ReplaceCData(pr.desc_short));


                            // Library delete is only enabled when the row itself is a template or
                            // library subtask. The ad hoc check below only matters when the row's
                            // source differs from the componentType passed in.
                            if (pr.source == (int)Library.Enumerations.ScopeItemSource.Template_SubTask
                                || pr.source == (int)Library.Enumerations.ScopeItemSource.Library_SubTask)
                            {
                                this.btnAdHocLibDelete.Enabled = true;
                                if (pr.group != string.Empty)
                                {
                                    this.cmbCategory.Text = pr.group;
                                }
                            }
                            if (pr.source == (int)Library.Enumerations.ScopeItemSource.AdHoc_SubTask)
                            {

                                if (pr.resource_type == string.Empty)
                                {
                                    this.cmbResourceType.SelectedIndex = 0;
                                }
                                if (pr.group != string.Empty)
                                {
                                    this.cmbCategory.Text = pr.group;
                                }
                            }

                        }

                    }
                    else if (componentType == Library.Enumerations.ScopeItemSource.WBS_DOCUMENT
                        || componentType == Library.Enumerations.ScopeItemSource.Library_Document
                        || componentType == Library.Enumerations.ScopeItemSource.Template_Document)
                    {
                        // Deliverables are always read from WBSDS.deliverable, so an id missing
                        // there makes drow null and the later field reads throw.
                        this.btnDelRemove.Enabled = true;
                        wbs.deliverableRow drow = _managerClass.Wbs_Manager.WBSDS.deliverable.FindByid(Id);
                        // A failure while writing the description is logged without rethrowing, so
                        // the rest of the deliverable still loads.
                        try
                        {
                            this.txtDeliDesc.BodyText = string.Empty;
                            WriteDataToHtmlDoc(this.txtDeliDesc, Library.Common.ReplaceCData(drow.desc));
                        }
                        catch (Exception ex)
                        {
                            gen.WriteExceptionLog(ex, false);
                        }

                        this.txtDeliverableName.Text = drow.name;
                        this.txtDeliverableID.Text = drow.id;
                        wbs.subtaskRow strow = null;
                        strow = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(drow.subtask_id);
                        // A linked ad hoc library subtask is shown locked in cmbAdhocSubTask; any
                        // other linked subtask is picked in cmbWBSSubTask.
                        if (strow != null)
                        {
                            if (strow.source == (int)Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                            {
                                this.cmbAdhocSubTask.SelectedValue = strow.id;
                                this.cmbAdhocSubTask.Enabled = false;

                            }
                            else
                            {
                                this.cmbWBSSubTask.SelectedValue = strow.id;
                            }
                        }
                        else
                        {
                            // An unlinked library document can only be linked when
                            // StandAloneAdhocSubTask returns true.
                            if (componentType.ToString() == Library.Enumerations.ScopeItemSource.Library_Document.ToString())
                            {
                                if (StandAloneAdhocSubTask())
                                {
                                    this.cmbAdhocSubTask.Enabled = true;
                                }
                            }
                        }
                        // Defaults the library box to unchecked and enabled before the source and
                        // type checks below adjust it.
                        chkDelDoSaveinLib.Checked = false;
                        chkDelDoSaveinLib.Enabled = true;
                        // The row's own source and the requested type are checked separately.
                        // Example: a row with source Library_Document requested as
                        // Template_Document is checked here, then unchecked and disabled in the
                        // else branch below, which wins because it runs later.
                        if (drow.source == (int)Library.Enumerations.ScopeItemSource.Library_Document)
                        {

                            this.chkDelDoSaveinLib.Checked = true;
                            this.btnAdHocDelLibDelete.Enabled = true;
                            AdHocDeliverableRelatedFields();
                        }
                        // Only a Library_Document request leaves the box checked and shows the ad
                        // hoc fields. WBS and template documents get the WBS layout with the
                        // library box and the subtask combo disabled.
                        if (componentType == Library.Enumerations.ScopeItemSource.Library_Document)
                        {

                            this.chkDelDoSaveinLib.Checked = true;
                            AdHocDeliverableRelatedFields();

                        }
                        else
                        {

                            WbsDeliverableRelatedFields();
                            this.chkDelDoSaveinLib.Checked = false;
                            this.chkDelDoSaveinLib.Enabled = false;
                            this.cmbWBSSubTask.Enabled = false;
                        }
                        // Activates the deliverable's node and, when it has a linked subtask, that
                        // subtask's node in the WBS tree. Without one, the last active subtask
                        // node is cleared so no stale subtask stays highlighted.
                        ManageTreeViewSelection_Helper(drow.ui_ref.Split(','), this.treeViewDeliverables, true);
                        //SubTask Node Should be updated
                        if (strow != null)
                        {
                            ManageTreeViewSelection_Helper(strow.ui_ref.Split(','), this.treeViewWbs, true);
                        }
                        else
                        {
                            ClearActiveNode(this.subTask_Last_ActiveNode);
                        }
                        // Selects the first deliverable record with a matching id; unlike the
                        // subtask grid, the current record is not moved.
                        this.grdDeliverables.Table.SelectedRecords.Clear();
                        for (int j = 0; j <= this.grdDeliverables.Table.Records.Count - 1; j++)
                        {
                            if (this.grdDeliverables.Table.Records[j].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName).ToString() == drow.id)
                            {
                                this.grdDeliverables.Table.Records[j].SetSelected(true);
                                break;
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Resets the detail pane to a blank state: buttons off, info icons cleared, text emptied
        /// and combos moved to their first item. It then shows and enables the controls that suit
        /// currentRightComponenet, so that field must be set before the call. Its item type only
        /// chooses the layout; BindInformation then fills the values.
        /// </summary>
        private void ClearInputFields()
        {
            try
            {
                this.btnRemove.Enabled = false;
                this.btnDelRemove.Enabled = false;
                this.btnAdHocLibDelete.Enabled = false;
                this.btnAdHocDelLibDelete.Enabled = false;
                ClearErrorIcon();
                // Turns validation back on for the fields that take part in input validation,
                // whatever an earlier item set.
                this.txtName.CausesValidation = true;
                this.cmbResourceType.CausesValidation = true;
                this.txtConstantHours.CausesValidation = true;
                this.cmbAdhocSubTask.CausesValidation = true;
                this.txtDeliverableName.CausesValidation = true;
                this.txtDeliverableName.Text = "";
                this.txtDeliDesc.BodyText = string.Empty;
                this.txtName.Text = "";
                this.txtUom.Text = "";
                this.chkDelDoSaveinLib.Enabled = true;
                this.txtVariables.Text = "";
                this.txtConstantHours.Text = "";
                this.txtBu.Text = "";
                this.txtPractice.Text = "";
                this.rtfShortDesc.BodyText = string.Empty;
                this.rtfLongDesc.BodyText = string.Empty;
                this.txtMultiplier.Text = "";
                this.txtTotalHours.Text = "";
                this.txtID.Text = "";
                this.chkSaveInLib.Checked = false;
                this.chkDelDoSaveinLib.Checked = false;
                this.txtDeliverableID.Text = "";
                // Each combo is reset to index 0 only when it has items, because setting
                // SelectedIndex on an empty ComboBox throws ArgumentOutOfRangeException.
                if (this.cmbWBSSubTask.Items.Count > 0)
                {
                    this.cmbWBSSubTask.SelectedIndex = 0;
                }
                if (this.cmbWBSDel.Items.Count > 0)
                {
                    this.cmbWBSDel.SelectedIndex = 0;
                }
                if (this.cmbResourceType.Items.Count > 0)
                {
                    this.cmbResourceType.SelectedIndex = 0;
                }
                if (this.cmbAdhocSubTask.Items.Count > 0)
                {
                    this.cmbAdhocSubTask.Enabled = true;
                    this.cmbAdhocSubTask.SelectedIndex = 0;
                }
                if (this.cmbAdhocDel.Items.Count > 0)
                {
                    this.cmbAdhocDel.Enabled = true;
                    this.cmbAdhocDel.SelectedIndex = 0;
                }
                ClearActiveNode(this.subTask_Last_ActiveNode);
                ClearActiveNode(this.deliverable_Last_ActiveNode);
                this.chkSaveInLib.Checked = false;
                panRightBody.Visible = true;
                panDelRightBody.Visible = true;
                // Document types show the deliverable table. WBS documents keep their name
                // read-only and use the WBS subtask combo. Template and library documents get an
                // editable name and a refilled ad hoc subtask combo.
                if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.Template_Document
                    || this.currentRightComponenet == Library.Enumerations.ScopeItemSource.WBS_DOCUMENT
                    || this.currentRightComponenet == Library.Enumerations.ScopeItemSource.Library_Document)
                {

                    //Deliverables Panel visible in right pane only
                    this.tblDeliverableInfo.Visible = true;
                    if (this.currentRightComponenet != Library.Enumerations.ScopeItemSource.WBS_DOCUMENT)
                    {
                        //Deliverables Name Updation Enabled
                        this.txtDeliverableName.ReadOnly = false;
                        //load subtask combox
                        BindAdHocLibrarySubTasks();
                        this.cmbAdhocSubTask.Visible = true;
                        this.cmbWBSSubTask.Visible = false;
                        // Comes after BindAdHocLibrarySubTasks so the first item exists. Unlike
                        // the guarded resets above, this throws if the binding leaves the combo
                        // empty.
                        this.cmbAdhocSubTask.SelectedIndex = 0;
                        this.lblSubTask.Text = "AdHoc SubTask";
                    }
                    else
                    {
                        this.lblSubTask.Text = "SubTask";
                        this.txtDeliverableName.ReadOnly = true;
                        this.cmbAdhocSubTask.Visible = false;
                        this.cmbWBSSubTask.Visible = true;
                    }
                }
                else if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.AdHoc_SubTask_New
                    || this.currentRightComponenet == Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                {
                    this.tblSubTaskInfo.Visible = true;
                    BindWbsCategory();
                    // Setting the height of the eighth row style to zero collapses that row of the
                    // subtask table; the table must have at least eight row styles or this throws.
                    this.tblSubTaskInfo.RowStyles[7].Height = 0;
                    this.cmbWBSDel.Enabled = false;
                    this.cmbAdhocDel.Enabled = false;
                    this.cmbCategory.Enabled = true;
                    this.txtName.ReadOnly = false;
                    this.chkSaveInLib.Enabled = true;
                    // cmbAdhocDel is disabled a few lines up and re-enabled here, so it ends up
                    // enabled; it is then refilled and moved to its first item, which needs at
                    // least one bound item.
                    this.cmbAdhocDel.Enabled = true;
                    BindAdhocLibraryDeliverables();
                    this.cmbAdhocDel.SelectedIndex = 0;
                    this.cmbCategory.Visible = true;
                    this.txtVariables.Enabled = false;
                    this.txtUom.Enabled = false;
                    this.txtMultiplier.Text = "1";
                    this.txtMultiplier.Enabled = false;
                    this.txtTotalHours.Enabled = false;
                    this.txtBu.Enabled = false;
                    this.txtPractice.Enabled = false;
                    // Only library ad hoc subtasks start with library saving checked; new ad hoc
                    // subtasks start unchecked.
                    if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                    {
                        this.chkSaveInLib.Checked = true;
                    }
                }
                else if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.WBS_TASK)
                {
                    // A WBS task only shows the task table, with its name read-only.
                    this.tblTaskInfo.Visible = true;
                    this.txtWbsTaskName.ReadOnly = true;
                }
                else if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.Library_SubTask
                    || this.currentRightComponenet == Library.Enumerations.ScopeItemSource.Template_SubTask)
                {
                    // Library and template subtasks get the same editable layout as new ad hoc
                    // subtasks, with the multiplier forced to "1" and the effort fields disabled.
                    this.tblSubTaskInfo.Visible = true;
                    BindWbsCategory();
                    this.tblSubTaskInfo.RowStyles[7].Height = 0;

                    this.cmbWBSDel.Enabled = false;
                    this.cmbAdhocDel.Enabled = false;
                    this.cmbCategory.Enabled = true;
                    this.txtName.ReadOnly = false;
                    this.chkSaveInLib.Enabled = true;
                    this.cmbAdhocDel.Enabled = true;
                    BindAdhocLibraryDeliverables(); this.cmbAdhocDel.SelectedIndex = 0;
                    this.cmbCategory.Visible = true;
                    this.txtVariables.Enabled = false;
                    this.txtUom.Enabled = false;
                    this.txtMultiplier.Text = "1";
                    this.txtMultiplier.Enabled = false;
                    this.txtTotalHours.Enabled = false;
                    this.txtBu.Enabled = false;
                    this.txtPractice.Enabled = false;
                    if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.AdHoc_Library_SubTask)
                    {
                        this.chkSaveInLib.Checked = true;
                    }
                }
                else if (this.currentRightComponenet == Library.Enumerations.ScopeItemSource.AdHoc_SubTask)
                {
                    this.tblSubTaskInfo.Visible = true;
                    this.tblSubTaskInfo.RowStyles[7].Height = 0;
                    this.cmbWBSDel.Enabled = false;
                    this.cmbAdhocDel.Enabled = false;
                    this.cmbCategory.Enabled = false;
                    this.txtName.ReadOnly = true;
                    this.chkSaveInLib.Enabled = false;
                    this.txtVariables.Enabled = true;
                    this.txtUom.Enabled = true;
                    this.txtMultiplier.Enabled = true;
                    this.txtTotalHours.Enabled = true;
                    this.txtBu.Enabled = true;
                    this.txtPractice.Enabled = true;
                    this.cmbWBSDel.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }
}
