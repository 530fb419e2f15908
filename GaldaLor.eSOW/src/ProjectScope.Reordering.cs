/*
 * Reorders the work breakdown in two grouping grids: subtasks in grdWbsTask and deliverables in
 * grdDeliverables. Each up or down handler branches on the grid's CurrentRecord: with none, a
 * whole group moves; otherwise the selected records move one place within their group. An item
 * move renumbers the group's rows 0..n-1 in a scratch table, swaps the index of the moving row
 * with its neighbour and sorts through SortedTable. The rows are then written back into a copy
 * that replaces the manager's table. The grid is rebound, the moved records are reselected, and
 * SetScroll brings the leading selected row into view.
 */
using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;

using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Grouping;
using Syncfusion.Windows.Forms.Chart;

using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.ControlLibrary;
namespace GaldaLor.eSOW
{
    public partial class ProjectScope:UserControl
    {
        /// <summary>
        /// Moves each selected subtask one place up within its group, taking the selected records
        /// first to last as SelectedRecords gives them, the reverse of the down move. A row whose
        /// upper neighbour is also selected stays put. When a subtask is already first in its
        /// group, a subtask whose source is AddedAbove can instead move into the record above it in
        /// the grid.
        /// </summary>
        private void ManageUpFunctionalityForSubTask()
        {
            try
            {
                // Full copy with data. The moved group's rows are swapped into it, and it then
                // replaces the manager's table, so the grid rebinds to the new order.
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable copyScopeSubTask = (GaldaLor.eSOW.Schema.wbs.subtaskDataTable)_managerClass.Project_Scope_Manager.scopeSubTasks.Copy();
                string source = "";
                // location and source are overwritten for every selected record, so after the loop
                // they hold the values of the last one in SelectedRecords. Only those values feed
                // the move into a neighbouring group.
                int location = -1;
                // Position of the current selected subtask within its group after renumbering; 0
                // means it is already first.
                int groupRowIndex = -1;
                ArrayList lst = new ArrayList();
                Syncfusion.Grouping.SelectedRecordsCollection selectedSubTasks = grdWbsTask.Table.SelectedRecords;
                // Schema-only clone used as scratch space for one group at a time; it is cleared
                // at the start of each pass.
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable dtgroup = (GaldaLor.eSOW.Schema.wbs.subtaskDataTable)_managerClass.Project_Scope_Manager.scopeSubTasks.Clone();
                // Parallel lists: entry i of each belongs to the same selected record, which the
                // loop below relies on when it pairs a group with an id.
                ArrayList arylstSelSubtaskCategories = new ArrayList();
                ArrayList arylstSelSubTasks = new ArrayList();

                foreach (Syncfusion.Grouping.SelectedRecord subTask in selectedSubTasks)
                {
                    string scopeItemCategory = subTask.Record.GetValue(
                        _managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString();
                    string scopeItemSubTaskId = subTask.Record.GetValue(
                        _managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString();
                    // Position in the grid's flat Records list, used later to reach the record
                    // directly above.
                    location = GetRecordIndex(subTask, grdWbsTask);

                    source = subTask.Record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.sourceColumn.ColumnName).ToString();

                    arylstSelSubTasks.Add(scopeItemSubTaskId);
                    arylstSelSubtaskCategories.Add(scopeItemCategory);
                }
                // With no selection the loop is skipped, but the grid is still rebound below.
                if (arylstSelSubtaskCategories.Count > 0 && arylstSelSubTasks.Count > 0)
                {
                    for (int i = 0; i <= arylstSelSubtaskCategories.Count - 1; i++)
                    {
                        dtgroup.Clear();
                        string group = arylstSelSubtaskCategories[i].ToString();
                        // Single quotes are doubled so that a group name containing an apostrophe
                        // stays a valid DataTable filter literal.
                        string selectGroupFilter = "group='" + group.Replace("'", "''") + "'";
                        // Reads from the manager's current table, which after the first pass is
                        // the copy assigned below, so a later selected record sees the earlier
                        // moves.
                        DataRow[] filteredRows = _managerClass.Project_Scope_Manager.scopeSubTasks.Select(selectGroupFilter);
                        //Import filtered rows into the filtered DataTable.
                        if (filteredRows != null && filteredRows.Length > 0)
                        {
                            int count = 0;

                            foreach (wbs.subtaskRow dr in filteredRows)
                            {
                                // Renumbers the group's rows 0..n-1 in the order Select returns
                                // them. The value is written onto the manager's rows as well as
                                // onto the imported copies, so the swap below works on consecutive
                                // positions whatever the stored values were.
                                dr.index = count;
                                dtgroup.ImportRow(dr);
                                if (dr.id == arylstSelSubTasks[i].ToString())
                                {
                                    groupRowIndex = dr.index;
                                }
                                count++;
                            }
                        }

                        // Example: a group holds A, B, C at 0, 1, 2 and C is selected, so
                        // groupRowIndex is 2. C gets 1, B gets 2, and sorting gives A, C, B. A
                        // value of 0 or below skips the swap and tries the cross-group branch
                        // instead.
                        if (groupRowIndex > 0)
                        {
                            wbs.subtaskRow rowMoveup = (wbs.subtaskRow)dtgroup.Rows[groupRowIndex];
                            wbs.subtaskRow rowMovedown = (wbs.subtaskRow)dtgroup.Rows[groupRowIndex - 1];
                            // If the row above is selected too, it is left alone. With A and B
                            // selected at the top of a group, A cannot move and B does not jump
                            // over it, so the block keeps its order.
                            if (!arylstSelSubTasks.Contains(rowMovedown.id))
                            {
                                rowMoveup.index = rowMoveup.index - 1;
                                rowMovedown.index = rowMovedown.index + 1;
                                lst.Add(rowMoveup.index);
                                // Reordering the scratch rows by index fixes the order in which
                                // they are written back below.
                                dtgroup = SortedTable(dtgroup);
                            }
                        }
                        else if (source != string.Empty)
                        {
                            // location > 0 makes sure a record exists above it in the grid. The
                            // enum is compared by its integer value as text, because the column
                            // value is read through ToString.
                            if (source == Convert.ToInt32(Library.Enumerations.ScopeItemSource.AddedAbove).ToString() && location > 0)
                            {
                            // The record just above in Records supplies the group, task id and
                            // task index that the subtask takes over.
                            Syncfusion.Grouping.Record topRecord = grdWbsTask.Table.Records[location - 1];
                            
                                if (topRecord != null)
                                {
                                  string scopeItemSubTaskId =  arylstSelSubTasks[i].ToString();
                                  string topCategory = topRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString();
                                  string topTaskId = topRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_IdColumn.ColumnName).ToString();
                                  string topIndex = topRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName).ToString();

                                  wbs.subtaskRow row = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(scopeItemSubTaskId);
                                    if (row != null)
                                    {
                                        row.group = topCategory.Trim();
                                        row.task_Id = topTaskId.Trim();
                                        row.task_id_copy = topTaskId.Trim();
                                        row.task_index = Convert.ToInt32(topIndex.Trim());
                                        // Saves through the manager instead of the
                                        // copy-and-replace path, then returns at once. Any other
                                        // selected subtasks are not moved, and the selection is
                                        // not restored.
                                        _managerClass.Project_Scope_Manager.SaveSubTask(row);
                                        // Shows the subtask's new group in cmbCategory before the
                                        // grid is rebound.
                                        cmbCategory.Text = topCategory;
                                        BindWbsGrid();
                                        return;
                                    }
                                }
                            }
                        }
                        // SortedTable returns null for an empty table, hence the null check.
                        if (dtgroup != null && dtgroup.Rows.Count > 0)
                        {
                            foreach (wbs.subtaskRow row in dtgroup.Rows)
                            {
                                // Rows.Find needs id as the copy's primary key. Each row is
                                // removed and re-imported, so the copy ends with the group's rows
                                // appended in sorted order and carrying their new index values.
                                copyScopeSubTask.Rows.Remove(copyScopeSubTask.Rows.Find(row.id));
                                copyScopeSubTask.ImportRow(row);
                            }

                            // Replacing the manager's table makes the next pass and BindWbsGrid
                            // read the reordered data.
                            this._managerClass.Project_Scope_Manager.scopeSubTasks = copyScopeSubTask;

                        }                       
                    }
                }
                // Rebinding rebuilds the records, so the moved subtasks must be found again and
                // reselected.
                BindWbsGrid();
                for (int i = 0; i <= grdWbsTask.Table.Records.Count - 1; i++)
                {
                    if (arylstSelSubtaskCategories.Count > 0 && arylstSelSubTasks.Count > 0)
                    {
                        // A record is reselected only when both its id and its group are among the
                        // selected values. The last match also becomes CurrentRecord, which keeps
                        // the next click on the subtask branch.
                        if (arylstSelSubTasks.Contains(grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName))
                            && arylstSelSubtaskCategories.Contains(grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName)))
                        {
                            grdWbsTask.Table.Records[i].SetSelected(true);
                            grdWbsTask.Table.CurrentRecord = grdWbsTask.Table.Records[i];
                        }
                    }
                }
            }

            catch (Exception ex)
            {
                // Errors are logged here instead of reaching the caller.
                this.gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Returns a new table with the same schema holding the current rows ordered by ascending
        /// index, or null when there are none; the input table itself is not reordered. ImportRow
        /// copies each row with its values and row state.
        /// </summary>
        private wbs.subtaskDataTable SortedTable(wbs.subtaskDataTable Table)
        {
            wbs.subtaskDataTable tbl = null;
            try
            {


                DataRow[] dr = null;
                // A null filter keeps every row, and CurrentRows leaves out deleted ones.
                dr = Table.Select(null, Table.indexColumn.ColumnName, DataViewRowState.CurrentRows);
                if (dr != null && dr.Length > 0)
                {
                    tbl = (wbs.subtaskDataTable)Table.Clone();
                    for (int i = 0; i < dr.Length; i++)
                    {

                        tbl.ImportRow(dr[i]);


                    }

                }


            }
            catch (Exception ex)
            {
                throw ex;
            }
            return tbl;
        }

        

     
        
        /// <summary>
        /// When grdWbsTask has no current record, ManageUPnDownfunctionalityForTask handles the
        /// move; otherwise the selected subtasks move down. The scroll runs after either branch.
        /// </summary>
        private void arrowDown_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.grdWbsTask.Table.CurrentRecord == null)
                {

                    ManageUPnDownfunctionalityForTask("down");

                }
                else
                {
                    ManageDownfunctionalityForSubTask();

                }
                // Brings the last selected row into view, the leading edge of a block moving down.
                SetScroll("down", grdWbsTask);
            }
            catch (Exception ex)
            {
                this.gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Same dispatch for deliverables: without a current record the category held in
        /// currentGroup moves, otherwise the selected deliverables do.
        /// </summary>
        private void btnDeliverableUp_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.grdDeliverables.Table.CurrentRecord == null)
                {

                    ManageUPnDownfunctionalityForDelCategory("up");

                }
                else
                {
                    ManageUpFunctionalityForDeliverables();

                }
                // Brings the first selected row into view, the leading edge of a block moving up.
                SetScroll("up", grdDeliverables);
            }
            catch (Exception ex)
            {
                this.gen.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Same renumber, swap, sort and write-back as the subtask version, but the group is the
        /// deliverable's source value rather than its category. There is no move into a
        /// neighbouring group: a deliverable already first in its source group stays where it is.
        /// </summary>
        private void ManageUpFunctionalityForDeliverables()
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable copyDeliverable = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_managerClass.Project_Scope_Manager.scopeDeliverables.Copy();
                int groupRowIndex = -1;
                Syncfusion.Grouping.SelectedRecordsCollection selectedDeliverables = grdDeliverables.Table.SelectedRecords;
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable dtgroup = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_managerClass.Project_Scope_Manager.scopeDeliverables.Clone();

                // Parallel lists: entry i of each belongs to the same selected deliverable.
                ArrayList lstDeliverablesIds = new ArrayList();
                ArrayList lstSources = new ArrayList();
                foreach (Syncfusion.Grouping.SelectedRecord del in selectedDeliverables)
                {

                    string scopeItemDelId = del.Record.GetValue(
                      _managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName).ToString();
                    lstDeliverablesIds.Add(scopeItemDelId);

                    string source = del.Record.GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.sourceColumn.ColumnName).ToString();
                    lstSources.Add(source);


                }

                // Runs first to last through SelectedRecords, the reverse of the down move.
                for (int i = 0; i <= lstSources.Count - 1; i++)
                {
                    dtgroup.Clear();
                    string source = lstSources[i].ToString();

                    string selectGroupFilter = "source='" + source + "'";
                    // Reads from the manager's table, which after the first pass is
                    // copyDeliverable, so earlier moves are seen.
                    DataRow[] filteredRows = _managerClass.Project_Scope_Manager.scopeDeliverables.Select(selectGroupFilter);
                    //Import filtered rows into the filtered DataTable.
                    if (filteredRows != null && filteredRows.Length > 0)
                    {
                        int count = 0;

                        foreach (wbs.deliverableRow dr in filteredRows)
                        {
                            // Positions 0..n-1 are written onto the manager's rows as well as onto
                            // the imported copies.
                            dr.index = count;
                            dtgroup.ImportRow(dr);
                            if (dr.id == lstDeliverablesIds[i].ToString())
                            {
                                groupRowIndex = dr.index;
                            }
                            count++;
                        }
                    }



                    // 0 means the deliverable is first in its source group, so it is left where it
                    // is.
                    if (groupRowIndex > 0)
                    {
                        wbs.deliverableRow rowMoveup = (wbs.deliverableRow)dtgroup.Rows[groupRowIndex];
                        wbs.deliverableRow rowMovedown = (wbs.deliverableRow)dtgroup.Rows[groupRowIndex - 1];
                        // A selected upper neighbour is not swapped, so a selected block at the
                        // top keeps its order.
                        if (!lstDeliverablesIds.Contains(rowMovedown.id))
                        {
                            rowMoveup.index = rowMoveup.index - 1;
                            rowMovedown.index = rowMovedown.index + 1;

                            dtgroup = SortedTable(dtgroup);
                        }
                    }
                    if (dtgroup != null && dtgroup.Rows.Count > 0)
                    {
                        foreach (wbs.deliverableRow row in dtgroup.Rows)
                        {
                            // Each row is removed by primary key and re-imported, so the copy ends
                            // with the group's rows in sorted order and carrying their new index
                            // values.
                            copyDeliverable.Rows.Remove(copyDeliverable.Rows.Find(row.id));
                            copyDeliverable.ImportRow(row);
                        }

                        this._managerClass.Project_Scope_Manager.scopeDeliverables = copyDeliverable;

                    }


                }
                // After rebinding, records are reselected by id alone, unlike the subtask grid,
                // which also matches the group.
                BindDeliverablesGrid();
                for (int i = 0; i <= grdDeliverables.Table.Records.Count - 1; i++)
                {
                    if (lstDeliverablesIds.Contains(grdDeliverables.Table.Records[i].GetValue(
                        _managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName)))
                    {

                        grdDeliverables.Table.Records[i].SetSelected(true);
                        grdDeliverables.Table.CurrentRecord = grdDeliverables.Table.Records[i];
                    }
                }

            }

            catch (Exception ex)
            {
                // Rethrown, so btnDeliverableUp_Click logs it and its SetScroll call is skipped.
                throw ex;
            }
        }

        /// <summary>
        /// Without a current deliverable record the whole category moves down; otherwise the
        /// selected deliverables do.
        /// </summary>
        private void btnDeliverableDown_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.grdDeliverables.Table.CurrentRecord == null)
                {

                    ManageUPnDownfunctionalityForDelCategory("down");

                }
                else
                {
                    ManageDownfunctionalityForDeliverables();

                }
                SetScroll("down", grdDeliverables);
            }
            catch (Exception ex)
            {
                this.gen.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Mirror of the up move: runs last to first through SelectedRecords and swaps each
        /// deliverable with the row below it. A row is left alone when it is last in its source
        /// group or when the row below is also selected.
        /// </summary>
        private void ManageDownfunctionalityForDeliverables()
        {
            try
            {
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable copyDeliverable = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_managerClass.Project_Scope_Manager.scopeDeliverables.Copy();
                int groupRowIndex = -1;
                Syncfusion.Grouping.SelectedRecordsCollection selectedDeliverables = grdDeliverables.Table.SelectedRecords;
                GaldaLor.eSOW.Schema.wbs.deliverableDataTable dtgroup = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)_managerClass.Project_Scope_Manager.scopeDeliverables.Clone();
                ArrayList lstDeliverablesIds = new ArrayList();
                ArrayList lstSources = new ArrayList();
                foreach (Syncfusion.Grouping.SelectedRecord del in selectedDeliverables)
                {

                    string scopeItemDelId = del.Record.GetValue(
                      _managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName).ToString();
                    lstDeliverablesIds.Add(scopeItemDelId);

                    string source = del.Record.GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.sourceColumn.ColumnName).ToString();
                    lstSources.Add(source);

                }

                // Example: with B and C selected in A, B, C, D in that order, C moves first to
                // give A, B, D, C, then B moves to give A, D, B, C, so the block stays together.
                for (int i = lstDeliverablesIds.Count - 1; i >= 0; i--)
                {
                    dtgroup.Clear();
                    string source = lstSources[i].ToString();
                    string selectGroupFilter = "source='" + source + "'";
                    DataRow[] filteredRows = _managerClass.Project_Scope_Manager.scopeDeliverables.Select(selectGroupFilter);
                    //Import filtered rows into the filtered DataTable.
                    if (filteredRows != null && filteredRows.Length > 0)
                    {
                        int count = 0;
                        foreach (wbs.deliverableRow dr in filteredRows)
                        {
                            // Positions 0..n-1 are written onto the manager's rows as well as onto
                            // the imported copies.
                            dr.index = count;
                            dtgroup.ImportRow(dr);
                            if (dr.id == lstDeliverablesIds[i].ToString())
                            {
                                groupRowIndex = dr.index;
                            }
                            count++;
                        }
                    }

                    // Example: A, B, C at 0, 1, 2 with A selected gives groupRowIndex 0. A gets 1,
                    // B gets 0, and sorting gives B, A, C. A deliverable with groupRowIndex equal
                    // to Count - 1 is already last and stays.
                    if (groupRowIndex < dtgroup.Rows.Count - 1)
                    {
                        wbs.deliverableRow rowMoveup = (wbs.deliverableRow)dtgroup.Rows[groupRowIndex];
                        wbs.deliverableRow rowMovedown = (wbs.deliverableRow)dtgroup.Rows[groupRowIndex + 1];
                        if (!lstDeliverablesIds.Contains(rowMovedown.id))
                        {
                            rowMoveup.index = rowMoveup.index + 1;
                            rowMovedown.index = rowMovedown.index - 1;

                            dtgroup = SortedTable(dtgroup);
                        }
                    }

                    if (dtgroup != null && dtgroup.Rows.Count > 0)
                    {
                        foreach (wbs.deliverableRow row in dtgroup.Rows)
                        {
                            // Rows are re-imported in sorted order after removal by primary key,
                            // so the copy reflects the new order.
                            copyDeliverable.Rows.Remove(copyDeliverable.Rows.Find(row.id));
                            copyDeliverable.ImportRow(row);
                        }

                        this._managerClass.Project_Scope_Manager.scopeDeliverables = copyDeliverable;

                    }


                }
                // Moved deliverables are reselected by id; the last match becomes CurrentRecord,
                // which keeps the next click on the item branch.
                BindDeliverablesGrid();
                for (int i = 0; i <= grdDeliverables.Table.Records.Count - 1; i++)
                {
                    if (lstDeliverablesIds.Contains
                        (grdDeliverables.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.idColumn.ColumnName)))
                    {

                        grdDeliverables.Table.Records[i].SetSelected(true);
                        grdDeliverables.Table.CurrentRecord = grdDeliverables.Table.Records[i];
                    }

                }
            }

            catch (Exception ex)
            {
                // Rethrown, so btnDeliverableDown_Click logs it and its SetScroll call is skipped.
                throw ex;
            }
        }
        /// <summary>
        /// Deliverable overload of SortedTable with the same rule: a new table of the current rows
        /// sorted by ascending index, or null when there are none.
        /// </summary>
        private GaldaLor.eSOW.Schema.wbs.deliverableDataTable SortedTable(GaldaLor.eSOW.Schema.wbs.deliverableDataTable Table)
        {
            GaldaLor.eSOW.Schema.wbs.deliverableDataTable Dtbl = null;
            try
            {
                

                DataRow[] dr = null;
                dr = Table.Select(null, Table.indexColumn.ColumnName, DataViewRowState.CurrentRows);
                if (dr != null && dr.Length > 0)
                {
                    Dtbl = (GaldaLor.eSOW.Schema.wbs.deliverableDataTable)Table.Clone();
                    for (int i = 0; i < dr.Length; i++)
                    {

                        Dtbl.ImportRow(dr[i]);


                    }

                }


            }
            catch (Exception ex)
            {
                throw ex;
            }

            return Dtbl;
        }
        /// <summary>
        /// Swaps the category_index of currentGroup's category with that of the nearest category
        /// above (action "up") or below (any other action), which reorders whole categories. Does
        /// nothing when no group is current or when the category has no rows.
        /// </summary>
        private void ManageUPnDownfunctionalityForDelCategory(string action)
        {
            try
            {


                if (this.currentGroup == null)
                {
                    return;
                }

                string group = currentGroup.Category.ToString();
                // Single quotes in the category name are doubled to keep the filter literal valid.
                string selectGroupFilter = "category='" + group.Replace("'", "''") + "'";
                wbs.deliverableRow[] rows = (wbs.deliverableRow[])_managerClass.Project_Scope_Manager.scopeDeliverables.Select(selectGroupFilter);
                if (rows.Length == 0)
                {
                    return;
                }

                // The first row's category_index is taken as the category's own; the swap below
                // gives every row of a category the same value.
                int categoryindex = Convert.ToInt32(rows[0].category_index);

                int groupindexToReplace = -1;

                // The table's DefaultView is reused, so its filter and sort are cleared first; the
                // new ones are still set when the method returns.
                DataView categoryView = _managerClass.Project_Scope_Manager.scopeDeliverables.DefaultView;
                categoryView.RowFilter = "";
                categoryView.Sort = "";

                if (action == "up")
                {
                    // Example: categories X, Y, Z with index 1, 2, 3, and Y current. Up keeps
                    // indexes below 2 sorted descending, so the first row is X's with 1; down
                    // keeps indexes above 2 sorted ascending and finds Z's 3.
                    categoryView.Sort = "category_index desc";
                    categoryView.RowFilter = "category_index <" + categoryindex.ToString();
                }

                else
                {
                    categoryView.Sort = "category_index asc";
                    categoryView.RowFilter = "category_index >" + categoryindex.ToString();
                }
                // When no neighbour exists, Count is 0 and nothing changes, so the first category
                // cannot move up and the last cannot move down.
                if (categoryView.Count > 0)
                {
                    groupindexToReplace = Convert.ToInt32(((wbs.deliverableRow)categoryView[0].Row).category_index);
                    // Fetched before any value changes: after the next loop, the moving category
                    // also holds groupindexToReplace and would be caught by this filter.
                    wbs.deliverableRow[] rowsToReplace = (wbs.deliverableRow[])_managerClass.Project_Scope_Manager.scopeDeliverables.Select("category_index='" + groupindexToReplace.ToString() + "'");

                    foreach (wbs.deliverableRow row in rows)
                    {
                        row.category_index = groupindexToReplace;
                    }

                    // Completes the swap: in the example, Y's rows take 1 and X's rows take 2.
                    foreach (wbs.deliverableRow row in rowsToReplace)
                    {
                        row.category_index = categoryindex;
                    }


                    // After rebinding, every record of the moved category is selected. No
                    // CurrentRecord is assigned here, and the deliverable handlers choose the
                    // category move when it is null.
                    BindDeliverablesGrid();
                    for (int i = 0; i <= grdDeliverables.Table.Records.Count - 1; i++)
                    {
                        if (grdDeliverables.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeDeliverables.categoryColumn.ColumnName).ToString() == group)
                        {

                            grdDeliverables.Table.Records[i].SetSelected(true);


                        }
                    }
                }


            }
            catch (Exception ex)
            {
                // Logged rather than rethrown, so the handler's SetScroll still runs.
                this.gen.WriteExceptionLog(ex, false);

            }
        }

        /// <summary>
        /// Scrolls the grid so that the leading selected record is visible: the last selected one
        /// for "down", the first for any other action. Does nothing when no record is selected.
        /// </summary>
        private void SetScroll(string action, Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl ggc)
        {
            try
            {
                if (ggc.Table.SelectedRecords.Count > 0)
                {
                    int beforeRowScope = 0;
                    if (action == "down")
                    {
                        // The record's position in DisplayElements is used as the grid row number
                        // passed to ScrollCellInView.
                        beforeRowScope = ggc.Table.DisplayElements.IndexOf(ggc.Table.SelectedRecords[(ggc.Table.SelectedRecords.Count) - 1].Record);
                    }
                    else
                    {
                        beforeRowScope = ggc.Table.DisplayElements.IndexOf(ggc.Table.SelectedRecords[0].Record);
                    }
                    ggc.TableControl.ScrollCellInView(GridRangeInfo.Row(beforeRowScope), GridScrollCurrentCellReason.Any);
                }
            }
            catch (Exception ex)
            {
                // Rethrown to the click handler, which logs it.
                throw ex;
            }
        }

        /// <summary>
        /// Returns the zero-based position of the record in Table.Records by a linear scan. On an
        /// empty list it returns -1. If the record is not found, the scan runs to the end and
        /// returns Count - 1, the last position.
        /// </summary>
        private int GetRecordIndex(Syncfusion.Grouping.SelectedRecord record, GridGroupingControl grd)
        {
            int i = -1;
            try
            {
                foreach (Syncfusion.Grouping.Record r in grd.Table.Records)
                {
                    i = i + 1;
                    if (r == record.Record)
                    {
                        break;

                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return i;
        }
        /// <summary>
        /// Mirror of ManageUpFunctionalityForSubTask: runs last to first through SelectedRecords
        /// and swaps each subtask with the row below it. When a subtask with source AddedAbove is
        /// last in its group, it instead takes the group, task id and task index of the next record
        /// in the grid.
        /// </summary>
        private void ManageDownfunctionalityForSubTask()
        {
            try
            {
                // Holds the Records position of the last record in SelectedRecords; the candidate
                // record below is at topRecordLocation + 1.
                int topRecordLocation = -1;
                string source = "";
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable copyScopeSubTask = (GaldaLor.eSOW.Schema.wbs.subtaskDataTable)_managerClass.Project_Scope_Manager.scopeSubTasks.Copy();
                int groupRowIndex = -1;
                Syncfusion.Grouping.SelectedRecordsCollection selectedSubTasks = grdWbsTask.Table.SelectedRecords;
                GaldaLor.eSOW.Schema.wbs.subtaskDataTable dtgroup = (GaldaLor.eSOW.Schema.wbs.subtaskDataTable)_managerClass.Project_Scope_Manager.scopeSubTasks.Clone();
                ArrayList arylstSelSubtaskCategories = new ArrayList();
                ArrayList arylstSelSubTasks = new ArrayList();
                ArrayList lst = new ArrayList();
                foreach (Syncfusion.Grouping.SelectedRecord subtask in selectedSubTasks)
                {
                    string scopeItemCategory = subtask.Record.GetValue(
                        _managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString();
                    string scopeItemSubTaskId = subtask.Record.GetValue(
                        _managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName).ToString();
                    topRecordLocation = GetRecordIndex(subtask, grdWbsTask);

                    source = subtask.Record.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.sourceColumn.ColumnName).ToString();

                    arylstSelSubTasks.Add(scopeItemSubTaskId);
                    arylstSelSubtaskCategories.Add(scopeItemCategory);

                }

                if (arylstSelSubtaskCategories.Count > 0 && arylstSelSubTasks.Count > 0)
                {
                    // Running last to first lets the lower member of a selected block move before
                    // the one above takes its place, keeping the block together.
                    for (int i = arylstSelSubtaskCategories.Count - 1; i >= 0; i--)
                    {
                        dtgroup.Clear();
                        string group = arylstSelSubtaskCategories[i].ToString();

                        string selectGroupFilter = "group='" + group.Replace("'", "''") + "'";
                        DataRow[] filteredRows = _managerClass.Project_Scope_Manager.scopeSubTasks.Select(selectGroupFilter);
                        //Import filtered rows into the filtered DataTable.
                        if (filteredRows != null && filteredRows.Length > 0)
                        {
                            int count = 0;
                            foreach (wbs.subtaskRow dr in filteredRows)
                            {
                                // Positions 0..n-1 are written onto the manager's rows as well as
                                // onto the imported copies, so the swap works on consecutive
                                // values.
                                dr.index = count;
                                dtgroup.ImportRow(dr);
                                if (dr.id == arylstSelSubTasks[i].ToString())
                                {
                                    groupRowIndex = dr.index;
                                }
                                count++;
                            }
                        }



                        // groupRowIndex equal to Count - 1 means the subtask is last in its group,
                        // which leads to the cross-group branch.
                        if (groupRowIndex < dtgroup.Rows.Count - 1)
                        {
                            wbs.subtaskRow rowMoveup = (wbs.subtaskRow)dtgroup.Rows[groupRowIndex];
                            wbs.subtaskRow rowMovedown = (wbs.subtaskRow)dtgroup.Rows[groupRowIndex + 1];
                            // A selected lower neighbour is not swapped, so a selected block at
                            // the bottom keeps its order.
                            if (!arylstSelSubTasks.Contains(rowMovedown.id))
                            {
                                rowMoveup.index = rowMoveup.index + 1;
                                rowMovedown.index = rowMovedown.index - 1;
                                lst.Add(rowMoveup.index);
                                dtgroup = SortedTable(dtgroup);
                            }
                        }
                        else if (source != string.Empty)
                        {
                            // The Records count check makes sure a record exists below the
                            // selected one before it is read.
                            if (source == Convert.ToInt32(Library.Enumerations.ScopeItemSource.AddedAbove).ToString()
                                && grdWbsTask.Table.Records.Count > topRecordLocation + 1)
                            {
                                Syncfusion.Grouping.Record bottomRecord = grdWbsTask.Table.Records[topRecordLocation + 1];
                            
                                if (bottomRecord != null)
                                {
                                    string scopeItemSubTaskId = arylstSelSubTasks[i].ToString().Trim();
                                    string botCategory = bottomRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName).ToString().Trim();
                                    string botTaskId = bottomRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_IdColumn.ColumnName).ToString().Trim();
                                    string botIndex = bottomRecord.GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.task_indexColumn.ColumnName).ToString().Trim();

                                  
                                    wbs.subtaskRow row = _managerClass.Project_Scope_Manager.scopeSubTasks.FindByid(scopeItemSubTaskId);
                                    if (row != null)
                                    {
                                        row.group = botCategory.Trim();
                                        row.task_Id = botTaskId.Trim();
                                        row.task_id_copy = botTaskId.Trim();
                                        row.task_index = Convert.ToInt32(botIndex.Trim());
                                        // Saved through the manager, then the grid is rebound and
                                        // the method returns. Other selected subtasks are not
                                        // moved, and the selection is not restored.
                                        _managerClass.Project_Scope_Manager.SaveSubTask(row);
                                        cmbCategory.Text = botCategory;
                                        BindWbsGrid();
                                        return;
                                    }
                                }
                            }
                        }
                        if (dtgroup != null && dtgroup.Rows.Count > 0)
                        {
                            foreach (wbs.subtaskRow row in dtgroup.Rows)
                            {
                                // Each row is removed by primary key and re-imported, so the copy
                                // ends with the group's rows in sorted order and carrying their
                                // new index values.
                                copyScopeSubTask.Rows.Remove(copyScopeSubTask.Rows.Find(row.id));
                                copyScopeSubTask.ImportRow(row);
                            }

                            // Replacing the manager's table makes the next pass and BindWbsGrid
                            // read the reordered data.
                            this._managerClass.Project_Scope_Manager.scopeSubTasks = copyScopeSubTask;

                        }



                    }
                }

                // Rebinding rebuilds the records, so the moved subtasks are found again by id and
                // group and reselected. The last match becomes CurrentRecord.
                BindWbsGrid();
                for (int i = 0; i <= grdWbsTask.Table.Records.Count - 1; i++)
                {
                    if (arylstSelSubtaskCategories.Count > 0 && arylstSelSubTasks.Count > 0 &&
                        arylstSelSubTasks.Contains(grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.idColumn.ColumnName))
                        && arylstSelSubtaskCategories.Contains(grdWbsTask.Table.Records[i].GetValue(_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName)))
                    {
                        grdWbsTask.Table.Records[i].SetSelected(true);
                        grdWbsTask.Table.CurrentRecord = grdWbsTask.Table.Records[i];
                    }

                }

            }
            catch (Exception ex)
            {
                // Logged rather than rethrown, so arrowDown_Click still runs SetScroll afterwards.
                this.gen.WriteExceptionLog(ex);
            }
        }

        #region removing item from scope

        /// <summary>
        /// Acts only when the grid has a current record.
        /// </summary>
        private void RemoveItemFromScope(GridGroupingControl ggc)
        {
            if (ggc.Table.CurrentRecord != null)
            {
                // The two grids are told apart by comparing control names.
                bool isSubTask = (ggc.Name == this.grdWbsTask.Name);
                
            }
        }

        #endregion ##### removing item from scope
    
    }



}
