/*
 * Lets the user pick library or ad-hoc exclusions (mode 1) or assumptions (mode 2) and hands their
 * ids to the owning ucProjectExceptions control. Load fills the category drop-down from the
 * manager's table. Each change of category rebinds the grid to a filtered copy or to the ad-hoc
 * table, then re-ticks the ids the parent already holds. Add sends every ticked id in one call and
 * closes, a double-click sends one id and keeps the dialog open, and delete removes ticked ad-hoc
 * rows from the saved library. Helper methods rethrow, so their errors reach the event handlers,
 * which log them through oCommon.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.UserControls;
using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW
{
    public partial class ChooseCategoryForm : Form
    {
        /// <summary>
        /// Placeholder shown first in the drop-down; whenever it is the current text, the grid is
        /// reset to an empty table instead of being filled.
        /// </summary>
        const string SELECT = "--Select Category--"; 
        /// <summary>
        /// Supplies the library exclusion and assumption tables and loads and saves the ad-hoc
        /// tables; only the three-argument constructor sets it.
        /// </summary>
        private ExclusionInclusionManager _manager;
        /// <summary>
        /// Mode of the dialog: 1 works on exclusions, 2 on assumptions; any other value, including
        /// the 0 left by the parameterless constructor, makes every mode branch do nothing.
        /// </summary>
        private int _actingFor;
        /// <summary>
        /// Receives chosen ids through AddRecords and supplies the ids already chosen, which
        /// CheckSelected uses to pre-tick rows.
        /// </summary>
        eSOW.UserControls.ucProjectExceptions parent;
        Common oCommon;

        /// <summary>
        /// Leaves _manager and parent null and _actingFor at 0, so Load fills no categories and
        /// every mode branch is skipped.
        /// </summary>
        public ChooseCategoryForm()
        {
            InitializeComponent();
            oCommon = new Common();
        }
        /// <summary>
        /// All three arguments are kept for the life of the dialog and are read by every later step
        /// that depends on the mode.
        /// </summary>
        public ChooseCategoryForm(ExclusionInclusionManager manager, int actingFor, eSOW.UserControls.ucProjectExceptions userControl)
        {
            InitializeComponent();
            oCommon = new Common();
            _manager = manager;
            _actingFor = actingFor;
            parent = userControl;
        }

        private void ChooseCategoryForm_Load(object sender, EventArgs e)
        {
            try
            {
                //set form's location to center of the screen
                this.StartPosition = FormStartPosition.CenterScreen;

                this.Icon = Library.Common.ConvertIntoIconFromImage(Properties.Resources.dollaricon_short);

                // Fills the drop-down for the mode; an unknown mode leaves the sample items set on
                // the combo box in place.
                switch (_actingFor)
                { 
                    case 1://Exception-Exclusion
                        PrepareFormForExcluaion();
                        break;
                    case 2://Service Risks- Assumption
                        PrepareFormForAssumption();
                        break;
                }
                //Prepare the grid
                PrepareGrid();
                // The title is rebuilt from the shared project name and replaces the fixed text
                // set at design time.
                this.Text = Common.ProjectNameWithoutVersion + ":Select Category";
            }
            catch (Exception ex)
            {
                // The setup helpers rethrow, so their failures are logged here and the dialog
                // still opens.
                oCommon.WriteExceptionLog(ex);
            }
        }

        private void PrepareFormForExcluaion()
        {
            try
            {
                //Populate the dropdown
                PopulateDropDownForExclusion();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        //Populate the dropdown with the categories and disticnt category from the table
        private void PopulateDropDownForExclusion()
        {
            try
            {
                // Categories keep the order in which they first appear in the library table, and
                // Contains skips repeats. For example, rows with categories A, B, A give the
                // placeholder, A, B, then the ad-hoc entry; an empty table gives only the
                // placeholder and the ad-hoc entry.
                List<string> categories = new List<string>();
                categories.Add(SELECT);
                foreach (exclusions.exclusionRow row in _manager.ExclusionDataTable)
                {
                    if (!categories.Contains(row.category))
                    {
                        categories.Add(row.category);
                    }
                }
                // PopulateGrid, btnAdd_Click and grdRecords_CellDoubleClick compare against this
                // exact text to switch to the ad-hoc table, so the strings must stay identical.
                categories.Add("Adhoc Exclusion");
                // Binding replaces the sample items, and the placeholder, being first, is the
                // initial selection.
                ddCategories.DataSource = categories;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void ddCategories_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                // Both modes follow the same path: the placeholder clears the grid and any other
                // text fills it. For any other mode the grid is left as it is.
                if (_actingFor == 1) //exceptions
                {
                    string selected = ddCategories.Text;
                    if (selected == SELECT)
                    {
                        //No item selected
                        //Hide all the records
                        PrepareGrid();
                    }
                    else
                    {
                        PopulateGrid(selected);
                    }
                }
                else if (_actingFor == 2) //assumption
                {
                    string selected = ddCategories.Text;
                    if (selected == SELECT)
                    {
                        //No item selected
                        //Hide all the records
                        PrepareGrid();
                    }
                    else
                    {
                        PopulateGrid(selected);
                    }
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Rebinds the grid for the chosen category and then ticks the rows the parent already
        /// holds. The number passed to CheckSelected picks the parent list to read: 1 exclusion, 2
        /// assumption, 3 ad-hoc assumption, 4 ad-hoc exclusion.
        /// </summary>
        private void PopulateGrid(string selected)
        {
            try
            {
                if (_actingFor == 1)
                {
                    if (selected == "Adhoc Exclusion")
                    {
                        // Ad-hoc rows are bound straight from the manager's ad-hoc table, so no
                        // category filter applies.
                        adhocexclusions.adhocexclusionDataTable dt = _manager.GetAdHocExclusionData();
                        
                        grdRecords.DataSource = dt;
                        // id and category stay in the bound table but are hidden; id is still read
                        // from Cells["id"] when adding, ticking and deleting.
                        grdRecords.Columns[dt.categoryColumn.ColumnName].Visible = false;
                        grdRecords.Columns[dt.idColumn.ColumnName].Visible = false;

                        grdRecords.AllowUserToAddRows = false;
                        ConfigureGrid();
                        CheckSelected(4); //for adhoc exclusion
                    }
                    else
                    {
                        // Matching rows are copied into a new table of the same typed schema. The
                        // grid then shows one category while the manager's table keeps all its
                        // rows; only id, category and text are copied.
                        exclusions.exclusionDataTable dt = new exclusions.exclusionDataTable();

                        foreach (exclusions.exclusionRow dr in _manager.ExclusionDataTable)
                        {
                            // The match is exact, case-sensitive string equality with the
                            // drop-down text.
                            if (selected == dr.category)
                            {
                                exclusions.exclusionRow row = dt.NewexclusionRow();
                                row.id = dr.id;
                                row.category = dr.category;
                                row.text = dr.text;
                                dt.Rows.Add(row);
                            }
                        }
                        grdRecords.DataSource = dt;
                        grdRecords.Columns[dt.categoryColumn.ColumnName].Visible = false;
                        grdRecords.Columns[dt.idColumn.ColumnName].Visible = false;

                        grdRecords.AllowUserToAddRows = false;
                        ConfigureGrid();
                        CheckSelected(1); //for exclusion
                    }
                }
                else if (_actingFor == 2)//Service Risks - Assumption
                {
                    if (ddCategories.Text == "Adhoc Assumption")
                    {
                        adhocassumptions.adhocassumptionDataTable dt = _manager.GetAdHocAssumptionData();

                        grdRecords.DataSource = dt;
                        grdRecords.Columns[dt.categoryColumn.ColumnName].Visible = false;
                        grdRecords.Columns[dt.idColumn.ColumnName].Visible = false;

                        grdRecords.AllowUserToAddRows = false;
                        ConfigureGrid();
                        CheckSelected(3); //for adhoc assumption
                    }
                    else
                    {
                        // Same copy-and-filter step as for exclusions, run over the manager's
                        // assumption table.
                        assumptions.assumptionDataTable dt = new assumptions.assumptionDataTable();

                        foreach (assumptions.assumptionRow dr in _manager.AssumptionDataTable)
                        {
                            if (selected == dr.category)
                            {
                                assumptions.assumptionRow row = dt.NewassumptionRow();
                                row.id = dr.id;
                                row.category = dr.category;
                                row.text = dr.text;
                                dt.Rows.Add(row);
                            }
                        }
                        grdRecords.DataSource = dt;
                        grdRecords.Columns[dt.categoryColumn.ColumnName].Visible = false;
                        grdRecords.Columns[dt.idColumn.ColumnName].Visible = false;

                        grdRecords.AllowUserToAddRows = false;
                        ConfigureGrid();
                        CheckSelected(2);//for assumption
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Puts the grid in its empty state: an unbound Select check-box column plus a data source
        /// that has only a text column and no rows.
        /// </summary>
        private void PrepareGrid()
        {
            try
            {
                // The check-box column is unbound, so it stays when DataSource changes, though its
                // cell values go with the old rows. The Contains test keeps repeated calls from
                // adding a second column.
                if (!grdRecords.Columns.Contains("Select"))
                {
                    DataGridViewCheckBoxColumn checkBoxcolumn = new DataGridViewCheckBoxColumn();
                    checkBoxcolumn.HeaderText = "Select";
                    checkBoxcolumn.Name = "Select";
                    grdRecords.Columns.Add(checkBoxcolumn);

                    grdRecords.Refresh();
                }
                //create a blank table
                System.Data.DataTable exclusionTable = new System.Data.DataTable();
                // The blank table exists so that ConfigureGrid finds a column named text, which it
                // indexes directly.
                System.Data.DataColumn Textdummy = new System.Data.DataColumn("text", Type.GetType("System.String"));
                exclusionTable.Columns.Add(Textdummy);
                grdRecords.DataSource = exclusionTable;

                ConfigureGrid();
                grdRecords.Update();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Styles the text column after every rebind, because binding a new table creates a new
        /// text column.
        /// </summary>
        private void ConfigureGrid()
        {
            try
            {
                grdRecords.Columns["text"].HeaderText = "Description";

                DataGridViewCellStyle style = new DataGridViewCellStyle();
                style.WrapMode = DataGridViewTriState.True;
                grdRecords.Columns["text"].DefaultCellStyle = style;

                // The starting width is 80 percent of the grid's client width with integer
                // division; for example, a client width of 760 gives 760 * 8 / 10 = 608.
                grdRecords.Columns["text"].Width = (grdRecords.ClientRectangle.Width * 8) / 10;
                grdRecords.Columns["text"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;

                if (grdRecords.Columns["Select"] != null)
                {
                    grdRecords.Columns["Select"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                }
                // Rows grow to show wrapped descriptions in full.
                grdRecords.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders;
                // Descriptions are read-only, leaving the Select check box as the only cell the
                // user can edit.
                grdRecords.Columns["text"].ReadOnly = true;

                grdRecords.Update();
                grdRecords.Refresh();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Closes without passing anything to parent; records already sent by double-click stay
        /// added.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            try
            {
                this.Close();
                this.Dispose();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Collects the id of every ticked row, passes them to parent in one AddRecords call and
        /// closes the dialog. The second argument is the mode, and the ad-hoc branches also pass
        /// the ad-hoc category name as a third argument.
        /// </summary>
        private void btnAdd_Click(object sender, EventArgs e)
        {
            try
            {
                if (_actingFor == 1)
                {
                    string actioncode="Adhoc Exclusion";
                    if (ddCategories.Text == "Adhoc Exclusion")
                    {
                        List<string> selectedIdList = new List<string>();
                        for (int RowCounter = 0; RowCounter < grdRecords.Rows.Count; RowCounter++)
                        {
                            if (RowCounter != grdRecords.Rows.Count)
                            {
                                DataGridViewRow row = grdRecords.Rows[RowCounter];
                                // Convert.ToBoolean turns a null cell, which is a box never
                                // ticked, into false, so only ticked rows are added.
                                bool selected = System.Convert.ToBoolean(row.Cells["Select"].Value);
                                if (selected)
                                {
                                    selectedIdList.Add(row.Cells["id"].Value.ToString());
                                }
                            }
                        }
                        // Runs even with an empty list, for example when nothing is ticked or the
                        // placeholder left the grid without rows.
                        parent.AddRecords(selectedIdList,1,actioncode);
                        CloseForm();
                    }
                    else
                    {
                        List<string> selectedIdList = new List<string>();
                        for (int RowCounter = 0; RowCounter < grdRecords.Rows.Count; RowCounter++)
                        {
                            if (RowCounter != grdRecords.Rows.Count)
                            {
                                DataGridViewRow row = grdRecords.Rows[RowCounter];
                                bool selected = System.Convert.ToBoolean(row.Cells["Select"].Value);
                                if (selected)
                                {
                                    selectedIdList.Add(row.Cells["id"].Value.ToString());
                                }
                            }
                        }
                        parent.AddRecords(selectedIdList, 1);
                        CloseForm();
                    }
                }
                else if (_actingFor == 2) //called from service risks
                {
                    string actioncode = "Adhoc Assumption";
                    if (ddCategories.Text == "Adhoc Assumption")
                    {
                        List<string> selectedIdList = new List<string>();
                        for (int RowCounter = 0; RowCounter < grdRecords.Rows.Count; RowCounter++)
                        {
                            if (RowCounter != grdRecords.Rows.Count)
                            {
                                DataGridViewRow row = grdRecords.Rows[RowCounter];
                                bool selected = System.Convert.ToBoolean(row.Cells["Select"].Value);
                                if (selected)
                                {
                                    selectedIdList.Add(row.Cells["id"].Value.ToString());
                                }
                            }
                        }
                        parent.AddRecords(selectedIdList, 2, actioncode);
                        CloseForm();
                    }
                    else
                    {
                        List<string> selectedIdList = new List<string>();
                        for (int RowCounter = 0; RowCounter < grdRecords.Rows.Count; RowCounter++)
                        {
                            if (RowCounter != grdRecords.Rows.Count)
                            {
                                DataGridViewRow row = grdRecords.Rows[RowCounter];
                                bool selected = System.Convert.ToBoolean(row.Cells["Select"].Value);
                                if (selected)
                                {
                                    selectedIdList.Add(row.Cells["id"].Value.ToString());
                                }
                            }
                        }
                        parent.AddRecords(selectedIdList, 2);
                        CloseForm();
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        
        private void PrepareFormForAssumption()
        {
            try
            {
                //Populate the dropdown
                PopulateDropDownForAssumption();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        //Populate the dropdown with the categories and disticnt category from the table
        private void PopulateDropDownForAssumption()
        {
            try
            {
                // Same ordering and duplicate rule as for exclusions, read from the assumption
                // table.
                List<string> categories = new List<string>();
                categories.Add(SELECT);
                foreach (assumptions.assumptionRow row in _manager.AssumptionDataTable)
                {
                    if (!categories.Contains(row.category))
                    {
                        categories.Add(row.category);
                    }
                }
                // Must match the text that PopulateGrid and the add handlers compare against for
                // the ad-hoc assumption branch.
                categories.Add("Adhoc Assumption");
                ddCategories.DataSource = categories;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Ticks every grid row whose id is in the parent's list for the given kind, which restores
        /// the ticks lost when the grid was rebound. Ticks are only set, never cleared. A null or
        /// empty list leaves the grid unticked, and an unknown code does nothing.
        /// </summary>
        private void CheckSelected(int _actionItem)
        {
            try
            {
                switch (_actionItem)
                {
                    case 1: //exclusion
                        List<string> exclusionIds = parent.SelectedExclusionRecords();
                        if (exclusionIds != null && exclusionIds.Count > 0)
                        {
                            for (int rowIndex = 0; rowIndex < grdRecords.Rows.Count; rowIndex++)
                            {
                                // Ids are compared as strings, so the id cell is converted with
                                // ToString before the lookup.
                                if (exclusionIds.Contains(grdRecords["id", rowIndex].Value.ToString()))
                                {
                                    grdRecords["Select", rowIndex].Value = true;
                                }
                            }
                        }
                        break;
                    case 4: //adhoc exclusion
                        List<string> adHocExclusionIds = parent.SelectedAdHocExclusion();
                        if (adHocExclusionIds != null && adHocExclusionIds.Count > 0)
                        {
                            for (int rowIndex = 0; rowIndex < grdRecords.Rows.Count; rowIndex++)
                            {
                                if (adHocExclusionIds.Contains(grdRecords["id", rowIndex].Value.ToString()))
                                {
                                    grdRecords["Select", rowIndex].Value = true;
                                }
                            }
                        }
                        break;
                    case 2: //assumption
                        List<string> assumptionIds = parent.SelectedAssumptionRecords();
                        if (assumptionIds != null && assumptionIds.Count > 0)
                        {
                            for (int rowIndex = 0; rowIndex < grdRecords.Rows.Count; rowIndex++)
                            {
                                if (assumptionIds.Contains(grdRecords["id", rowIndex].Value.ToString()))
                                {
                                    grdRecords["Select", rowIndex].Value = true;
                                }
                            }
                        }
                        break;
                    case 3: //adhoc assumption
                        List<string> adHocAssumptionIds = parent.SelectedAdHocAsumption();
                        if (adHocAssumptionIds != null && adHocAssumptionIds.Count > 0)
                        {
                            for (int rowIndex = 0; rowIndex < grdRecords.Rows.Count; rowIndex++)
                            {
                                if (adHocAssumptionIds.Contains(grdRecords["id", rowIndex].Value.ToString()))
                                {
                                    grdRecords["Select", rowIndex].Value = true;
                                }
                            }
                        }
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void grdRecords_DoubleClick(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Ticks the rows whose ids are in the given list; the double-click handler uses it to show
        /// at once that the row was added.
        /// </summary>
        private void Check(List<string> selectedId)
        {
            try
            {
                for (int rowCounter = 0; rowCounter < grdRecords.Rows.Count; rowCounter++)
                {
                    if (selectedId.Contains(grdRecords.Rows[rowCounter].Cells["id"].Value.ToString()))
                    {
                        grdRecords.Rows[rowCounter].Cells["Select"].Value = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        //select first row on the grid.
        private void SelectFirstRow()
        {
            try
            {
                if (grdRecords != null && grdRecords.Rows.Count > 0)
                {
                    grdRecords.Rows[0].Selected = true;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void grdRecords_CellContentDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
        }

        /// <summary>
        /// Adds only the double-clicked row to parent right away and ticks it, leaving the dialog
        /// open so more rows can be added one by one. Mode and ad-hoc category are passed as in
        /// btnAdd_Click.
        /// </summary>
        private void grdRecords_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                if (e.RowIndex < 0)
                {
                    return;
                }
                if (_actingFor == 1)
                {
                    string actioncode = "Adhoc Exclusion";
                    if (ddCategories.Text == "Adhoc Exclusion")
                    {
                        List<string> selectedIdList = new List<string>();
                        // e.RowIndex is the row under the double-click, and its hidden id cell
                        // supplies the value.
                        selectedIdList.Add(grdRecords.Rows[e.RowIndex].Cells["id"].Value.ToString());
                        parent.AddRecords(selectedIdList, 1, actioncode);
                        Check(selectedIdList);
                    }
                    else
                    {
                        List<string> selectedIdList = new List<string>();
                        selectedIdList.Add(grdRecords.Rows[e.RowIndex].Cells["id"].Value.ToString());
                        parent.AddRecords(selectedIdList, 1);
                        Check(selectedIdList);
                    }
                }
                else if (_actingFor == 2)
                {
                    string actioncode = "Adhoc Assumption";
                    if (ddCategories.Text == "Adhoc Assumption")
                    {
                        List<string> selectedIdList = new List<string>();
                        selectedIdList.Add(grdRecords.Rows[e.RowIndex].Cells["id"].Value.ToString());
                        parent.AddRecords(selectedIdList, 2, actioncode);
                        Check(selectedIdList);
                    }
                    else
                    {
                        List<string> selectedIdList = new List<string>();
                        selectedIdList.Add(grdRecords.Rows[e.RowIndex].Cells["id"].Value.ToString());
                        parent.AddRecords(selectedIdList, 2);
                        Check(selectedIdList);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Gathers ticked ids and asks for deletion only when at least one is ticked; failures are
        /// logged here instead of being passed on.
        /// </summary>
        private void btnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                List<string> selectedId = new List<string>();
                for (int RowCounter = 0; RowCounter < grdRecords.RowCount; RowCounter++)
                {
                    if (Convert.ToBoolean(grdRecords["Select", RowCounter].Value))
                    {
                        selectedId.Add(grdRecords["id", RowCounter].Value.ToString());
                    }
                }
                if (selectedId.Count > 0)
                {
                    DeleteSelectedRecords(selectedId);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// After a Yes answer, removes the given ids from the current mode's ad-hoc table, saves
        /// it, refreshes the grid and closes the dialog. A No answer changes nothing and keeps the
        /// dialog open.
        /// </summary>
        private void DeleteSelectedRecords(List<string> _selectedId)
        {
            try
            {
                DialogResult dr = eSOWMessageBox.Show("Selected records will be deleted from the library.\n Do you want to continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                if (dr == System.Windows.Forms.DialogResult.Yes)
                {
                    switch (_actingFor)
                    {
                        case 1://Exception-Exclusion
                            // The ad-hoc table is loaded again from the manager, edited and saved
                            // back whole; ids with no matching row are skipped.
                            GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable exclusionTable = _manager.GetAdHocExclusionData();
                            foreach (string id in _selectedId)
                            {
                                foreach (GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionRow row in exclusionTable.Rows)
                                {
                                    // Ids are matched by exact string equality.
                                    if (id == row.id)
                                    {
                                        exclusionTable.RemoveadhocexclusionRow(row);
                                        // Leaving the inner loop right after the removal stops it
                                        // from enumerating Rows once that collection has changed,
                                        // and each id removes at most one row.
                                        break;
                                    }
                                }
                            }
                            _manager.SaveAdHocExclusionData(exclusionTable);
                            // Rebinds the grid and re-ticks rows from parent's lists before the
                            // dialog closes.
                            PopulateGrid(ddCategories.Text); //to update the grid
                            break;

                        case 2://Service Risks- Assumption
                            // Same steps, applied to the ad-hoc assumption table.
                            GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable assumptionTable = _manager.GetAdHocAssumptionData();
                            foreach (string id in _selectedId)
                            {
                                foreach (GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionRow row in assumptionTable.Rows)
                                {
                                    if (id == row.id)
                                    {
                                        assumptionTable.RemoveadhocassumptionRow(row);
                                        break;
                                    }
                                }
                            }
                            _manager.SaveAdHocAssumptionData(assumptionTable);
                            PopulateGrid(ddCategories.Text); //to update the grid
                            break;
                    }
                    CloseForm();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Closes and then disposes the form; every caller returns right after it.
        /// </summary>
        private void CloseForm()
        {
            this.Close();
            this.Dispose();
        }
    }
}
