/*
 * Handles the scope-building screen: library items from the WBS and deliverable trees are dropped
 * into the task and deliverable grids, entry fields are checked, ad-hoc items are removed from the
 * library, the trees are searched, the scope is reset, the layout follows resizes and help topics
 * are attached. A drag begins at the tree's ItemDrag. While it passes over the task grid,
 * grdWbsTask_DragOver records the hovered group in the static dragColName. On the drop, the
 * handler reads the TreviewAttributes held in the tree's SelectedNode.Tag rather than the drag
 * data, hands it to the scope manager and rebinds the grids. The data tables reached through
 * _managerClass are the shared state behind the trees, grids and input fields, and every change
 * goes through that manager. Event handlers log any exception through gen.WriteExceptionLog, while
 * helper methods rethrow it to the handler that called them.
 */
using System;
using System.Data;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Grouping;
using Syncfusion.Windows.Forms.Tools;
using Library = GaldaLor.eSOW.Library;
using Manager = GaldaLor.eSOW.Manager;
using Schema = GaldaLor.eSOW.Schema;
using Entity = GaldaLor.eSOW.Entity;

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : UserControl
    {
        #region Properties

        /// <summary>
        /// gets or sets drag column name
        /// </summary>
        private static string dragColName = "";


        #endregion Properties

        /// <summary>
        /// This event triggers when user drags a record from WBS Tree View and drops to grid. Check sub task into the 
        /// scope and selects category if defined in treeview.
        /// </summary>
        /// <param name="sender">grid tree view</param>
        /// <param name="e">drag event arguments</param>
        private void grdWbsTask_DragDrop(object sender, DragEventArgs e)
        {
            // Any failure in the drop, such as having no selected tree node or a Tag that is not a
            // TreviewAttributes, is caught below and logged, so the drop simply has no effect.
            try
            {
                string taskId = string.Empty, taskIndex = string.Empty;
                // Earlier highlights, including the group that grdWbsTask_DragOver selected while
                // hovering, are cleared so that only the dropped item ends up selected.
                grdWbsTask.Table.SelectedRecords.Clear();
                Record record = null;

                // The handler is detached while the node is checked in code and reattached
                // straight after, so treeViewWbs_AfterInteractiveChecks never handles this check
                // on top of the work the drop does itself.
                treeViewWbs.AfterInteractiveChecks -= treeViewWbs_AfterInteractiveChecks;

                string catname = "";
                TreeNodeAdv node = treeViewWbs.SelectedNode;
                try { node.Checked = true; }
                finally { treeViewWbs.AfterInteractiveChecks += treeViewWbs_AfterInteractiveChecks; }
                // The node was just set to checked, so this value is true unless the tree refused
                // the change, and it is what decides whether the item is added below.
                bool isChecked = node.Checked;

                // Control.MousePosition is in screen coordinates, so it is converted to the table
                // control's client space to find which row, if any, lies under the drop point.
                Point pt = this.grdWbsTask.TableControl.PointToClient(Control.MousePosition);
                if (grdWbsTask.TableControl.ClientRectangle.Contains(pt))
                {
                    Element element = this.grdWbsTask.TableControl.PointToNestedDisplayElement(pt);
                    if (element != null)
                    {
                        // The category, task id and task index are taken from the record under the
                        // cursor, so an item dropped onto a row joins that row's group and
                        // position.
                        record = element.GetRecord();
                        if (record != null)
                        {
                            catname = (record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName)).ToString();

                            taskId = (record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_IdColumn.ColumnName)).ToString().Trim();
                            taskIndex = (record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName)).ToString().Trim();
                        }
                    }
                }
                else if (dragColName != "")
                {
                    catname = dragColName;
                }
                dragColName = "";
                Manager.TreviewAttributes treeViewAttr = (Manager.TreviewAttributes)node.Tag;

                // The id and source come from the tree node's tag, not from the grid record. The
                // grid record only supplies the category and position.
                ManageScopeSubTaskGrid(treeViewAttr.id, treeViewAttr.ItemSource, isChecked, _managerClass.Project_Scope_Manager.SUBTASK_CALLER, "", false);

                if (isChecked)
                {
                    // The detail panel is switched to the item's source, emptied and then refilled
                    // for this id, so stale values from a previous selection are not left behind.
                    ManageComponenetDisplay(treeViewAttr.ItemSource);
                    ClearInputFields();
                    BindInformation(treeViewAttr.id, treeViewAttr.ItemSource);

                    // The group, task id and index are written and saved at once only when the
                    // subtask is already in scopeSubTasks (looked up by primary key), a category
                    // was found and the item comes from the C_WBS source. Items from other sources
                    // keep whatever group the manager assigned.
                    if (_managerClass.Project_Scope_Manager.scopeSubTasks.Rows.Contains(treeViewAttr.id) && catname != string.Empty && treeViewAttr.ItemSource == Library.Enumerations.ScopeItemSource.C_WBS)
                    {
                        //Save group related properties to the scope on instant, dont wait for Save button to be clicked later
                        _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(treeViewAttr.id).group = catname.Trim();
                        _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(treeViewAttr.id).task_Id = taskId;
                        if (taskIndex != string.Empty)
                            _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(treeViewAttr.id).task_index = Convert.ToInt32(taskIndex);
                        _managerClass.Project_Scope_Manager.SaveSubTask(_managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(treeViewAttr.id));
                        // BindWbsGrid rebuilds the grid records and drops the selection, so the
                        // loop below looks for the record whose id column matches the dropped id
                        // and selects it again.
                        BindWbsGrid();
                        for (int cnt = 0; cnt <= grdWbsTask.Table.Records.Count - 1; cnt++)
                        {
                            if (grdWbsTask.Table.Records[cnt].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString() == treeViewAttr.id)
                            {
                                grdWbsTask.Table.Records[cnt].SetSelected(true);
                            }
                        }
                    }

                    // The category combo is rebound before its text is set, so the dropped
                    // category is shown against the refreshed list.
                    BindWbsCategory();
                    cmbCategory.Text = catname;
                }
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }
        
        /// <summary>
        /// This event triggers when user drags a record from Deliverables Tree View and drops to grid. Check sub task into the 
        /// scope and selects category if defined in treeview.
        /// </summary>
        /// <param name="sender">grid tree view</param>
        /// <param name="e">drag event arguments</param>
        private void grdDeliverables_DragDrop(object sender, DragEventArgs e)
        {
            try
            {
                // The dropped item is found through the tree's SelectedNode, not through e.Data.
                // Drag data is never read by this handler.
                TreeNodeAdv node = treeViewDeliverables.SelectedNode;

                // As in the WBS drop, the interactive-check handler is detached while the node is
                // checked in code, so the tree's own check handling does not run again for this
                // drop.
                treeViewDeliverables.AfterInteractiveChecks -= treeViewDeliverables_AfterInteractiveChecks;

                // The category stays empty here, so deliverables are added without a group.
                string catname = string.Empty;
                List<string> lDelId = new List<string>();
                try { node.Checked = true; }
                finally { treeViewDeliverables.AfterInteractiveChecks += treeViewDeliverables_AfterInteractiveChecks; }
                bool isChecked = node.Checked;

                Manager.TreviewAttributes treeViewAttr = (Manager.TreviewAttributes)node.Tag;

                // The manager returns the list of deliverable ids it touched, and
                // ManageTreeViewSelection uses that list afterwards to bring the tree's check
                // marks in line with the scope.
                lDelId = _managerClass.Project_Scope_Manager.ManageScopeDeliverableGrid(treeViewAttr.id, treeViewAttr.ItemSource, isChecked, _managerClass.Project_Scope_Manager.DELIVERABLE_CALLER, catname, false, node.Text);

                // Both grids are rebound after the manager call, so the task grid also shows any
                // change that adding the deliverable made to the scope.
                BindDeliverablesGrid();
                BindWbsGrid();
                ManageTreeViewSelection(treeViewAttr, lDelId, isChecked);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }
        }

        /// <summary>
        /// This event simply sets the dragdrop effect
        /// </summary>
        /// <param name="sender">Grid Deliverables</param>
        /// <param name="e">Dragdrop Event Details</param>
        private void grdDeliverables_DragEnter(object sender, DragEventArgs e)
        {
            try
            {
                // Windows Forms only raises DragDrop on this grid when DragEnter sets an effect
                // other than None. Move is the effect that treeViewDeliverables_ItemDrag allows.
                e.Effect = DragDropEffects.Move;
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }
        }

        /// <summary>
        /// This event start the drag drop effect for the deliverables
        /// </summary>
        /// <param name="sender">Deliverable Treeview</param>
        /// <param name="e">Tree Node before Dragdrop</param>
        private void treeViewDeliverables_ItemDrag(object sender, ItemDragEventArgs e)
        {
            // DoDragDrop is called on the user control with the tree item as data, and only Move
            // is allowed. The drop handlers then work from the tree's selected node.
            try
            {
                //Set the drag node and initiate the DragDrop
                DoDragDrop(e.Item, DragDropEffects.Move);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }
        }

        /// <summary>
        /// Left empty, so dragging over the deliverables tree itself leaves the drop effect
        /// unchanged.
        /// </summary>
        private void treeViewDeliverables_DragEnter(object sender, DragEventArgs e)
        {

        }

        /// <summary>
        /// This event triggers when user drags a record is being dragged with in the grid and stores column name before it is dropped.
        /// </summary>
        /// <param name="sender">grid tree view</param>
        /// <param name="e">drag event arguments</param>
        private void grdWbsTask_DragOver(object sender, DragEventArgs e)
        {
            try
            {
                // The tree's selected node tells which kind of item is being dragged, and only
                // C_WBS items get the group preview below.
                TreeNodeAdv selectedNode = treeViewWbs.SelectedNode;
                Manager.TreviewAttributes treeViewAttr = (Manager.TreviewAttributes)selectedNode.Tag;

                // Each DragOver event finds the record under the cursor, reading the cursor from
                // the grid's point of view.
                Point pt = grdWbsTask.TableControl.PointToClient(Cursor.Position);
                Element ele = this.grdWbsTask.TableControl.PointToNestedDisplayElement(pt);
                if (ele != null)
                {
                    Record r = ele.GetRecord();
                    Convert.ToInt32(r.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.sourceColumn.ColumnName));
                    string col = (r.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName)).ToString();
                    // The enum values are compared as integers. An empty group name means there is
                    // no group to preview.
                    if (col != string.Empty && Convert.ToInt32(treeViewAttr.ItemSource) == Convert.ToInt32(Library.Enumerations.ScopeItemSource.C_WBS))
                    {
                        grdWbsTask.Table.SelectedRecords.Clear();
                        // Storing the hovered group lets a drop that ends outside the grid rows
                        // still take this category in grdWbsTask_DragDrop.
                        dragColName = col;
                        // Every record in the hovered group is selected, not just the one under
                        // the cursor, to show the group the item will join.
                        for (int cnt = 0; cnt <= grdWbsTask.Table.Records.Count - 1; cnt++)
                        {

                            if (grdWbsTask.Table.Records[cnt].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString() == col)
                            {
                                grdWbsTask.Table.Records[cnt].SetSelected(true);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }
        }

        /// <summary>
        /// This event triggers when the grid queries the style of a cell.
        /// </summary>
        /// <param name="sender">task grid</param>
        /// <param name="e">cell style event arguments</param>
        private void grdWbsTask_QueryCellStyleInfo(object sender, GridTableCellStyleInfoEventArgs e)
        {
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void txtVariables_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Key filtering for this box is left to gen.AllowOnlyAlphabets. Any exception is
                // logged, so typing never raises an error dialog.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void txtUom_KeyPress(object sender, KeyPressEventArgs e)
        {

        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void txtBu_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Same filtering as the other alphabet-only boxes, through gen.AllowOnlyAlphabets.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void txtPractice_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Same filtering as the other alphabet-only boxes, through gen.AllowOnlyAlphabets.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void rtfShortDesc_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // The short description box uses the same gen.AllowOnlyAlphabets filter as the
                // plain text boxes.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void rtfLongDesc_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // The long description box uses the same gen.AllowOnlyAlphabets filter as the
                // plain text boxes.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// This checks the key press event of the text box
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key press event Details</param>
        private void txtDeliverableName_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // The deliverable name goes through gen.AllowOnlyAlphabets as well, on top of the
                // empty check made when the box is validated.
                gen.AllowOnlyAlphabets(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        #region Validations

        /// <summary>
        /// This checks validations of the text box
        /// </summary>
        /// <param name="control">Specified control</param>
        /// <param name="errorProvider">Specified error provider</param>
        /// <param name="e">Cancel Event Details</param>
        private void ValidateUserInputs(Control control, ErrorProvider errorProvider, CancelEventArgs e)
        {
            // Shared by the _Validating handlers. Setting e.Cancel to true keeps focus in the
            // control until it has a value. The matching _Validated handler, which Windows Forms
            // runs only when validation was not cancelled, clears the error icon.
            try
            {
                string errorMessage = "Please provide value";
                //Validation For TextBox
                if (control.GetType() == typeof(TextBox))
                {
                    // Only a completely empty string fails. Whitespace counts as a value.
                    if (((TextBox)control).Text == "")
                    {
                        errorProvider.Icon = GaldaLor.eSOW.Properties.Resources.InfoRed;
                        errorProvider.SetError(control, errorMessage);
                        e.Cancel = true;
                    }
                    else
                    {
                        e.Cancel = false;
                    }
                }
                //Validation For Combobox
                else if (control.GetType() == typeof(ComboBox))
                {
                    // A combo fails only when both its value is "-1" and its text is "--select--"
                    // in any letter case, which matches the placeholder row StandAloneDeliverables
                    // puts at index 0. A null SelectedValue throws here, and the exception goes
                    // back to the calling handler, which logs it.
                    if (((ComboBox)control).SelectedValue.ToString() == "-1" && ((ComboBox)control).Text.ToLower() == "--select--")
                    {
                        errorProvider.Icon = GaldaLor.eSOW.Properties.Resources.InfoRed;
                        errorProvider.SetError(control, errorMessage);
                        e.Cancel = true;
                    }
                    else
                    {
                        e.Cancel = false;
                    }
                }
            }
            catch (Exception ex)
            {
                // The exception is rethrown so that the calling _Validating handler logs it.
                throw ex;
            }

        }

        /// <summary>
        /// This clears any error provider with empty text.
        /// </summary>
        /// <param name="ctrl">Specified Control</param>
        private void ClearErrorProvider(Control ctrl)
        {
            try
            {
                // The control's Tag must hold its ErrorProvider. With no Tag nothing happens, and
                // any other Tag type throws on the cast and is rethrown.
                if (ctrl.Tag != null)
                {
                    ErrorProvider epCtrlError = (ErrorProvider)ctrl.Tag;
                    epCtrlError.SetError(ctrl, string.Empty);
                    // Clear removes every error shown by this provider, not just the one for ctrl.
                    epCtrlError.Clear();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void txtConstantHours_Validated(object sender, EventArgs e)
        {
            try
            {
                // Validated runs only after txtConstantHours_Validating let the value through, so
                // the error icon is removed here.
                epConstantHours.SetError(txtConstantHours, "");
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }


        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Cancel Event Details</param>
        private void txtConstantHours_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                //User Input Validations
                ValidateUserInputs(txtConstantHours, epConstantHours, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Cancel Event Details</param>
        private void txtName_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // A blank name keeps focus in txtName and shows the epName icon.
                ValidateUserInputs(txtName, epName, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void txtName_Validated(object sender, EventArgs e)
        {
            try
            {
                // Runs only when txtName passed validation, so its error is cleared.
                epName.SetError(txtName, "");
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void cmbResourceType_Validated(object sender, EventArgs e)
        {
            try
            {
                // Runs only when a real resource type was chosen, so its error is cleared.
                epResourceType.SetError(cmbResourceType, "");
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Cancel Event Details</param>
        private void cmbResourceType_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // Fails only when the combo shows the "--Select--" placeholder with value "-1".
                ValidateUserInputs(cmbResourceType, epResourceType, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// Left empty, so the short description has no validation step.
        /// </summary>
        private void rtfShortDesc_Validated(object sender, EventArgs e)
        {
        }

        private void rtfShortDesc_Validating(object sender, CancelEventArgs e)
        {
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void cmbAdhocSubTask_Validated(object sender, EventArgs e)
        {
            try
            {
                // Clears the ad-hoc subtask error once a non-placeholder entry was accepted.
                epAdHocSubTask.SetError(cmbAdhocSubTask, "");
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Cancel Event Details</param>
        private void cmbAdhocSubTask_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // Fails only while the ad-hoc subtask combo shows its "-1" placeholder.
                ValidateUserInputs(cmbAdhocSubTask, epAdHocSubTask, e);
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void txtDeliverableName_Validated(object sender, EventArgs e)
        {
            try
            {
                // Clears the deliverable name error once the box holds text.
                epDeliverableName.SetError(txtDeliverableName, "");
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// This validates text box while text change
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Cancel Event Details</param>
        private void txtDeliverableName_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // An empty deliverable name keeps focus in the box and shows epDeliverableName.
                ValidateUserInputs(txtDeliverableName, epDeliverableName, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        #endregion

        #region Deliverables



        /// <summary>
        /// This method sets the search caption
        /// </summary>
        /// <param name="txtbox">Specified control</param>
        private void SetSearchTextCaption(ToolStripTextBox txtbox)
        {
            try
            {
                // Boxes are told apart by control name. Any box other than txtSearch gets the
                // deliverable caption.
                if (txtbox.Name == (txtSearch.Name))
                {
                    // The caption text, with its leading space, is put straight into the box
                    // rather than shown as a watermark.
                    txtbox.Text = " Search Task";
                }
                else
                {
                    txtbox.Text = " Search Deliverable";
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion

        #region Task

        /// <summary>
        /// This is a event and will be fired when user click on the 'Delete from Library' button for AdHoc task
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnAdHocLibDelete_Click(object sender, EventArgs e)
        {
            // The dialog offers only Yes and No, and anything but an explicit No goes ahead with
            // the deletion.
            string promptmessage = " Are you sure you want to delete this record from Library ?";
            DialogResult result = eSOWMessageBox.Show(promptmessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question);

            if (result != DialogResult.No)
            {
                // Nothing is deleted unless an item is loaded in the detail panel (txtID). The
                // subtask is then looked up by that id in the scope table.
                if (txtID.Text != "")
                {
                    try
                    {
                        // This needs a selected record in grdWbsTask. With no selection, indexing
                        // SelectedRecords throws, and the exception is logged below without
                        // deleting anything.
                        GetRecordIndex(grdWbsTask.Table.SelectedRecords[0], grdWbsTask);

                        Schema.wbs.subtaskRow SelectedSubtask = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(txtID.Text);
                        if (SelectedSubtask != null)
                        {
                            string selectedSubtaskName = SelectedSubtask.name;
                            bool isZeroLevelSubtask = false;

                            // isZeroLevel is stored as text and is compared after trimming and
                            // lower-casing with STR_TRUE.
                            if (!SelectedSubtask.IsisZeroLevelNull() && SelectedSubtask.isZeroLevel.Trim().ToLower() == STR_TRUE)
                            {
                                // Zero-level subtasks from the ZLT or VZLT sources are handed to
                                // RemoveZLTFromLibrary, and the handler stops there. None of the
                                // tree, grid or list cleanup below runs for them.
                                if (SelectedSubtask.source == Convert.ToInt32(Library.Enumerations.ScopeItemSource.ZLT) || SelectedSubtask.source == Convert.ToInt32(Library.Enumerations.ScopeItemSource.VZLT))
                                {
                                    isZeroLevelSubtask = true;
                                    this.RemoveZLTFromLibrary(SelectedSubtask);
                                    return;
                                }
                            }

                            int source = SelectedSubtask.source;
                            string id = string.Empty;
                            if (txtID.Text == string.Empty)
                            {
                                id = SelectedSubtask.id.ToString();
                            }
                            else
                            {
                                id = txtID.Text;
                            }

                            // ui_ref holds the related ids as one comma-separated string. For
                            // example, "D1,D2" splits into "D1" and "D2", which are then unchecked
                            // in treeViewWbs. Split does not trim, so "D1, D2" would give " D2"
                            // with its leading space.
                            string deliverable = SelectedSubtask.ui_ref;
                            string[] deliverableIds = deliverable.Split(',');

                            ManageTreeViewSelection_Helper(deliverableIds, treeViewWbs, false);

                            // Same call as a drop but with checked false, which takes the subtask
                            // out of the scope. The last argument is true here, while the drop
                            // handler passes false.
                            ManageScopeSubTaskGrid(id, (Library.Enumerations.ScopeItemSource)source, false, _managerClass.Project_Scope_Manager.SUBTASK_CALLER, string.Empty, true);

                            // The interactive-check handler is detached while the tree is rebuilt,
                            // so recreating checked nodes does not fire it, and it is reattached
                            // once population ends.
                            treeViewWbs.AfterInteractiveChecks -= treeViewWbs_AfterInteractiveChecks;
                            if (isZeroLevelSubtask)
                            {
                                PopulateTasksTreeView();
                            }
                            else
                            {
                                PopulateAdhockSubTaskTreeView();
                            }

                            treeViewWbs.AfterInteractiveChecks += treeViewWbs_AfterInteractiveChecks;
                            ClearInputFields();

                            // The library copy is matched by name among C_WBS rows, not by id.
                            // Only the first match is removed, so other rows with the same name
                            // stay in the list.
                            Schema.wbs.subtaskDataTable data = _managerClass.Wbs_Manager.AdHocSubTaskDT;
                            for (int cnt = 0; cnt < data.Rows.Count; cnt++)
                            {
                                if (data[cnt].source == Convert.ToInt32(Library.Enumerations.ScopeItemSource.C_WBS) && data[cnt].name == selectedSubtaskName)
                                {
                                    // Delete followed by AcceptChanges removes the row from the
                                    // table outright instead of leaving it marked as deleted, and
                                    // break stops the loop before the shifted indexes are read
                                    // again.
                                    data.Rows[cnt].Delete();
                                    data.AcceptChanges();
                                    break;
                                }
                            }

                            // The stand-alone ad-hoc deliverable combo is enabled and reset to its
                            // first entry only when StandAloneAdHocDeliverables reports that there
                            // are entries. Otherwise it is disabled.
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
                    }
                    catch (Exception ex)
                    {
                        gen.WriteExceptionLog(ex);
                    }
                }
            }
        }

        /// <summary>
        /// This is a event and will be fired when user click on the 'Delete from Library' button for AdHoc deliverable
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnAdHocDelLibDelete_Click(object sender, EventArgs e)
        {
            // As with task deletion, only an explicit No cancels.
            string promptmessage = " Are you sure you want to delete this record from Library ?";
            DialogResult result = eSOWMessageBox.Show(promptmessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question);

            if (result != DialogResult.No)
            {
                try
                {
                    // A deliverable id in the detail panel and at least one selected grid record
                    // are both required before anything is removed.
                    if (txtDeliverableID.Text != string.Empty && grdDeliverables.Table.SelectedRecords.Count > 0)
                    {
                        string Id = txtDeliverableID.Text;
                        const bool isDeletedFromLibrary = true;
                        Record rec = grdDeliverables.Table.SelectedRecords[0].Record;
                        if (rec != null)
                        {
                            GetRecordIndex(grdDeliverables.Table.SelectedRecords[0], grdDeliverables);
                            int source = Convert.ToInt32(rec.GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.sourceColumn.ColumnName));
                            // The removal is made by the id in txtDeliverableID, not by the grid
                            // record, with the constant isDeletedFromLibrary true passed along.
                            RemovedeliverableItemFromScope(Id, isDeletedFromLibrary);
                        }
                    }
                }
                catch (Exception ex)
                {
                    gen.WriteExceptionLog(ex);
                }
            }
        }

        #endregion



        /// <summary>
        /// Left empty, so clicking this label does nothing.
        /// </summary>
        private void label2_Click(object sender, EventArgs e)
        {

        }
        #region Common

        /// <summary>
        /// This is a event and will be fired when user click on the 'Collapse All' button of task grid
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnGrdTaskCollapseAll_Click(object sender, EventArgs e)
        {
            try
            {
                // Acts on every group in the task grid at once.
                grdWbsTask.Table.CollapseAllGroups();
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This is a event and will be fired when user click on the 'Expand All' button of task grid
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnGrdTaskExpandAll_Click(object sender, EventArgs e)
        {
            try
            {
                // Opens every group in the task grid at once.
                grdWbsTask.Table.ExpandAllGroups();
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This is a event and will be fired when user click on the 'Collapse All' button on deliverable grid
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnGrdDelCollapseAll_Click(object sender, EventArgs e)
        {
            try
            {
                // Acts on every group in the deliverables grid at once.
                grdDeliverables.Table.CollapseAllGroups();
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This is a event and will be fired when user click on the 'Expand All' button on deliverable grid
        /// </summary>
        /// <param name="sender">Content Menu</param>
        /// <param name="e">Content Menu Event Details</param>
        private void btnGrdDelExpandAll_Click(object sender, EventArgs e)
        {
            try
            {
                // Opens every group in the deliverables grid at once.
                grdDeliverables.Table.ExpandAllGroups();
            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// This is a event and will be fired when user resize the control
        /// </summary>
        /// <param name="sender">User Control Base</param>
        /// <param name="e">Command Event Details</param>
        private void ProjectScope_Resize(object sender, EventArgs e)
        {
            try
            {
                // The first task column keeps a fixed 160-pixel margin, so a 800-pixel middle
                // panel gives a 640-pixel column.
                grdWbsTask.TableDescriptor.Columns[0].Width = panMiddleBody.Width - 160;
                // The first deliverable column takes 90 percent of the grid width. For example,
                // 500 × 0.9 = 450, rounded by Convert.ToInt32.
                grdDeliverables.TableDescriptor.Columns[0].Width = Convert.ToInt32(grdDeliverables.ClientRectangle.Width * .90);
                // The splitter minimum sizes are recalculated as well, since they are percentages
                // of the current width.
                SetUpUi();

            }
            catch (Exception ex)
            { gen.WriteExceptionLog(ex); }  
        }

        /// <summary>
        /// A click on a record of the task grid shows that record's details.
        /// </summary>
        private void grdWbsTask_TableControlCellClick(object sender, GridTableControlCellClickEventArgs e)
        {
            try
            {
                PoulateSelectedRecordInRightSection(grdWbsTask);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// A click on a record of the deliverable grid shows that record's details.
        /// </summary>
        private void grdDeliverables_TableControlCellClick(object sender, GridTableControlCellClickEventArgs e)
        {
            try
            {
                PoulateSelectedRecordInRightSection(grdDeliverables);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// This is a event and will be fired when user selects a task on task grid
        /// </summary>
        /// <param name="sender">Grid Group Control Base</param>
        /// <param name="e">Grid Group Event Details</param>
        private void grdWbsTask_SelectedRecordsChanged(object sender, SelectedRecordsChangedEventArgs e)
        {
        }

        /// <summary>
        /// This is a event and will be fired when user type any key
        /// </summary>
        /// <param name="sender">User Control Base</param>
        /// <param name="e">Key Event Details</param>
        private void ProjectScope_KeyUp(object sender, KeyEventArgs e)
        {
        }

        /// <summary>
        /// This is a event and will be fired when user press a key
        /// </summary>
        /// <param name="sender">Grid Group Control Base</param>
        /// <param name="e">Key Press Event Details</param>
        private void grdWbsTask_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Pressing "." on the current task record removes that record from the scope by
                // its id. Other keys, and a grid with no current record, do nothing.
                if (grdWbsTask.Table.CurrentRecord != null)
                {
                    if (e.KeyChar == '.')
                    {
                        Object ID = grdWbsTask.Table.CurrentRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName);
                        this.RemoveItemFromScope(ID.ToString());
                    }
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        #region Search

        /// <summary>
        /// This event triggers while a key is pressed on text box Search Deliverable
        /// </summary>
        /// <param name="sender">object of the specified source</param>
        /// <param name="e">key press event</param>
        private void txtDeliverableSearch_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Filtering of the deliverable search text is left to gen.AllowOnlyAlphaNumeric.
                gen.AllowOnlyAlphaNumeric(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// This event triggers while a key is released on text box Search Deliverable
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key up event</param>
        private void txtDeliverableSearch_KeyUp_1(object sender, KeyEventArgs e)
        {
            try
            {
                // Enter rebuilds the deliverables tree, the same call btnDelSearch_Click makes.
                // Other keys do nothing.
                if (e.KeyCode == Keys.Return)
                {
                    PopulateDeliverablesTreeView();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Left empty, so key-down on the deliverable search box has no handling.
        /// </summary>
        private void txtDeliverableSearch_KeyDown(object sender, KeyEventArgs e)
        {

        }

        /// <summary>
        /// Trigger to perform search in Ad-Hoc Tree View if present
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key up event</param>
        private void btnTaskFind_Click(object sender, EventArgs e)
        {
            try
            {
                // The task tree is rebuilt only while treeViewWbs is visible. Otherwise the click
                // does nothing.
                if (treeViewWbs.Visible)
                {
                    PopulateTasksTreeView();
                }
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// Trigger to perform search in Deliverable Tree View if present
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Key up event</param>
        private void btnDelSearch_Click(object sender, EventArgs e)
        {
            try
            {
                // Always rebuilds the deliverables tree, with no visibility check.
                PopulateDeliverablesTreeView();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// This event triggers while a key is pressed on text box Search Task
        /// </summary>
        /// <param name="sender">object of the specified source</param>
        /// <param name="e">key press event</param>
        private void txtSearch_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // Filtering of the task search text is left to gen.AllowOnlyAlphaNumeric.
                gen.AllowOnlyAlphaNumeric(sender, e);
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }  
        }

        /// <summary>
        /// This removes duplicate row based on value of the specified column
        /// </summary>
        /// <param name="dTable">data table</param>
        /// <param name="colName">column name</param>
        /// <returns>Data table</returns>
        public DataTable RemoveDuplicateRows(DataTable dTable, string colName)
        {
            // The passed table is changed in place and that same instance is returned. The first
            // row for each value is kept. For example, the values A, B, A, C, B leave A, B, C,
            // with the third and fifth rows removed.
            try
            {
                Hashtable hTable = new Hashtable();
                ArrayList duplicateList = new ArrayList();

                //Add list of all the unique item value to hashtable, which stores combination of key, value pair.
                //And add duplicate item value in arraylist.
                foreach (DataRow drow in dTable.Rows)
                {
                    // DBNull.Value works as a key too, so every null row after the first is also
                    // dropped.
                    if (hTable.Contains(drow[colName]))
                        duplicateList.Add(drow);
                    else
                        hTable.Add(drow[colName], string.Empty);
                }

                //Removing a list of duplicate items from datatable.
                foreach (DataRow dRow in duplicateList)
                    dTable.Rows.Remove(dRow);
            }
            catch (Exception ex)
            {
                // An unknown column name throws in the first loop, before any row is removed, so
                // the table comes back unchanged and the error is logged.
                gen.WriteExceptionLog(ex);
            }

            //Datatable which contains unique records will be return as output.
            return dTable;
        }

        #endregion

        /// <summary>
        /// This is a event and will be fired when user wants to reset changes and client click Yes
        /// </summary>
        /// <param name="sender">Toolstrip button base</param>
        /// <param name="e">command event details</param>
        private void toolBtnReset_Click(object sender, EventArgs e)
        {
            try
            {
                DialogResult result = eSOWMessageBox.Show("This action would clear all the entered values. Do you want to continue?"
                                                 , MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                // Any answer other than No goes on to reset the screen.
                if (result == DialogResult.No)
                {
                    return;
                }
                // ResetProjectScope rethrows its exceptions, so a failure partway through the
                // reset is logged here.
                ResetProjectScope();
            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// This method resets project scope screen.
        /// </summary>
        private void ResetProjectScope()
        {
            try
            {
                // Both search boxes get their captions back first, so the repopulation below
                // starts from the caption text.
                SetSearchTextCaption(txtSearch);
                SetSearchTextCaption(txtDeliverableSearch);
                this.BackColor = SystemColors.Control;

                treeViewWbs.Nodes.Clear();
                // The ad-hoc parent nodes are separate objects from the trees, so their children
                // are cleared on their own as well.
                AdHocParentNode.Nodes.Clear(); 

                treeViewDeliverables.Nodes.Clear();
                AdHocDeliverableParentNode.Nodes.Clear();

                //Get WBS details fresh
                _managerClass.Wbs_Manager.WBSDS = null;
                _managerClass.Wbs_Manager.GetWBS();

                //Clear scope tables
                _managerClass.Project_Scope_Manager.ScopeSubTaskDT.Rows.Clear();
                // Every scope table is emptied before PopulateTasksTreeView and
                // PopulateDeliverablesTreeView run, so the trees are rebuilt against an empty
                // scope.
                _managerClass.Project_Scope_Manager.scopeSubTasks.Rows.Clear();
                _managerClass.Project_Scope_Manager.selectedSubTasks.Rows.Clear();
                _managerClass.Project_Scope_Manager.scopeDeliverables.Rows.Clear();

                //Clear WBS

                wbsProjectScope.Clear();

                PopulateTasksTreeView();
                PopulateDeliverablesTreeView();
                ClearInputFields();

                // The three detail panels are hidden, since no item is selected after the reset.
                tblTaskInfo.Visible = false;
                tblDeliverableInfo.Visible = false;
                tblSubTaskInfo.Visible = false;

                treeViewWbs.CollapseAll();
                treeViewDeliverables.CollapseAll();
                // The subtask graph is reloaded after the scope tables are cleared, so it shows
                // the emptied scope.
                ucSubTaskGraph.LoadSubTaskGraphData();

                //Recompute the financial section
                PerformFinancialOperation();
                
            }
            catch (Exception ex)
            {
                // The exception goes back to the reset button handler, which logs it.
                throw ex;
            }
        }

        /// <summary>
        /// This is a event and will be fired when user wants to reset changes and client click Yes
        /// </summary>
        /// <param name="sender">Toolstrip button base</param>
        /// <param name="e">Command Event Details</param>
        private void toolBtnDelReset_Click(object sender, EventArgs e)
        {
            try
            {
                // Same flow as toolBtnReset_Click, reached from the deliverables toolbar with its
                // own prompt.
                DialogResult result = eSOWMessageBox.Show("Reset we clear all the entered values.\n Do you want to continue?"
                                                 , MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                if (result == DialogResult.No)
                {
                    return;
                }

                // Resets the whole screen, tasks included, not only the deliverables.
                ResetProjectScope();

            }
            catch (Exception ex)
            {
                gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// This method set width for sub task columns
        /// </summary>
        private void SetSubTaskColWidth()
        {
            try
            {
                // Integer percentages of the grid width: 60, 15 and 15, leaving about a tenth
                // spare. A 333-pixel grid gives 199, 49 and 49. The grid must have at least three
                // columns.
                grdWbsTask.TableDescriptor.Columns[0].Width = (grdWbsTask.ClientRectangle.Width * 60) / 100;
                grdWbsTask.TableDescriptor.Columns[1].Width = (grdWbsTask.ClientRectangle.Width * 15) / 100;
                grdWbsTask.TableDescriptor.Columns[2].Width = (grdWbsTask.ClientRectangle.Width * 15) / 100;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion

        #region Ad-Hoc Deliverable

        /// <summary>
        /// Populate ad-hoc deliverable combo with standalone ones
        /// </summary>
        private bool StandAloneDeliverables()
        {
            try
            {
                // The combo source is the Standalone deliverable table with a "--Select--" row
                // whose id is "-1" put at index 0. ValidateUserInputs treats that pair as no
                // choice.
                Schema.wbs.deliverableDataTable dtCopy = _managerClass.Wbs_Manager.GetDeliverableTable(Library.Enumerations.ScopeItemSource.Standalone);
                Schema.wbs.deliverableRow selectRow = dtCopy.NewdeliverableRow();
                selectRow.name = "--Select--";
                selectRow.id = "-1";
                selectRow.subtask_id = "-1";
                dtCopy.Rows.InsertAt(selectRow, 0);
                // The table is copied, and its copy bound, with AcceptChanges marking every row
                // unchanged. DisplayMember name and ValueMember id make SelectedValue "-1" for the
                // placeholder.
                Schema.wbs.deliverableDataTable dt = (Schema.wbs.deliverableDataTable)dtCopy.Copy();
                // The placeholder was just inserted, so the copy always has at least one row, and
                // the method returns true whenever the table was retrieved and bound.
                if (dt != null && dt.Count > 0)
                {
                    dtCopy = (Schema.wbs.deliverableDataTable)dt.Copy();
                    dtCopy.AcceptChanges();

                    cmbAdhocDel.DataSource = dtCopy;
                    cmbAdhocDel.DisplayMember = "name";
                    cmbAdhocDel.ValueMember = "id";
                    if (dtCopy.Count > 0)
                    {
                        return true;
                    }
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return false;
        }

        #endregion

        #region HELP
        /// <summary>
        ///  This Method is used to Store all the help related Informaiton.
        /// </summary>
        /// <param name="SESHelpProvider">HelpProvider </param>
        /// <param name="dtHelp">projecscopeDataTable</param>
        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.project_scopeDataTable dtHelp)
        {
            // Nothing happens when either the provider or the table is null.
            if (SESHelpProvider != null && dtHelp != null)
            {
                Control[] ctrl = null;

                foreach (HelpContext.project_scopeRow row in dtHelp.Rows)
                {
                    // Rows with an empty control name are skipped. Controls.Find also searches
                    // nested containers, and only the first control with that name gets the help
                    // keyword.
                    if (row.control != "")
                    {
                        ctrl = this.Controls.Find(row.control, true);
                        if (ctrl != null && ctrl.Length > 0)
                        {
                            // Each control opens its keyword as a topic. When two rows name the
                            // same control, the later row wins.
                            SESHelpProvider.SetHelpKeyword(ctrl[0], row.context_keyword);
                            SESHelpProvider.SetHelpNavigator(ctrl[0], HelpNavigator.Topic);
                        }
                    }
                }
            }
        }
        #endregion

        #region UI Setup and Adjustments
        /// <summary>
        /// Sets the minimum size of the right panel for the selected tab
        /// </summary>
        private void SetUpUi()
        {
            // Only the selected tab's splitter is adjusted, which is why tab changes call this
            // again. On the task tab, Panel2 must keep 40 percent of rightSP, for example 400 of
            // 1000 pixels.
            if (tbProjectScope.SelectedTab == tabWbsTask)
            {
                int rightPanelMinSize = ((rightSP.Width * 40) / 100);
                this.rightSP.Panel2MinSize = rightPanelMinSize;
            }
            else if (tbProjectScope.SelectedTab == tabDeliverables)
            {
                // On the deliverables tab, Panel2 of spDelRight must keep half the width, for
                // example 450 of 900 pixels.
                int leftPanelMinSize = ((spDelRight.Width * 50) / 100);
                this.spDelRight.Panel2MinSize = leftPanelMinSize;
            }
        }

        /// <summary>
        /// This event triggers while the selected tab index changes in project scope.
        /// </summary>
        /// <param name="sender">Object of the specified source</param>
        /// <param name="e">Event Data</param>
        private void tbProjectScope_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The newly shown tab's splitter minimum is sized against the current width, since
            // resizing only sets it for the tab that was showing.
            SetUpUi();
        }

        #endregion

    }
}
