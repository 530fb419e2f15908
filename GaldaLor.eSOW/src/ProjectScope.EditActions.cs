/*
 * Drives the scope-editing panel: the click handlers for Save, Remove, the add buttons and the up
 * arrow read the grid selection and the input fields, write into the WBS and scope subtask and
 * deliverable tables held by _managerClass, and then rebind the grids, trees and combo boxes. Save
 * routes each record by its source value: zero-level entries go to their own add and update
 * helpers, and ad hoc subtasks are created or updated and linked to at most one deliverable. The
 * combo-building helpers put a "--Select--" row with id "-1" at index 0, and the rest of the code
 * reads that id as "nothing chosen". The isAddNewClicked flag, set by the add handlers and by
 * Save, tells Save whether to check for duplicate ad hoc names.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Drawing;
using Syncfusion.Grouping;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Grid;
using System.Drawing.Design;
using System.Data.SqlTypes;


namespace GaldaLor.eSOW
{
    public partial class ProjectScope : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Gives the node a fresh BrushInfo background, which drops any highlight, whatever its
        /// ItemSource is; a null node is ignored.
        /// </summary>
        private void ClearActiveNode(TreeNodeAdv node)
        {
            try
            {
                if (node != null)
                {
                    // The cast requires the node's Tag to be a TreviewAttributes; any other Tag
                    // raises an InvalidCastException, which the catch passes on to the caller.
                    TreviewAttributes attributes = (TreviewAttributes)node.Tag;
                    if (attributes.ItemSource == ScopeItemSource.ZERO_LEVEL_TEXT)
                    {
                        BrushInfo newinfo = new BrushInfo();
                        node.Background = newinfo;
                        node = null;
                    }

                    else if (attributes.ItemSource == ScopeItemSource.ZERO_LEVEL_HEADER)
                    {
                        BrushInfo newinfo = new BrushInfo();
                        node.Background = newinfo;
                        node = null;
                    }

                    else
                    {
                        BrushInfo newinfo = new BrushInfo();
                        node.Background = newinfo;
                        node = null;

                    }
                }
            }
            catch (Exception ex)
            {
                // Errors are rethrown to the caller rather than logged here.
                throw ex;
            }
        }

        /*Reset All Error Icon on Scope Control*/
        private void ClearErrorIcon()
        {
            // Each error provider is cleared and its control's message set to empty, so no error
            // icon is left from an earlier ValidateChildren run; a failure is logged and not
            // rethrown.
            try
            {
                // Only an editable name box has its error reset; while txtName is read-only its
                // error provider is left as it is.
                if (!txtName.ReadOnly)
                {
                    //clear txtName
                    epName.Clear();
                    epName.SetError(txtName, "");
                }


                //clear UOM
                epUOM.Clear();
                epUOM.SetError(txtVariables, "");


                //clear txtVariables
                epVariable.Clear();
                epVariable.SetError(txtUom, "");


                //clear rtfDesc
                epShortDesc.Clear();
                epShortDesc.SetError(rtfShortDesc, "");

                //clear rtfDesc
                epLongDesc.Clear();
                epLongDesc.SetError(rtfLongDesc, "");

                //clear txtConstantHours
                epConstantHours.Clear();
                epConstantHours.SetError(txtConstantHours, "");

                //clear cmbCategory
                epCategory.Clear();
                epCategory.SetError(cmbCategory, "");

                //clear txtBU
                epBU.Clear();
                epBU.SetError(txtBu, "");


                //clear txtMulti
                epMultiplier.Clear();
                epMultiplier.SetError(txtMultiplier, "");

                //clear txtPractice
                epPractice.Clear();
                epPractice.SetError(txtPractice, "");

                //clear cmbResourcetype
                epResourceType.Clear();
                epResourceType.SetError(cmbResourceType, "");
                //clear Adhoc subtask combobox
                epAdHocSubTask.SetError(cmbAdhocSubTask, "");
                epAdHocSubTask.Clear();
                //clear Deliverablename
                epDeliverableName.SetError(txtDeliverableName, "");
                epDeliverableName.Clear();

            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }

        }
        /// <summary>
        /// Saves the right-hand editor as a subtask. A new zero-level entry is validated and added
        /// on its own path; existing zero-level or WBS level-text rows go to their update helpers
        /// and return early. Any other row is validated, found or created, linked to the chosen
        /// deliverable, filled from the inputs, handed to SaveSubTask, and then the panel is reset
        /// and rebound. Every exception ends the save in the log call at the bottom.
        /// </summary>
        private void btnSave_Click(object sender, System.EventArgs e)
        {
            try
            {
                // The zero-level path runs only in add mode and only when txtID holds the
                // STR_ZERO_LEVEL marker.
                if (isAddNewClicked && txtID.Text == STR_ZERO_LEVEL)
                {
                    if (!ValidateZeroLevelEntries())
                    {
                        eSOWMessageBox.Show("Please provide proper entries.", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }
                    AddAdhocZeroLevelSubTask();
                }
                else
                {
                    // The duplicate check runs only when adding. It compares the name exactly, so
                    // it is case-sensitive, and only against WBS subtask rows in group "ADHOC".
                    // For example, an existing "Setup" blocks a new "Setup", but a new "setup"
                    // passes.
                    if (txtName.Text != string.Empty && isAddNewClicked)
                    {
                        string nameInUI = txtName.Text;
                        bool _doesNameExists = false;
                        foreach (GaldaLor.eSOW.Schema.wbs.subtaskRow row in _managerClass.Wbs_Manager.WBSDS.subtask.Rows)
                        {
                            if (row.name == nameInUI && row.group == "ADHOC")
                            {
                                _doesNameExists = true;
                                break;
                            }
                        }
                        if (_doesNameExists)
                        {
                            eSOWMessageBox.Show("AdHoc subtask with same name already exists.\nPlease choose some other name", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            txtName.Focus();
                            return;
                        }
                    }
                    // Looks the id up in the WBS subtask table; the result is null for an empty id
                    // or for an id held only in the scope table.
                    GaldaLor.eSOW.Schema.wbs.subtaskRow row_Saved = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(txtID.Text);

                    if (row_Saved != null)
                    {
                        // Zero-level text and header rows skip validation and deliverable linking;
                        // UpdateZeroLevelText does all the work for them.
                        if (row_Saved.source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_TEXT) || (row_Saved.source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_HEADER)))
                        {
                            UpdateZeroLevelText(row_Saved, row_Saved.id);
                            return;
                        }
                        else if (row_Saved.source == Convert.ToInt32(ScopeItemSource.WBS_SUBTASK_LVL_TEXT))
                        {
                            UpdateWbsZlt(row_Saved);

                            return;
                        }
                    }
                    // An id that is absent from the WBS table, is not empty and is not the
                    // zero-level marker may still be a zero-level text row known to
                    // GetScopeZLTById. In that case UpdateZeroLevelText receives a null row
                    // together with the id.
                    if (row_Saved == null && txtID.Text != string.Empty && txtID.Text != STR_ZERO_LEVEL)
                    {
                        GaldaLor.eSOW.Schema.wbs.subtaskRow updatedSubtaskRowOnUI_Trigger;
                        updatedSubtaskRowOnUI_Trigger = GetScopeZLTById(txtID.Text);
                        if (updatedSubtaskRowOnUI_Trigger != null)
                        {

                            UpdateZeroLevelText(row_Saved, txtID.Text);
                            return;
                        }
                    }


                    // The ad hoc subtask combo and the deliverable name box are taken out of
                    // ValidateChildren, so their Validating handlers play no part in the subtask
                    // check below.
                    cmbAdhocSubTask.CausesValidation = false;
                    txtDeliverableName.CausesValidation = false;

                    bool isValid = true;
                    // ValidateChildren runs for rows that are still unknown and for rows whose
                    // isZeroLevel, trimmed and lowercased, equals STR_FALSE. Other existing rows
                    // are saved without it.
                    if (null == row_Saved)
                    {
                        isValid = this.ValidateChildren();
                    }
                    else if (row_Saved != null && row_Saved.isZeroLevel.Trim().ToLower() == STR_FALSE)
                    {
                        isValid = this.ValidateChildren();
                    }
                    if (!isValid)
                    {
                        eSOWMessageBox.Show("Please provide inputs for required fields", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }

                    // A row missing from the WBS subtask table is looked up next in the scope
                    // subtask table.
                    if (null == row_Saved)
                    {
                        row_Saved = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(txtID.Text);
                    }

                    // A row found in neither table becomes a new ad hoc subtask with a GUID id, an
                    // empty group and source ADHOC_SUBTASK_NEW. Its ui_ref is "parent,child": a
                    // parent at index 2 holding 3 nodes gives "2,3", one past the last child. When
                    // AdHocParentNode has index -1 and the tree has 4 root nodes, the result is
                    // "4,0".
                    if (null == row_Saved)
                    {
                        row_Saved = _managerClass.Wbs_Manager.WBSDS.subtask.NewsubtaskRow();
                        row_Saved.id = Guid.NewGuid().ToString();
                        row_Saved.group = "";
                        row_Saved.source =(int)ScopeItemSource.ADHOC_SUBTASK_NEW;
                        int _wbsCategoryCount = _managerClass.Wbs_Manager.WBSDS.category.Rows.Count;
                        int _adhocCategoryCount = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Count;
                        if (AdHocParentNode.Index == -1)
                            row_Saved.ui_ref = treeViewWbs.Nodes.Count.ToString() + "," + "0";
                        else
                            row_Saved.ui_ref = AdHocParentNode.Index.ToString() + "," + AdHocParentNode.Nodes.Count.ToString(); 
                    }

                    else
                    {
                        row_Saved.id = row_Saved.id;
                    }
                    
                    // The subtask kind picks the deliverable combo: WBS local subtasks use
                    // cmbWBSDel, and every other kind uses cmbAdhocDel. SelectedValue must not be
                    // null, or ToString throws and the save stops in the catch.
                    string deliverableId = string.Empty;
                    string deliverableName = string.Empty;
                    ScopeItemSource deliverableSource;
                    if (row_Saved.source == Convert.ToInt32(ScopeItemSource.WBS_SUBTASK_LCL))
                    {
                        deliverableSource = ScopeItemSource.WBS_DELIVERABLE_LCL;
                        deliverableId = cmbWBSDel.SelectedValue.ToString();
                        deliverableName = cmbWBSDel.Text;
                    }
                    else
                    {
                        deliverableSource = ScopeItemSource.ADHOC_DELIVERABLE_LIB;
                        deliverableId = cmbAdhocDel.SelectedValue.ToString(); 
                        deliverableName = cmbAdhocDel.Text;
                    }

                    //Managing Deliverables.
                    if (deliverableId != "-1")
                    {
                        // An id of "-1" is the placeholder, so a real deliverable is registered in
                        // the scope deliverable grid first. That call passes true here; the
                        // release calls below pass false.
                        _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(deliverableId, deliverableSource, true,_managerClass.Project_Scope_Manager .SUBTASK_CALLER,string.Empty,false,string.Empty);
                       
                        // The deliverable must exist in the WBS deliverable table. Otherwise the
                        // field read on the next line throws, after the grid call above has
                        // already run.
                        GaldaLor.eSOW.Schema.wbs.deliverableRow deliverable_row = _managerClass.Wbs_Manager.WBSDS.deliverable.FindByid(deliverableId);
                        
                        // A deliverable already tied to another subtask, meaning its subtask_id is
                        // neither empty nor "-1" nor this row's id, needs the user's consent.
                        // Answering No resets the combo to the placeholder and leaves without
                        // saving. The message uses the row's name as it stands before the name box
                        // is copied into it further down.
                        if (deliverable_row.subtask_id != string.Empty && deliverable_row.subtask_id != "-1"
                            && deliverable_row.subtask_id != row_Saved.id)
                        {
                            
                            GaldaLor.eSOW.Schema.wbs.subtaskRow oldSubTask = _managerClass.Wbs_Manager.WBSDS.subtask.FindByid(deliverable_row.subtask_id);
                            if (oldSubTask != null)
                            {
                                
                                string _displayMessage = string.Empty;
                                _displayMessage = deliverableName.ToUpper() + " deliverable already belongs to" + oldSubTask.name.ToUpper() + ". Do you want to assign it to " + row_Saved.name.ToUpper() + " ?";
                                if (eSOWMessageBox.Show(_displayMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                                {
                                    if (row_Saved.source == Convert.ToInt32(ScopeItemSource.WBS_SUBTASK_LCL))
                                    {
                                        cmbWBSDel.SelectedIndex = 0;
                                    }
                                    else
                                    {
                                        cmbAdhocDel.SelectedIndex = 0;

                                    }
                                    return;
                                }
                            }
                        }
                        // Only the first linked deliverable is considered, which keeps one
                        // deliverable per subtask. If subtask S held D1 and the user now picks D2,
                        // D1 gets an empty subtask_id, its tree node is passed false, a library D1
                        // is written back, and D1 leaves the scope grid; D2 then gets S's id.
                        GaldaLor.eSOW.Schema.wbs.deliverableRow[] old_del_rows = row_Saved.GetdeliverableRows();
                        if (old_del_rows.Length > 0 && old_del_rows[0].id != deliverableId)
                        {
                            old_del_rows[0].subtask_id = "";                   
                           ManageTreeViewSelection_Helper(old_del_rows[0].ui_ref.Split(','), treeViewDeliverables, false);
                           if (old_del_rows[0].source == (int)ScopeItemSource.ADHOC_DELIVERABLE_LIB)
                           {
                               _managerClass.User_Data_Manager.SaveAdHocDeliverableInLibrary(old_del_rows[0]);
                           }
                            _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(old_del_rows[0].id, (ScopeItemSource)old_del_rows[0].source,false,_managerClass.Project_Scope_Manager .SUBTASK_CALLER ,string.Empty,false ,string.Empty);
                          }
                        // Linking sets the deliverable's subtask_id and passes the parts of its
                        // "a,b" ui_ref address to ManageTreeViewSelection_Helper with true.
                        deliverable_row.subtask_id = row_Saved.id;
                        ManageTreeViewSelection_Helper(deliverable_row.ui_ref.Split(','), treeViewDeliverables, true);
                        // Only ad hoc library deliverables are written back to the user library
                        // after their link changes.
                        if (deliverable_row.source == (int)ScopeItemSource.ADHOC_DELIVERABLE_LIB)
                        {
                            _managerClass.User_Data_Manager.SaveAdHocDeliverableInLibrary(deliverable_row);
                        }


                    }
                    else
                    {
                        // When the placeholder is chosen, any deliverable linked now is released
                        // in the same way as above, which leaves the subtask with none.
                        GaldaLor.eSOW.Schema.wbs.deliverableRow[] old_del_rows = row_Saved.GetdeliverableRows();

                        if (old_del_rows.Length > 0)
                        {
                            old_del_rows[0].subtask_id = "";
                            ManageTreeViewSelection_Helper(old_del_rows[0].ui_ref.Split(','), treeViewDeliverables, false);
                            if (old_del_rows[0].source == (int)ScopeItemSource.ADHOC_DELIVERABLE_LIB)
                            {
                                _managerClass.User_Data_Manager.SaveAdHocDeliverableInLibrary(old_del_rows[0]);
                            }
                            _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(old_del_rows[0].id, (ScopeItemSource)old_del_rows[0].source,false,_managerClass.Project_Scope_Manager .SUBTASK_CALLER,string.Empty,false,string.Empty);
                        }

                    }
                    
                    //Managing Subtask

                    if (row_Saved.source == Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_NEW) || row_Saved.source == Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_LIB))
                    {

                        // Only new or library ad hoc subtasks take the category and library
                        // settings; WBS-sourced rows keep their group and task fields. With a
                        // category chosen, task_index comes from the selected row's task_index
                        // column, and an empty value gives -1. task_name is the text after the
                        // first colon, trimmed: "T2: Design" gives "Design" and "A:B:C" gives "B".
                        // Text without a colon leaves task_name unchanged.
                        if (cmbCategory.SelectedValue.ToString() != "-1")
                        {
                            row_Saved.group = cmbCategory.Text;
                            row_Saved.task_Id = cmbCategory.SelectedValue.ToString();
                            string taskIdentifierValue = ((DataRowView)(cmbCategory.SelectedItem)).Row[_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName].ToString();
                            row_Saved.task_index = -1; //Used for updating zero_level_text tasks only
                            if (taskIdentifierValue != "")
                            {
                                row_Saved.task_index = Convert.ToInt32(taskIdentifierValue);
                            }
                            if (cmbCategory.Text != string.Empty)
                            {
                                string[] taskCatergoryData = cmbCategory.Text.Split(':');
                                if (taskCatergoryData.Length > 1)
                                    row_Saved.task_name = taskCatergoryData[1].Trim();
                            }
                        }
                        else
                        {
                            // With no category the row joins group "ADHOC" with task_index -1.
                            // Task reordering then skips it, and the duplicate-name check counts
                            // it.
                            row_Saved.group = "ADHOC";
                            row_Saved.task_Id = "-1";
                            row_Saved.task_name = "";
                            row_Saved.task_index = -1; //Used for updating zero_level_text tasks only
                        
                        }
                        // A checked library box makes the row ADHOC_SUBTASK_LIB and keeps its
                        // ui_ref. An unchecked box clears ui_ref and sets ADHOC_SUBTASK_NEW, even
                        // for a row that was a library subtask before.
                        if (chkSaveInLib.Checked)
                        {
                            row_Saved.source = Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_LIB);
                            string[] _nodeAddresses = row_Saved.ui_ref.Split(',');
                            int _uiInitialIndex = _managerClass.User_Data_Manager.AdHocLibrarySubTaskDS.Rows.Count -1;
                            
                        }
                        else
                        {
                            row_Saved.ui_ref = "";
                            row_Saved.source = Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_NEW);
                        }
                    }
                    // With no resource type selected the row stores "-1", the same placeholder
                    // used elsewhere.
                    if (cmbResourceType.SelectedValue != null)
                    {
                        row_Saved.resource_type = cmbResourceType.SelectedValue.ToString();
                    }
                    else
                    {
                        row_Saved.resource_type = "-1";
                    }

                    row_Saved.name = txtName.Text;
                    row_Saved.uom = txtUom.Text;
                    row_Saved.loe_variables = txtVariables.Text;
                    
                    // Empty hours or multiplier become 0. Text that is not a number throws a
                    // FormatException under the current culture and ends the save in the catch,
                    // after any deliverable links above have already changed.
                    if (txtConstantHours.Text != "")
                    {
                        row_Saved.loe_constant_hours = Convert.ToDouble(txtConstantHours.Text);
                    }
                    else
                    {
                        row_Saved.loe_constant_hours = Convert.ToDouble("0.0");
                      }
                    
                    
                    row_Saved.bu = txtBu.Text;
                    row_Saved.practice = txtPractice.Text;
                    // The short and long descriptions are stored as each editor's BodyHtml passed
                    // through Common.AddCData.
                    row_Saved.desc_short = Common.AddCData(rtfShortDesc.BodyHtml);
 
                    // Zero-level text and header rows have no separate long description, so the
                    // short one is copied into it.
                    if (row_Saved.source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_TEXT) || row_Saved.source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_HEADER)) //(zero_level_header)
                    {
                        row_Saved.desc_long = row_Saved.desc_short;
                    }
                    else
                    {
                        row_Saved.desc_long = Common.AddCData(rtfLongDesc.BodyHtml);
                    }
                    
                    if (txtMultiplier.Text != "")
                    {
                        row_Saved.multiplier = Convert.ToDouble(txtMultiplier.Text);
                    }
                    else
                    {
                        row_Saved.multiplier = Convert.ToDouble("0.0");

                    }
               
                    // The total is constant hours times the multiplier: 8 hours at 1.5 gives 12,
                    // and an empty multiplier gives 0.
                    row_Saved.total = Convert.ToDouble(row_Saved.loe_constant_hours) * Convert.ToDouble(row_Saved.multiplier);
                    // txtID takes the row's id, which for a new row is the GUID made above.
                    txtID.Text = row_Saved.id;
                    // A null isZeroLevel defaults to STR_FALSE, so later saves of this row run
                    // ValidateChildren.
                    if (row_Saved.IsisZeroLevelNull())
                    {
                        row_Saved.isZeroLevel = STR_FALSE;
                    }
                    
                    // The row is complete at this point; the scope manager receives it only after
                    // every field above has been set.
                    _managerClass.Project_Scope_Manager.SaveSubTask(row_Saved);
                    
                    

                    
                   //Populating Tree Again
                  if (chkSaveInLib.Checked)
                    {                       
                       // The subtask tree and the ad hoc library list are rebuilt only when the
                       // row went to the library.
                       PopulateTasksTreeView();
                    BindAdHocLibrarySubTasks();
                    ExpandWbsTree();

                   }

                    
                    
                    // The editor returns to new-ad-hoc-subtask layout with cleared inputs, and
                    // then both grids are rebound from the tables.
                    ManageComponenetDisplay(ScopeItemSource.ADHOC_SUBTASK_NEW);
                    ClearInputFields();

                    //Finally binding all the datasets for resolving any confilicts if any.
                    BindWbsGrid();

                    BindDeliverablesGrid();
                    // This rebuilds cmbAdhocDel from unlinked library deliverables and enables it
                    // only when the list has rows.
                    if (StandAloneAdHocDeliverables())
                    {
                        cmbAdhocDel.Enabled = true;
                        cmbAdhocDel.SelectedIndex = 0;
                    }
                    else

                        cmbAdhocDel.Enabled = false;

                    // Add mode stays on after a save, so the next save runs the duplicate-name
                    // check again.
                    isAddNewClicked = true;
                    RemoveControlsForWbsTaskAndAdhocSubTask();
                }

            }

            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
               
            }

        }


        /// <summary>
        /// Shows the ad hoc subtask combo in place of the WBS one and relabels it. The WBS method
        /// below does the reverse, so only one of the two combos is visible at a time.
        /// </summary>
        private void AdHocDeliverableRelatedFields()
        {
            try
            {

                cmbWBSSubTask.Visible = false;
                cmbAdhocSubTask.Visible = true;
                lblSubTask.Text = "AdHoc SubTask";
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void WbsDeliverableRelatedFields()
        {
            try
            {

                cmbWBSSubTask.Visible = true;
                cmbAdhocSubTask.Visible = false;
                lblSubTask.Text = "SubTask";
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Removes every selected grid record from the scope. Ids are gathered first, so
        /// RemoveItemFromScope runs over a fixed list rather than over the live selection. Records
        /// with a null id are skipped. Afterwards the first selected record is selected again and
        /// loaded into the editor. Errors are logged only.
        /// </summary>
        private void toolRemove_Click(object sender, System.EventArgs e)
        {
            try
            {
                object objId = null;
                string str_id = "";
                SelectedRecord _selectedItem = null;
                SelectedRecord _singelSelectedItem = null;
                System.Collections.Generic.List<string> selectedIdCollection= new System.Collections.Generic.List<string>();
                for(int i = 0 ;i < grdWbsTask.Table.SelectedRecords.Count;i++)
                {
                
                    _selectedItem = grdWbsTask.Table.SelectedRecords[i];
                   
                    if (null == _singelSelectedItem)
                        _singelSelectedItem = _selectedItem;
                    grdWbsTask.Table.DisplayElements.IndexOf(_selectedItem.Record);
                    objId = _selectedItem.Record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName);
                    int _source = Convert.ToInt32(_selectedItem.Record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.sourceColumn.ColumnName));
                    
                    if (objId != null)
                    {
                        str_id = objId.ToString();
                       selectedIdCollection.Add(str_id);
                    }
                }
                foreach(string id in selectedIdCollection)
                {
                    RemoveItemFromScope(id);
                }
             
                if( null !=_singelSelectedItem)
                {
                    _singelSelectedItem.Record.SetSelected(true);
                   PoulateSelectedRecordInRightSection(grdWbsTask);
                }
                
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Loads the first selected record of the given grid into the editor; with no selection or
        /// a null source it does nothing. Subtask and zero-level sources read the id from the
        /// scopeSubTasks id column, and any other source is treated as a deliverable and read
        /// through the scopeDeliverables id column. Each branch switches the layout, clears the
        /// fields and then binds, so stale values never survive the switch.
        /// </summary>
        private void PoulateSelectedRecordInRightSection(GridGroupingControl grid)
        {
            try
            {
                int _source = 0;
                if(grid.Table .SelectedRecords .Count == 0)
                    return;

                Record _currentRecord = grid.Table.SelectedRecords[0].Record;
                object objSource = _currentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.sourceColumn.ColumnName);
                if (objSource == null)
                    return;
                
                _source = Convert.ToInt32(objSource.ToString());
               //Displaying right section appropriately
               grdWbsTask.Table.CurrentRecord = _currentRecord;
               
                if (_source == Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_LIB) || _source == Convert.ToInt32(ScopeItemSource.WBS_SUBTASK_LCL) || _source == Convert.ToInt32(ScopeItemSource.ADHOC_SUBTASK_NEW))
                {
                    
                    string _id = _currentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString();
                                        ManageComponenetDisplay((ScopeItemSource)_source);
                    ClearInputFields();
                    BindInformation(_id, (ScopeItemSource)_source);
                }
                else if (_source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_TEXT) || _source == Convert.ToInt32(ScopeItemSource.ZERO_LEVEL_HEADER))
                {
                    string _id = _currentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString();
                    ManageComponenetDisplay((ScopeItemSource)_source);
                    ClearInputFields();
                    BindInformation(_id, (ScopeItemSource)_source);
                }
                else if (_source == Convert.ToInt32(ScopeItemSource.WBS_SUBTASK_LVL_TEXT))
                {
                    string _id = _currentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString();
                    ManageComponenetDisplay((ScopeItemSource)_source);
                    ClearInputFields();
                    BindInformation(_id, (ScopeItemSource)_source);
                }
                else
                {
                    string _id = _currentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName).ToString();
                    ManageComponenetDisplay((ScopeItemSource)_source);
                    ClearInputFields();
                    BindInformation(_id, (ScopeItemSource)_source);
                }
            }
            catch (Exception ex)
            {
                 gen.WriteExceptionLog(ex);
            }   
        }
         
        /// <summary>
        /// Turns on add mode, switches to the subtask tab and resets the editor. It then rebuilds
        /// the ad hoc deliverable list; the combo is enabled with index 0 selected when the list
        /// was built, and disabled otherwise.
        /// </summary>
        private void addAdhocSubTask_Click(object sender, System.EventArgs e)
        {
            try
            {
                
                   isAddNewClicked = true;
                if (tbProjectScope.SelectedTab != tabWbsTask)
                {
                    tbProjectScope.SelectedTab = tabWbsTask;
                }
                
                ManageComponenetDisplay( ScopeItemSource.ADHOC_SUBTASK_NEW);
                ClearInputFields();
                if (StandAloneAdHocDeliverables())
                {
                    cmbAdhocDel.Enabled = true;
                    cmbAdhocDel.SelectedIndex = 0;
                }
                else
                {
                    cmbAdhocDel.Enabled = false;
                }
            }
            catch (Exception ex)
            {
              gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Lists the ad hoc library deliverables that belong to no subtask. It inserts a
        /// "--Select--" row (id "-1", subtask_id "-1") at the top of the table returned by
        /// GetDeliverableTable, copies that table, and removes from the copy every row whose
        /// subtask_id is neither "-1" nor empty. With D1 ("-1"), D2 ("S1") and D3 (""), the
        /// placeholder, D1 and D3 remain. The result is bound to cmbAdhocDel, and the method returns true when any row
        /// is left, the placeholder included.
        /// </summary>
        private bool StandAloneAdHocDeliverables()
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable _oldAdHocTable;
                _oldAdHocTable = _managerClass.Wbs_Manager.GetDeliverableTable(ScopeItemSource.ADHOC_DELIVERABLE_LIB);

                GaldaLor.eSOW.Schema.wbs.deliverableRow _adHocRow = _oldAdHocTable.NewdeliverableRow();
                _adHocRow.name = "--Select--";
                _adHocRow.id = "-1";
                _adHocRow.subtask_id = "-1";
                _oldAdHocTable.Rows.InsertAt(_adHocRow, 0);

                GaldaLor.eSOW.Schema.wbs.deliverableDataTable _newAdHocTable = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_oldAdHocTable.Copy();
                foreach (GaldaLor.eSOW.Schema.wbs.deliverableRow _dritem in _oldAdHocTable.Rows)
                {
                    if (_dritem.subtask_id != "-1" && _dritem.subtask_id != string.Empty)
                    {
                        // Rows.Find searches by primary key, which DataTable.Copy carries over
                        // from the source table's schema.
                        GaldaLor.eSOW.Schema.wbs.deliverableRow dr = (GaldaLor.eSOW.Schema.wbs.deliverableRow)_newAdHocTable.Rows.Find(_dritem.id);
                        if (dr != null)
                        {
                            _newAdHocTable.Rows.Remove(dr);
                            _newAdHocTable.AcceptChanges();
                        }
                    }
                }
                if (_newAdHocTable != null && _newAdHocTable.Count > 0)
                {
                    _oldAdHocTable = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_newAdHocTable.Copy();
                    _oldAdHocTable.AcceptChanges();
                    cmbAdhocDel.DataSource = _oldAdHocTable;
                    cmbAdhocDel.DisplayMember = "name";
                    cmbAdhocDel.ValueMember = "id";
                    if (_oldAdHocTable.Count > 0)
                        return true;
                    else
                        return false;

                }
                return false;
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }
        /// <summary>
        /// Turns on add mode, switches to the deliverables tab and resets the editor for a new ad
        /// hoc deliverable. It enables the subtask combo when its list was built and otherwise
        /// leaves the combo's Enabled state unchanged.
        /// </summary>
        private void addAdhocDeliverable_Click(object sender, System.EventArgs e)
        {
            try
            {

                isAddNewClicked = true;
                if (tbProjectScope.SelectedTab != tabDeliverables)
                {
                    tbProjectScope.SelectedTab = tabDeliverables;
                }
                ManageComponenetDisplay(ScopeItemSource.ADHOC_DELIVERABLE_NEW);
                ClearInputFields();
                if (StandAloneAdhocSubTask())
                {
                    cmbAdhocSubTask.Enabled = true;
                }
                
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Lists the ad hoc library subtasks that hold no library deliverable. A "--Select--" row
        /// with id "-1" goes to index 0, then every subtask named by a deliverable's subtask_id is
        /// removed from the table that GetSubTaskTable returned. With S1 and S2, and D1 linked to
        /// S1, the list becomes "--Select--" and S2. The result binds cmbAdhocSubTask, and the
        /// method returns true whenever rows remain.
        /// </summary>
        public bool StandAloneAdhocSubTask()
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable _oldAdHocTable;
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable _oldAdHocSubTask;
                _oldAdHocTable = _managerClass.Wbs_Manager.GetDeliverableTable(ScopeItemSource.ADHOC_DELIVERABLE_LIB);
                _oldAdHocSubTask = _managerClass.Wbs_Manager.GetSubTaskTable(ScopeItemSource.ADHOC_SUBTASK_LIB);

                GaldaLor.eSOW.Schema.wbs.subtaskRow _adHocSubTaskRow = _oldAdHocSubTask.NewsubtaskRow();
                _adHocSubTaskRow.name = "--Select--";
                _adHocSubTaskRow.id = "-1";
                _oldAdHocSubTask.Rows.InsertAt(_adHocSubTaskRow, 0);
                foreach (GaldaLor.eSOW.Schema.wbs.deliverableRow _dritem in _oldAdHocTable.Rows)
                {
                    if (_dritem.subtask_id != "-1" &&
                        _dritem.subtask_id != string.Empty
                        && _oldAdHocSubTask.FindByid(_dritem.subtask_id) != null)
                    {
                        _oldAdHocSubTask.Rows.Remove(_oldAdHocSubTask.FindByid(_dritem.subtask_id));
                        _oldAdHocSubTask.AcceptChanges();

                    }

                }
                if (_oldAdHocSubTask != null && _oldAdHocSubTask.Count > 0)
                {
                    cmbAdhocSubTask.DataSource = _oldAdHocSubTask;
                    cmbAdhocSubTask.DisplayMember = "name";
                    cmbAdhocSubTask.ValueMember = "id";
                    if (_oldAdHocSubTask.Count > 0)
                        return true;
                    else
                        return false;

                }
                return false;
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        private void upArrow_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
        }
        
        /// <summary>
        /// Without a current record in grdWbsTask the whole current task group moves; otherwise the
        /// current subtask moves. SetScroll then adjusts the grid's scroll position.
        /// </summary>
        private void upArrow_Click(object sender, System.EventArgs e)
        {
            try
            {
                
                if (grdWbsTask.Table.CurrentRecord == null) //manage up and down for tasks in the grid
                {
                    ManageUPnDownfunctionalityForTask("up");
                }
                else
                {
                    ManageUpFunctionalityForSubTask();
                }

                SetScroll("up", grdWbsTask );
            }
            catch (Exception ex)
            {
               gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Swaps the current task group with its nearest neighbour by task_index; any action other
        /// than "up" moves it down. Groups named "ADHOC", in any letter case, never move, and when
        /// no neighbour exists nothing changes.
        /// </summary>
        private void ManageUPnDownfunctionalityForTask(string action)
        {
            try
            {
                if (currentGroup == null)
                    return;
                string groupName = currentGroup.Category.ToString();
                if (groupName.ToUpper() == "ADHOC")
                    return;
                // Single quotes are doubled for the DataTable filter, so a group O'Neil becomes
                // 'O''Neil'.
                string filter = "group='" + groupName.Replace("'", "''") + "'";
                GaldaLor.eSOW.Schema.wbs.subtaskRow[] currall_rows =
                    (GaldaLor.eSOW.Schema.wbs.subtaskRow[])_managerClass.Project_Scope_Manager.scopeSubTasks.Select(filter);
                if (currall_rows.Length == 0)
                    return;
                // The group's position is taken from its first row, so every row in a group is
                // expected to share one task_index.
                int currentIndex = currall_rows[0].task_index; //setting currentindex for toggling purpose.
                int otherIndex = -1; //index used in toggling.
                //creating copy to look for toggling partner : 
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable subtask =
                    (GaldaLor.eSOW.Schema.wbs.subtaskDataTable)_managerClass.Project_Scope_Manager.scopeSubTasks.Copy();
                // The sort and filter go on a copy's DefaultView, which leaves the live table's
                // DefaultView untouched.
                DataView dvCopy = subtask.DefaultView;
                dvCopy.RowFilter = "";
                dvCopy.Sort = "";
                if (action == "up")
                {
                    // Up looks for the largest index below the current one and down for the
                    // smallest above it, skipping -1. With group A at 3 and group B at 2, moving A
                    // up gives A 2 and B 3.
                    dvCopy.Sort = "task_index desc";
                    dvCopy.RowFilter = "task_index <" + currentIndex + " and task_index>-1 "; //task_index>-1 leaves out adhoc tasks
                }

                else
                {
                    dvCopy.Sort = "task_index asc";
                    dvCopy.RowFilter = "task_index >" + currentIndex + " and task_index>-1 ";
                }

                if (dvCopy.Count > 0) //Means there is a toggling partner.
                {
                    // The partner rows are selected before the current group is renumbered.
                    // Selecting them afterwards would also pick up the current group's rows, which
                    // by then carry the same index.
                    otherIndex = ((GaldaLor.eSOW.Schema.wbs.subtaskRow)dvCopy[0].Row).task_index;
                    //pull out the rows with that index in the currTable : 
                    GaldaLor.eSOW.Schema.wbs.subtaskRow[] other_rows =
                       (GaldaLor.eSOW.Schema.wbs.subtaskRow[])_managerClass.Project_Scope_Manager.scopeSubTasks.Select("task_index=" + otherIndex);

                    //Change their index in the currTable 
                    foreach (GaldaLor.eSOW.Schema.wbs.subtaskRow row in currall_rows)
                    {
                        row.task_index = otherIndex;
                    }

                    foreach (GaldaLor.eSOW.Schema.wbs.subtaskRow row in other_rows)
                    {
                        row.task_index = currentIndex;
                    }

                    //Then bind the grid again.
                    BindWbsGrid();

                    //Retain selection.
                    for (int i = 0; i <= grdWbsTask.Table.Records.Count - 1; i++)
                    {
                        // After the rebind, every record in the moved group is selected again so
                        // that the next arrow click acts on the same group.
                        if (grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString() == groupName)
                        {
                            grdWbsTask.Table.Records[i].SetSelected(true);
                        }

                    }

                }
            }
            catch (Exception ex)
            {
               // Errors are logged here and not rethrown, so a failed move leaves the grid as it
               // is.
               gen.WriteExceptionLog(ex, false);
            }
        }
    }
}
