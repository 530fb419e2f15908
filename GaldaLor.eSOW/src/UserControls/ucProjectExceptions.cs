/*
 * Edits a project's exclusion and assumption lists in two grids, each bound to a DataTable whose
 * columns are a category, its details and a hidden id. PopulatePageFromFile fills both tables from
 * the ProjectExceptions entity held by managerClass. The SaveProjectException overloads read the
 * tables back into a new entity and store it there again, so managerClass must be set before
 * either runs. Toolbar handlers delete or swap rows, turning the grid's 1-based row index (row 0
 * is the header) into a table index by subtracting one. The add buttons open dialogs that are
 * given this control, the shared manager and the code 1 for exclusions or 2 for assumptions, the
 * same code AddRecords switches on. The export link copies both tables into a DataSet and hands it
 * to the exceptions manager together with a user-chosen path.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Grid;
using GaldaLor.eSOW.Library;
using Syncfusion.Windows.Forms.Grid.Grouping;
using GaldaLor.eSOW.Manager;


namespace GaldaLor.eSOW.UserControls
{
    public partial class ucProjectExceptions : UserControl
    {
        /// <summary>
        /// Switch for the custom width rule; it stays false until Load has built both grids, so
        /// width queries raised during setup keep the grid's own widths.
        /// </summary>
        bool proportionalCellSizing = false;
        /// <summary>
        /// Assigned only by PopulatePageFromFile, so the check in Load repopulates the grids only
        /// when that method has already run once.
        /// </summary>
        GaldaLor.eSOW.Entity.ProjectExceptions objProjectExceptionsEntity;
        /// <summary>
        /// Table bound to the exclusion grid; AddRecords and the Selected methods read this field,
        /// so any handler that binds a new table must also assign it here.
        /// </summary>
        DataTable dtListOfExclusion;
        /// <summary>
        /// Table bound to the assumption grid, kept in step with the grid in the same way as the
        /// exclusion table.
        /// </summary>
        DataTable dtListOfAssumptions;

        /// <summary>
        /// Source of catalogue and ad hoc items, shared with every dialog this control opens and
        /// read by AddRecords and the Selected methods.
        /// </summary>
        ExclusionInclusionManager manager;
        private ChooseCategoryForm _chooseCategory;
        /// <summary>
        /// Save, populate and export all read Project_Exceptions_Manager from this; the
        /// parameterless constructor leaves it null.
        /// </summary>
        public ManagerClass managerClass;

        /// <summary>
        /// Used to log exceptions in the handlers that catch errors instead of rethrowing them.
        /// </summary>
        GaldaLor.eSOW.Library.Common objCommon = new Common();

        #region Constructors

        /// <summary>
        /// Constructor
        /// </summary>
        public ucProjectExceptions()
        {
            InitializeComponent();
            manager = new ExclusionInclusionManager();
        }
        public ucProjectExceptions(ManagerClass _manager)
        {
            managerClass = _manager;
            InitializeComponent();
            manager = new ExclusionInclusionManager();
        }
        private void ucProjectExceptions_Load(object sender, EventArgs e)
        {
            try
            {
                // Loads one resource image through an ImageList and puts it on both Delete
                // buttons, the row-removal buttons of the two toolbars.
                ImageList imglist = new ImageList();
                imglist.Images.Add(Properties.Resources.Removeitem);
                toolStripBtnDelete.Image = imglist.Images[0];
                tolStripBtnDelete.Image = imglist.Images[0];

                #region Exclusion

                this.InitializeGrdExclusion();

                #endregion

                #region Assumption

                this.InitializeGrdAssumption();

                #endregion

                // Turned on only after both grids are bound, so width queries from here on use the
                // proportional rule.
                proportionalCellSizing = true;
                // Any failure while building or filling the grids is logged rather than thrown, so
                // the control still shows, possibly with empty grids.
                if (objProjectExceptionsEntity != null)
                {
                    PopulatePageFromFile();
                }
            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }
        }

        #endregion

        #region Grid Exclusion Methods

        /// <summary>
        /// Function to initialize grid.
        /// </summary>
        private void InitializeGrdExclusion()
        {
            try
            {
                //Clear all the Columns
                grdListOfExclusion.GridBoundColumns.Clear();

                // A new table is made on every call, so calling this drops all rows shown;
                // ClearAllValues and PopulatePageFromFile rely on that.
                dtListOfExclusion = new DataTable();
                DataColumn dtClm = new DataColumn("Exclusion", System.Type.GetType("System.String"));
                dtListOfExclusion.Columns.Add(dtClm);

                dtClm = new DataColumn("Exclusion Details", System.Type.GetType("System.String"));
                dtListOfExclusion.Columns.Add(dtClm);

                // The id is kept as a string and compared with catalogue ids by string equality in
                // SelectedExclusionRecords.
                dtClm = new DataColumn("ExclusionId", System.Type.GetType("System.String"));
                dtListOfExclusion.Columns.Add(dtClm);

                grdListOfExclusion.DataSource = dtListOfExclusion;

                // Widths are not fixed here; GetColWidth_grdListOfExclusion answers each width
                // query.
                this.grdListOfExclusion.Model.QueryColWidth -= new GridRowColSizeEventHandler(this.GetColWidth_grdListOfExclusion);
                this.grdListOfExclusion.Model.QueryColWidth += new GridRowColSizeEventHandler(this.GetColWidth_grdListOfExclusion);
                grdListOfExclusion.TableStyle.WrapText = true;
                // The id column is hidden by name but stays in the table, so save and the
                // duplicate checks can still read it.
                this.grdListOfExclusion.Model.HideCols["ExclusionId"] = true;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller; when the caller is Load, the error ends in the exception
                // log.
                throw ex;
            }
        }

        /// <summary>
        /// Function to initialize grid.
        /// </summary>
        private void InitializeGrdAssumption()
        {
            try
            {
                // Same three-column layout as the exclusion table: category, details and hidden
                // id; a new table on each call empties the grid.
                dtListOfAssumptions = new DataTable();
                DataColumn dtClm = new DataColumn("Assumption", System.Type.GetType("System.String"));
                dtListOfAssumptions.Columns.Add(dtClm);

                dtClm = new DataColumn("Assumption Details", System.Type.GetType("System.String"));
                dtListOfAssumptions.Columns.Add(dtClm);

                dtClm = new DataColumn("AssumptionId", System.Type.GetType("System.String"));
                dtListOfAssumptions.Columns.Add(dtClm);

                grdListOfAssumptions.DataSource = dtListOfAssumptions;

                this.grdListOfAssumptions.Model.QueryColWidth -= new GridRowColSizeEventHandler(this.GetColWidth_grdListOfAssumptions);
                this.grdListOfAssumptions.Model.QueryColWidth += new GridRowColSizeEventHandler(this.GetColWidth_grdListOfAssumptions);
                grdListOfAssumptions.TableStyle.WrapText = true;
                // The id column is hidden by name but stays in the table for save and the
                // duplicate checks.
                this.grdListOfAssumptions.Model.HideCols["AssumptionId"] = true;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Answers the exclusion grid's width query. Column 1, the category, is fixed at 150
        /// pixels; each column after it gets the client width less the row header column, split
        /// over ColCount - 2 columns, minus 155. With a client width of 980, a header width of 35
        /// and ColCount 3, that is (980 - 35) / 1 - 155 = 790. Column 0 and every query made before
        /// Load finishes keep the grid's own width.
        /// </summary>
        private void GetColWidth_grdListOfExclusion(object sender, GridRowColSizeEventArgs e)
        {
            try
            {
                if (proportionalCellSizing && e.Index > 1)
                {
                    // Float division, then truncation to int; ColCount - 2 is the number of
                    // columns after the category column.
                    e.Size = (int)(((float)(this.grdListOfExclusion.ClientRectangle.Width - this.grdListOfExclusion.Model.ColWidths[0])) / ((float)(grdListOfExclusion.Model.ColCount - 2)));
                    e.Size = e.Size - 155;
                    e.Handled = true;
                }
                else if (proportionalCellSizing)
                {
                    // Equivalent to e.Index == 1, the category column.
                    if (e.Index.ToString() == "1")
                    {
                        e.Size = 150;
                        e.Handled = true;
                    }
                }
            }
            catch (Exception ex)
            {
                // A failed width query is logged and the grid keeps the width it would have used
                // anyway.
                this.objCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Same rule as the exclusion grid, applied to the assumption grid: 150 pixels for column 1
        /// and an even share of the remaining width, less 155, for the columns after it.
        /// </summary>
        private void GetColWidth_grdListOfAssumptions(object sender, GridRowColSizeEventArgs e)
        {
            try
            {
                if (proportionalCellSizing && e.Index > 1)
                {
                    e.Size = (int)(((float)(this.grdListOfAssumptions.ClientRectangle.Width - this.grdListOfAssumptions.Model.ColWidths[0])) / ((float)(grdListOfAssumptions.Model.ColCount - 2)));
                    e.Size = e.Size - 155;
                    e.Handled = true;
                }
                else if (proportionalCellSizing)
                {
                    if (e.Index.ToString() == "1")
                    {
                        e.Size = 150;
                        e.Handled = true;
                    }
                }
            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }
        }

        //Declared for sorting datatable 
        private static DataTable SortDataTable(DataTable dt, string sort)
        {
            try
            {
                // Sorts dt in place and also returns a sorted copy: rows are first copied into an
                // empty clone in the order given by Select(null, sort), then dt is cleared and
                // refilled from that clone. The sort string uses DataTable.Select syntax, such as
                // a column name followed by ASC or DESC; an empty table gives two empty tables.
                DataTable dtModified = dt.Clone();

                int count = dt.Rows.Count;

                DataRow[] dr = dt.Select(null, sort);
                for (int x = 0; x < count; x++)
                {
                    object[] dtarr = new object[dt.Columns.Count];
                    for (int y = 0; y < dt.Columns.Count; y++)
                    {
                        dtarr[y] = dr[x][y];
                    }
                    DataRow dw = dtModified.NewRow();
                    dw.ItemArray = dtarr;
                    dtModified.Rows.Add(dw);
                }

                // Clearing removes the rows but keeps the columns, so the sorted rows can be added
                // back in their new order.
                dt.Rows.Clear();
                for (int x = 0; x < dtModified.Rows.Count; x++)
                {
                    object[] dtarr = new object[dt.Columns.Count];
                    for (int y = 0; y < dt.Columns.Count; y++)
                    {
                        dtarr[y] = dtModified.Rows[x][y];
                    }
                    DataRow dw = dt.NewRow();
                    dw.ItemArray = dtarr;
                    dt.Rows.Add(dw);
                }
                return dtModified;

            }
            catch (Exception exe)
            {
                throw exe;
            }
        }
        #endregion Grid Methods

        #region Click Events

        /// <summary>
        /// Save The Data 
        /// </summary>
        public bool SaveProjectException()
        {
            // Starts true and turns false for any row with an empty category or details; such rows
            // are left out of the saved entity, but the other rows are still saved.
            bool isSave = true;
            try
            {
                // Commits pending cell edits so that text still open in a cell reaches the
                // DataTable before it is read.
                grdListOfExclusion.CommitChanges();
                grdListOfAssumptions.CommitChanges();

                // Puts the current cell back into edit mode after the commit, so the user's open
                // cell stays open.
                if (grdListOfExclusion.CurrentCell != null)
                    grdListOfExclusion.CurrentCell.BeginEdit();
                if (grdListOfAssumptions.CurrentCell != null)
                    grdListOfAssumptions.CurrentCell.BeginEdit();

                // A new entity replaces the manager's one below, so rows deleted from the grid
                // also disappear from the stored data.
                GaldaLor.eSOW.Entity.ProjectExceptions objProjExceptions = new GaldaLor.eSOW.Entity.ProjectExceptions();

                DataTable dtExclusion = (DataTable)grdListOfExclusion.DataSource;
                if (dtExclusion != null && dtExclusion.Rows.Count > 0)
                {
                    foreach (DataRow dr in dtExclusion.Rows)
                    {
                        // Columns are read by position: 0 category, 1 details, 2 id; the entity
                        // constructor takes the id first. A DBNull cell gives an empty string, so
                        // a blank category or details fails this test.
                        if (dr[0].ToString() != string.Empty && dr[1].ToString() != string.Empty)
                        {
                            objProjExceptions.listOfExclusions.Add(new GaldaLor.eSOW.Entity.ProjectExceptions.ListOfExclusions(dr[2].ToString(), dr[0].ToString(), dr[1].ToString()));
                        }
                        else
                        {
                            isSave = false;
                        }
                    }
                }

                DataTable dtAssumptions = (DataTable)grdListOfAssumptions.DataSource;
                if (dtAssumptions != null && dtAssumptions.Rows.Count > 0)
                {
                    foreach (DataRow dr in dtAssumptions.Rows)
                    {
                        if(dr[0].ToString() != string.Empty && dr[1].ToString() != string.Empty)
                        {
                            objProjExceptions.listOfAssumptions.Add(new GaldaLor.eSOW.Entity.ProjectExceptions.ListOfAssumptions(dr[2].ToString(), dr[0].ToString(), dr[1].ToString()));
                        }
                        else
                        {
                            isSave = false;
                        }
                    }
                }
                // Stored even when isSave is false, so the complete rows are kept whatever the
                // caller does with the result.
                managerClass.Project_Exceptions_Manager.ProjectExceptions = objProjExceptions;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return isSave;
        }

        /// <summary>
        /// Save The Data 
        /// </summary>
        public bool SaveProjectException(bool isCallForAutosave)
         {
            // Same steps as the parameterless save, but every row is kept, including rows with a
            // blank category or details, and the result is true unless something throws.
            try
            {

                grdListOfExclusion.CommitChanges();
                grdListOfAssumptions.CommitChanges();

                if (grdListOfExclusion.CurrentCell != null)
                    grdListOfExclusion.CurrentCell.BeginEdit();
                if (grdListOfAssumptions.CurrentCell != null)
                    grdListOfAssumptions.CurrentCell.BeginEdit();

                GaldaLor.eSOW.Entity.ProjectExceptions objProjExceptions = new GaldaLor.eSOW.Entity.ProjectExceptions();

                DataTable dtExclusion = (DataTable)grdListOfExclusion.DataSource;

                if (dtExclusion != null && dtExclusion.Rows.Count > 0)
                {
                    foreach (DataRow dr in dtExclusion.Rows)
                    {

                        objProjExceptions.listOfExclusions.Add(new GaldaLor.eSOW.Entity.ProjectExceptions.ListOfExclusions(dr[2].ToString(), dr[0].ToString(), dr[1].ToString()));
                    }
                }

                DataTable dtAssumptions = (DataTable)grdListOfAssumptions.DataSource;
                if (dtAssumptions != null && dtAssumptions.Rows.Count > 0)
                {
                    foreach (DataRow dr in dtAssumptions.Rows)
                    {
                        objProjExceptions.listOfAssumptions.Add(new GaldaLor.eSOW.Entity.ProjectExceptions.ListOfAssumptions(dr[2].ToString(), dr[0].ToString(), dr[1].ToString()));

                    }
                }
                // Replaces the manager's entity with one built from every row shown in both grids.
                managerClass.Project_Exceptions_Manager.ProjectExceptions = objProjExceptions;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// To populate data to grid from the file
        /// </summary>
        /// <returns></returns>
        public bool PopulatePageFromFile()
        {
            try
            {
                // Reads the entity from the manager and keeps it in the field; a null manager or
                // entity throws to the caller.
                objProjectExceptionsEntity = managerClass.Project_Exceptions_Manager.ProjectExceptions;
                // Recreating the table discards the rows shown before, so the grid ends up holding
                // only the entity's items, not a merge.
                InitializeGrdExclusion();
                foreach (GaldaLor.eSOW.Entity.ProjectExceptions.ListOfExclusions objListOfExclusion in objProjectExceptionsEntity.listOfExclusions)
                {
                    DataRow row = dtListOfExclusion.NewRow();

                    // Columns 0, 1 and 2 get number, details and id, while save passes them to the
                    // entity constructor in the order id, number, details.
                    row[0] = objListOfExclusion.ExclusionNumber;
                    row[1] = objListOfExclusion.ExclusionDetails;
                    row[2] = objListOfExclusion.Exclusion_Id;

                    dtListOfExclusion.Rows.Add(row);
                }
                grdListOfExclusion.DataSource = dtListOfExclusion;

                // The assumption table is rebuilt in the same way from the entity's assumption
                // list.
                InitializeGrdAssumption();
                foreach (GaldaLor.eSOW.Entity.ProjectExceptions.ListOfAssumptions objListOfAssumption in objProjectExceptionsEntity.listOfAssumptions)
                {
                    DataRow row = dtListOfAssumptions.NewRow();

                    row[0] = objListOfAssumption.AssumptionNumber;
                    row[1] = objListOfAssumption.AssumptionDetails;
                    row[2] = objListOfAssumption.Assumption_Id;

                    dtListOfAssumptions.Rows.Add(row);
                }
                this.grdListOfAssumptions.DataSource = dtListOfAssumptions;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// Function to Clear all the values in all controls
        /// </summary>
        public void ClearAllValues()
        {
            try
            {
                // Recreating both tables empties both grids; the manager's stored entity stays as
                // it is until the next save.
                this.InitializeGrdExclusion();
                this.InitializeGrdAssumption();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion


        #region Exclusion Records

        /// <summary>
        /// Event raised on clicking Delete button in toolstrip
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tolStripBtnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                // Commits any open edit first, so the removed row matches what the table holds.
                grdListOfExclusion.CommitChanges();

                // Grid rows count from 1 because row 0 is the header, so grid row n is table row n
                // - 1; the range test rejects the header and rows past the end of the table.
                int rowID = grdListOfExclusion.CurrentCell.RowIndex;

                DataTable dt = (DataTable)grdListOfExclusion.DataSource;

                if (rowID > 0 && rowID <= dt.Rows.Count)
                {
                    // Removed in place, so dtListOfExclusion still refers to the bound table and
                    // no field update is needed.
                    dt.Rows.RemoveAt(rowID - 1);
                    this.grdListOfExclusion.DataSource = dt;
                    if (rowID == 1)
                    {
                        grdListOfExclusion.CurrentCell.MoveDown(rowID);
                    }
                    // Reselects the whole row holding the current cell, but only when a selection
                    // already existed.
                    if (grdListOfExclusion.Selections.Count > 0)
                    {
                        this.grdListOfExclusion.Selections.Clear();
                        this.grdListOfExclusion.Selections.Add(GridRangeInfo.Row(grdListOfExclusion.CurrentCell.RowIndex));
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors, such as having no current cell, are logged and the list is left
                // unchanged.
                this.objCommon.WriteExceptionLog(ex);
            }

        }
        #endregion

        #region Assumption Records

        /// <summary>
        /// Assumption counterpart of the exclusion Delete handler: grid row n removes table row n -
        /// 1 in place.
        /// </summary>
        private void toolStripBtnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                grdListOfAssumptions.CommitChanges();

                int rowID = grdListOfAssumptions.CurrentCell.RowIndex;

                DataTable dt = (DataTable)grdListOfAssumptions.DataSource;

                if (rowID > 0 && rowID <= dt.Rows.Count)
                {
                    dt.Rows.RemoveAt(rowID - 1);
                    this.grdListOfAssumptions.DataSource = dt;
                    if (rowID == 1)
                    {
                        grdListOfAssumptions.CurrentCell.MoveDown(rowID);
                    }
                    if (grdListOfAssumptions.Selections.Count > 0)
                    {
                        this.grdListOfAssumptions.Selections.Clear();
                        this.grdListOfAssumptions.Selections.Add(GridRangeInfo.Row(grdListOfAssumptions.CurrentCell.RowIndex));
                    }
                }
            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }

        }

        #endregion

        #region Exclusion Move Upward and Downward

        /// <summary>
        /// Event raised on clicking Up button in toolstrip
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void toolStripBtnUp_Click(object sender, EventArgs e)
        {
            try
            {
                // Commits the open edit so the swap uses current cell values.
                grdListOfExclusion.CommitChanges();

                DataTable dt = (DataTable)grdListOfExclusion.DataSource;
                // Table index of the current row, the grid row less the header row.
                int rowID = grdListOfExclusion.CurrentCell.RowIndex - 1;
                // Clone copies only the columns; rows are then imported in the new order.
                DataTable dtModified = dt.Clone();

                // The top row, index 0, cannot move up, and the header or any row past the end is
                // rejected.
                if (rowID > 0 && rowID < dt.Rows.Count)
                {
                    // Rows before the pair are copied, then the current row, then the one above
                    // it, then the rest. With A, B, C, D and the cursor on grid row 3, rowID is 2:
                    // A is copied, then C and B, then D, giving A, C, B, D.
                    for (int i = 0; i < rowID - 1; i++)
                    {
                        dtModified.ImportRow(dt.Rows[i]);
                    }
                    dtModified.ImportRow(dt.Rows[rowID]);
                    dtModified.ImportRow(dt.Rows[rowID - 1]);

                    if (dt.Rows.Count - 1 > rowID)
                    {
                        for (int i = rowID + 1; i < dt.Rows.Count; i++)
                        {
                            dtModified.ImportRow(dt.Rows[i]);
                        }
                    }

                    if (dtModified.Rows.Count > 0)
                    {
                        // The grid is bound to the new table and the field follows it, so
                        // AddRecords and the Selected methods see the new order.
                        grdListOfExclusion.DataSource = dtModified;
                        dtListOfExclusion = dtModified;
                    }

                    // Counted from grid row 1, a move of rowID - 1 rows reaches grid row rowID,
                    // where the moved item now sits; in the example C ends on grid row 2. With
                    // rowID 1 the item is already on grid row 1, so no move is made.
                    if (rowID > 1)
                    {
                        grdListOfExclusion.CurrentCell.MoveDown(rowID - 1);
                    }

                    // Reselects the whole row under the current cell, but only when a selection
                    // already existed.
                    if (grdListOfExclusion.Selections.Count > 0)
                    {
                        this.grdListOfExclusion.Selections.Clear();
                        this.grdListOfExclusion.Selections.Add(GridRangeInfo.Row(grdListOfExclusion.CurrentCell.RowIndex));
                    }

                }

            }
            catch (Exception ex)
            {
                // Errors, such as having no current cell, are logged and the table is left as it
                // was.
                this.objCommon.WriteExceptionLog(ex);
            }

        }
        #endregion

        #region Assumption Move Upward and Downward
        /// <summary>
        /// Assumption counterpart of the exclusion Move Up handler, with the same index rules, row
        /// order and cursor move.
        /// </summary>
        private void toolStripBtnAssumeUp_Click(object sender, EventArgs e)
        {
            try
            {
                grdListOfAssumptions.CommitChanges();

                DataTable dt = (DataTable)grdListOfAssumptions.DataSource;
                int rowID = grdListOfAssumptions.CurrentCell.RowIndex - 1;
                DataTable dtModified = dt.Clone();

                if (rowID > 0 && rowID < dt.Rows.Count)
                {
                    for (int i = 0; i < rowID - 1; i++)
                    {
                        dtModified.ImportRow(dt.Rows[i]);
                    }
                    dtModified.ImportRow(dt.Rows[rowID]);
                    dtModified.ImportRow(dt.Rows[rowID - 1]);

                    if (dt.Rows.Count - 1 > rowID)
                    {
                        for (int i = rowID + 1; i < dt.Rows.Count; i++)
                        {
                            dtModified.ImportRow(dt.Rows[i]);
                        }
                    }

                    if (dtModified.Rows.Count > 0)
                    {
                        grdListOfAssumptions.DataSource = dtModified;
                        dtListOfAssumptions = dtModified;
                    }

                    if (rowID > 1)
                    {
                        grdListOfAssumptions.CurrentCell.MoveDown(rowID - 1);
                    }

                    if (grdListOfAssumptions.Selections.Count > 0)
                    {
                        this.grdListOfAssumptions.Selections.Clear();
                        this.grdListOfAssumptions.Selections.Add(GridRangeInfo.Row(grdListOfAssumptions.CurrentCell.RowIndex));
                    }

                }

            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }

        }
        /// <summary>
        /// Event raised on clicking Down button in toolstrip
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void toolStripBtnDown_Click(object sender, EventArgs e)
        {
            try
            {
                grdListOfExclusion.CommitChanges();

                DataTable dt = (DataTable)grdListOfExclusion.DataSource;
                int rowID = grdListOfExclusion.CurrentCell.RowIndex - 1;
                DataTable dtModified = dt.Clone();

                // The last row cannot move down; index 0 is allowed.
                if (rowID >= 0 && rowID < dt.Rows.Count - 1)
                {
                    // Copies the rows before the pair, then the next row, then the current one,
                    // then everything after. With A, B, C, D and the cursor on grid row 2, rowID
                    // is 1: A, then C and B, then D.
                    for (int i = 0; i < rowID; i++)
                    {
                        dtModified.ImportRow(dt.Rows[i]);
                    }
                    dtModified.ImportRow(dt.Rows[rowID + 1]);
                    dtModified.ImportRow(dt.Rows[rowID]);

                    if (dt.Rows.Count - 1 > rowID)
                    {
                        for (int i = rowID + 2; i < dt.Rows.Count; i++)
                        {
                            dtModified.ImportRow(dt.Rows[i]);
                        }
                    }

                    if (dtModified.Rows.Count > 0)
                    {
                        // The grid is bound to the new table and the field follows it, so later
                        // adds and lookups see the new order.
                        grdListOfExclusion.DataSource = dtModified;
                        dtListOfExclusion = dtModified;
                    }

                    // A move of rowID + 1 rows down, counted from grid row 1, reaches grid row
                    // rowID + 2, the new place of the moved item; in the example B ends on grid
                    // row 3.
                    grdListOfExclusion.CurrentCell.Move(GridDirectionType.Down, rowID + 1,false);

                    if (grdListOfExclusion.Selections.Count > 0)
                    {
                        this.grdListOfExclusion.Selections.Clear();
                        this.grdListOfExclusion.Selections.Add(GridRangeInfo.Row(grdListOfExclusion.CurrentCell.RowIndex));
                    }
                }
            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }
        }
        /// <summary>
        /// Assumption counterpart of the exclusion Move Down handler, with the same index rules,
        /// row order and cursor move.
        /// </summary>
        private void toolStripBtnAssumeDown_Click(object sender, EventArgs e)
        {
            try
            {
                grdListOfAssumptions.CommitChanges();

                DataTable dt = (DataTable)grdListOfAssumptions.DataSource;
                int rowID = grdListOfAssumptions.CurrentCell.RowIndex - 1;
                DataTable dtModified = dt.Clone();

                if (rowID >= 0 && rowID < dt.Rows.Count - 1)
                {
                    for (int i = 0; i < rowID; i++)
                    {
                        dtModified.ImportRow(dt.Rows[i]);
                    }
                    dtModified.ImportRow(dt.Rows[rowID + 1]);
                    dtModified.ImportRow(dt.Rows[rowID]);

                    if (dt.Rows.Count - 1 > rowID)
                    {
                        for (int i = rowID + 2; i < dt.Rows.Count; i++)
                        {
                            dtModified.ImportRow(dt.Rows[i]);
                        }
                    }

                    if (dtModified.Rows.Count > 0)
                    {
                        grdListOfAssumptions.DataSource = dtModified;
                        dtListOfAssumptions = dtModified;
                    }

                    grdListOfAssumptions.CurrentCell.Move(GridDirectionType.Down, rowID + 1, false);

                    if (grdListOfAssumptions.Selections.Count > 0)
                    {
                        this.grdListOfAssumptions.Selections.Clear();
                        this.grdListOfAssumptions.Selections.Add(GridRangeInfo.Row(grdListOfAssumptions.CurrentCell.RowIndex));
                    }
                }
            }
            catch (Exception ex)
            {
                this.objCommon.WriteExceptionLog(ex);
            }
        }
        #endregion Move Upward and Downward

        private void tolstripAddRecord_Click(object sender, EventArgs e)
        {
            try
            {
                // Code 1 stands for exclusions, the value AddRecords treats as its exclusion case;
                // the dialog gets this control and the shared manager.
                this._chooseCategory = new ChooseCategoryForm(this.manager, 1, this);
                this._chooseCategory.ShowDialog(this);
                // Gives focus back to the exclusion grid once the modal dialog has closed.
                grdListOfExclusion.Select();
                this.SelectedExclusionRecords();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void tolBtnAddRecord_Click(object sender, EventArgs e)
        {
            try
            {
                // Code 2 stands for assumptions, the value AddRecords treats as its assumption
                // case.
                this._chooseCategory = new ChooseCategoryForm(this.manager,2, this);
                this._chooseCategory.ShowDialog(this);
                grdListOfAssumptions.Select();

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Adds the catalogue items whose id is in selected and is not already shown. Rows are
        /// appended in the catalogue's order, not the order of selected, and codes other than 1 and
        /// 2 do nothing. With selected {a, b} and a already in the grid, only b is added.
        /// </summary>
        public void AddRecords(List<string> selected, int actingFor)
        {
            try
            {
                DataRow r;
                switch (actingFor)
                {
                    case 2:
                        {
                            // Ids already in the grid are gathered before the loop, so a catalogue
                            // item is not added a second time and an empty selection adds nothing.
                            List<string> selectedAssumptions = this.SelectedAssumptionRecords();

                            foreach (assumptions.assumptionRow row in manager.AssumptionDataTable)
                            {
                                if (selected.Contains(row.id) && !selectedAssumptions.Contains(row.id))
                                {
                                    r = dtListOfAssumptions.NewRow();
                                    // The catalogue category goes to the first column and its text
                                    // to the details.
                                    r["Assumption"] = row.category;
                                    r["Assumption Details"] = row.text;
                                    r["AssumptionId"] = row.id;
                                    dtListOfAssumptions.Rows.Add(r);
                                }
                            }
                            grdListOfAssumptions.DataSource = dtListOfAssumptions;
                        }
                        break;
                    case 1:
                        // Same filtering for exclusions: in selected, not already shown, appended
                        // in catalogue order.
                        List<string> selectedExclusions = this.SelectedExclusionRecords();
                        foreach (exclusions.exclusionRow row in manager.ExclusionDataTable)
                        {
                            if (selected.Contains(row.id) && !selectedExclusions.Contains(row.id))
                            {
                                r = dtListOfExclusion.NewRow();
                                r["Exclusion"] = row.category;
                                r["Exclusion Details"] = row.text;
                                r["ExclusionId"] = row.id;
                                dtListOfExclusion.Rows.Add(r);
                            }
                        }

                        grdListOfExclusion.DataSource = dtListOfExclusion;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void tolStripAddAdHocExclusion_Click(object sender, EventArgs e)
        {
            try
            {
                AddAdHocCategory _adHocCategory = new AddAdHocCategory(this.manager, 1, this);
                _adHocCategory.ShowDialog(this);
                grdListOfExclusion.Select();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Ad hoc overload: items come from the manager's ad hoc data, and the first column gets
        /// adHocType in place of the row's own category. Items already shown are found by
        /// SelectedAdHocAsumption or SelectedAdHocExclusion, which match on category and text, not
        /// on id.
        /// </summary>
        public void AddRecords(List<string> selected, int actingFor,string adHocType)
        {           
            try
            {
                DataRow r;
                switch (actingFor)
                {
                    case 2:
                        {
                            List<string> assumptions = this.SelectedAdHocAsumption();

                            foreach (adhocassumptions.adhocassumptionRow row in this.manager.GetAdHocAssumptionData())
                            {
                                if (selected.Contains(row.id) && !assumptions.Contains(row.id))
                                {
                                    r = dtListOfAssumptions.NewRow();
                                    r["Assumption"] = adHocType;
                                    r["Assumption Details"] = row.text;
                                    r["AssumptionId"] = row.id;
                                    dtListOfAssumptions.Rows.Add(r);
                                }
                            }
                            grdListOfAssumptions.DataSource = dtListOfAssumptions;
                        }
                        break;
                    case 1:
                        // Ad hoc exclusions already in the grid are gathered before the loop, so
                        // none is added twice.
                        List<string> exclusions = this.SelectedAdHocExclusion();
                        foreach (adhocexclusions.adhocexclusionRow row in this.manager.GetAdHocExclusionData())
                        {
                            if (selected.Contains(row.id) && !exclusions.Contains(row.id))
                            {
                                r = dtListOfExclusion.NewRow();
                                r["Exclusion"] = adHocType;
                                r["Exclusion Details"] = row.text;
                                r["ExclusionId"] = row.id;
                                dtListOfExclusion.Rows.Add(r);
                            }
                        }

                        grdListOfExclusion.DataSource = dtListOfExclusion;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void tolBtnAddAdHocAssumption_Click(object sender, EventArgs e)
        {
            try
            {
                AddAdHocCategory _adhocCategory = new AddAdHocCategory(this.manager, 2, this);
                _adhocCategory.ShowDialog(this);
                grdListOfAssumptions.Select();               
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Returns the ids of catalogue exclusions shown in the grid by comparing each catalogue id
        /// with each row's hidden id. An id is listed once per matching row, so repeated rows give
        /// repeated ids.
        /// </summary>
        public List<string> SelectedExclusionRecords()
        {
            try
            {
                List<string> ids = new List<string>();
                foreach (exclusions.exclusionRow row in manager.ExclusionDataTable)
                {
                    foreach (DataRow gridRow in dtListOfExclusion.Rows)
                    {
                        if (row.id == gridRow["ExclusionId"].ToString())
                        {
                            ids.Add(row.id);
                        }
                    }
                }
                return ids;
            }
            catch (Exception exe)
            {
                throw exe;
            }
        }

        /// <summary>
        /// Matches ad hoc exclusions against grid rows on both the Exclusion and Exclusion Details
        /// columns rather than the id, and returns the ad hoc ids; a row whose text was edited no
        /// longer matches.
        /// </summary>
        public List<string> SelectedAdHocExclusion()
        {
            try
            {
                List<string> ids = new List<string>();
                foreach (adhocexclusions.adhocexclusionRow row in this.manager.GetAdHocExclusionData())
                {
                    foreach (DataRow gridRow in dtListOfExclusion.Rows)
                    {
                        if (row.category == gridRow["Exclusion"].ToString() && row.text == gridRow["Exclusion Details"].ToString())
                        {
                            ids.Add(row.id);
                        }
                    }
                }
                return ids;
            }
            catch (Exception exe)
            {
                throw exe;
            }
        }

        /// <summary>
        /// Returns the ids of catalogue assumptions shown in the grid, compared with each row's
        /// hidden AssumptionId; an id is listed once per matching row.
        /// </summary>
        public List<string> SelectedAssumptionRecords()
        {
            try
            {
                List<string> ids = new List<string>();
                foreach (assumptions.assumptionRow row in manager.AssumptionDataTable)
                {
                    foreach (DataRow gridRow in dtListOfAssumptions.Rows)
                    {
                        if (row.id == gridRow["AssumptionId"].ToString())
                        {
                            ids.Add(row.id);
                        }
                    }
                }
                return ids;
            }
            catch (Exception exe)
            {
                throw exe;
            }
        }

        /// <summary>
        /// Matches ad hoc assumptions against grid rows on both the Assumption and Assumption
        /// Details columns rather than the id, and returns the ad hoc ids.
        /// </summary>
        public List<string> SelectedAdHocAsumption()
        {
            try
            {
                List<string> ids = new List<string>();
                foreach (adhocassumptions.adhocassumptionRow row in this.manager.GetAdHocAssumptionData())
                {
                    foreach (DataRow gridRow in dtListOfAssumptions.Rows)
                    {
                        if (row.category == gridRow["Assumption"].ToString() && row.text == gridRow["Assumption Details"].ToString())
                        {
                            ids.Add(row.id);
                        }
                    }
                }
                return ids;
            }
            catch (Exception exe)
            {
                throw exe;
            }
        }

        /// <summary>
        /// To handle export to Excel
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void lnkExport_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                DataTable ExclusionTable;
                DataTable AssumptionTable;

                // The bound tables themselves are renamed; the names carry over to the copies put
                // into the DataSet below.
                ExclusionTable = (DataTable)grdListOfExclusion.DataSource;
                ExclusionTable.TableName = "Exclusions";

                AssumptionTable = (DataTable)grdListOfAssumptions.DataSource;
                AssumptionTable.TableName = "Assumptions";
                string strProjectName;
                // Nothing happens when both lists are empty.
                if (ExclusionTable.Rows.Count != 0 || AssumptionTable.Rows.Count != 0)
                {

                    // The project name comes from the enclosing MainForm when one is found,
                    // otherwise from Common.ProjectNameWithoutVersion.
                    MainForm parent = (MainForm)GaldaLor.eSOW.Library.Common.GetParentFormByName(this.Parent, "MainForm");

                    if (parent != null)
                    {
                        strProjectName = parent.ProjectName;
                    }
                    else
                    {
                        strProjectName = GaldaLor.eSOW.Library.Common.ProjectNameWithoutVersion;
                    }
                    SaveFileDialog saveFileDialog1 = new SaveFileDialog();

                    // Builds the suggested file name: with "Project Name: Alpha Beta" the prefix
                    // is dropped and the suffix added; after trimming, spaces become underscores
                    // and \ / : * ? < > | are removed, giving Alpha_Beta_ProjectExceptions.
                    strProjectName = strProjectName.Replace("Project Name:", "");
                    strProjectName = strProjectName + "_ProjectExceptions";


                    saveFileDialog1.FileName = strProjectName.Trim().Replace(" ", "_").Replace(@"\", "").Replace(@"/", "").Replace(@":", "").Replace(@"*", "").Replace(@"?", "").Replace(@"<", "").Replace(@">", "").Replace(@"|", "");
                    saveFileDialog1.Filter = "Microsoft Office Excel Workbook (*.xls)|*.xls";

                    DialogResult result = saveFileDialog1.ShowDialog(this);

                    if (result == DialogResult.OK)
                    {
                        string Path = saveFileDialog1.FileName;

                        if (Path != string.Empty)
                        {
                            DataSet objDataSet = new DataSet();

                            // Copies are added because a DataTable can belong to only one DataSet,
                            // and the grids' own tables stay out of the export.
                            objDataSet.Tables.Add(ExclusionTable.Copy());
                            objDataSet.Tables.Add(AssumptionTable.Copy());


                            // The export runs only when ParentForm is not null, and it passes
                            // MainForm.ProjectName as it is, without the prefix removal used for
                            // the file name.
                            MainForm objMainForm = (MainForm)this.ParentForm;
                            if (objMainForm != null)
                            {
                                managerClass.Project_Exceptions_Manager.ExportExceptionsToExcel(objDataSet, Path, objMainForm.ProjectName);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors from the dialog or the export are logged, and the grids are left
                // unchanged.
                objCommon.WriteExceptionLog(ex);
            }

        }
        private void grdListOfExclusion_DrawCell(object sender, GridDrawCellEventArgs e)
        {
            // Fits the row height to its content on every cell paint, so wrapped text shows in
            // full.
            this.grdListOfExclusion.Model.RowHeights.ResizeToFit(GridRangeInfo.Row(e.RowIndex));
        }

        private void grdListOfAssumptions_DrawCell(object sender, GridDrawCellEventArgs e)
        {
            // Same height fitting for the assumption grid, so wrapped details show in full.
            this.grdListOfAssumptions.Model.RowHeights.ResizeToFit(GridRangeInfo.Row(e.RowIndex));
        }
        #region Delete Adhoc

        private void toolStripBtnAdhocDelete_Click(object sender, EventArgs e)
        {
            // Code 1 opens the ad hoc delete dialog for exclusions on the shared manager; rows
            // already shown in the grid are not removed here.
            DeleteAdHoc objDeleteAdHoc = new DeleteAdHoc(1, this.manager);
            objDeleteAdHoc.ShowDialog(this);
            grdListOfExclusion.Select();           
        }

        private void toolStripBtnAssumptionDelete_Click(object sender, EventArgs e)
        {

            // Code 2 opens the ad hoc delete dialog for assumptions; focus then goes to the group
            // box holding the assumption grid.
            DeleteAdHoc objDeleteAdHoc = new DeleteAdHoc(2, this.manager);
            objDeleteAdHoc.ShowDialog(this);
            grpListOfAssumptions.Select();
        }
        #endregion

        #region Help

        /// <summary>
        /// Method to call from ScopeEditor on change of the help file. Sets the help file and linking the help to the controls.
        /// </summary>
        /// <param name="SESHelpProvider"></param>
        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.project_exceptionDataTable dtHelp)
        {
            // Does nothing unless both the help provider and the help table are given.
            if (SESHelpProvider != null && dtHelp != null)
            {
                foreach (HelpContext.project_exceptionRow rw in dtHelp.Rows)
                {
                    // Rows with no control name are skipped; Find searches nested controls, and
                    // only the first match gets the keyword and the Topic navigator.
                    if (rw.control != "")
                    {
                        Control[] c = this.Controls.Find(rw.control, true);
                        if (c != null && c.Length > 0)
                        {
                            SESHelpProvider.SetHelpKeyword(c[0], rw.context_keyword);
                            SESHelpProvider.SetHelpNavigator(c[0], HelpNavigator.Topic);
                        }
                    }
                }
            }
        }
        #endregion
    }
}
