/*
 * Shows either the ad hoc exclusions library (mode 1) or the ad hoc assumptions library (mode 2)
 * in a grid, each row with a tick box, and removes the ticked rows from the library. On Load the
 * mode picks the title and label, then LoadGrid adds the tick column and a placeholder table, and
 * PrepareGrid binds the real table from the manager. Delete gathers the ids of ticked rows, and
 * DeleteSelectedRecords fetches the table again, removes the matching rows, saves it through the
 * manager and rebinds. All methods branch on the same mode field and use the same manager.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Schema;


namespace GaldaLor.eSOW
{
    public partial class DeleteAdHoc : Form
    {
        /// <summary>
        /// Mode chosen by the caller: 1 works on exclusions, 2 on assumptions; any other value
        /// makes Load, Delete and the removal step do nothing.
        /// </summary>
        int actingFor = 0;
        ExclusionInclusionManager manager = null;
        
        public DeleteAdHoc()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The manager is the only source and sink of library data here; every load, delete and
        /// reload calls it, so it must be non-null whenever the mode is 1 or 2.
        /// </summary>
        public DeleteAdHoc(int _actingFor, ExclusionInclusionManager _manager)
        {
            InitializeComponent();

            actingFor = _actingFor;
            manager = _manager;
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            // Closes the dialog and then disposes it at once.
            this.Close();
            this.Dispose();
        }

        private void DeleteAdHoc_Load(object sender, EventArgs e)
        {
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Icon = Common.ConvertIntoIconFromImage(GaldaLor.eSOW.Properties.Resources.dollaricon_short);

            // The parameterless constructor leaves the mode at 0, which lands in the default case,
            // so the grid stays empty.
            switch (actingFor)
            {
                case 1:
                    this.Text = Common.ProjectNameWithoutVersion + ":Delete Adhoc Exclusion";
                    LoadExclusion();
                    break;
                case 2:
                    this.Text = Common.ProjectNameWithoutVersion + ":Delete Adhoc Assumption";
                    LoadAssumption();
                    break;
                default:
                    break;
            }
        }

        private void LoadExclusion()
        {
            lblMessage.Text = "Delete records from adhoc exclusions library";

            // LoadGrid must run first: it creates the Select column and a placeholder text column,
            // so ConfigureGrid has a text column to style before the real data is bound.
            LoadGrid();
            PrepareGrid();
        }

        private void LoadAssumption()
        {
            lblMessage.Text = "Delete records from adhoc assumptions library";

            LoadGrid();
            PrepareGrid();
        }

        private void PrepareGrid()
        {
            try
            {
                if (actingFor == 1)
                {
                    // Binding a new table rebuilds the grid rows, so the unbound Select ticks
                    // start cleared after each load or delete.
                    adhocexclusions.adhocexclusionDataTable tblAdHocExclusiosns = manager.GetAdHocExclusionData();
                    dgAdHocGrid.DataSource = tblAdHocExclusiosns;
                    // The category and id columns are hidden but stay in the grid, because the
                    // delete step reads each row's id cell by that column name.
                    dgAdHocGrid.Columns[tblAdHocExclusiosns.categoryColumn.ColumnName].Visible = false;
                    dgAdHocGrid.Columns[tblAdHocExclusiosns.idColumn.ColumnName].Visible = false;
                    dgAdHocGrid.AllowUserToAddRows = false;

                    ConfigureGrid();
                }
                else if (actingFor == 2)
                {
                    adhocassumptions.adhocassumptionDataTable tblAdHocAssumptions = manager.GetAdHocAssumptionData();
                    dgAdHocGrid.DataSource = tblAdHocAssumptions;
                    dgAdHocGrid.Columns[tblAdHocAssumptions.categoryColumn.ColumnName].Visible = false;
                    dgAdHocGrid.Columns[tblAdHocAssumptions.idColumn.ColumnName].Visible = false;
                    dgAdHocGrid.AllowUserToAddRows = false;

                    ConfigureGrid();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void ConfigureGrid()
        {
            try
            {
                //// 1. Description
                dgAdHocGrid.Columns["text"].HeaderText = "Description";
                DataGridViewCellStyle styleAssumption = new DataGridViewCellStyle();
                styleAssumption.WrapMode = DataGridViewTriState.True;
                dgAdHocGrid.Columns["text"].DefaultCellStyle = styleAssumption;
                // Sets a starting width of 80 percent of the grid's client width, e.g. 762 * 80 /
                // 100 = 609 pixels, after which the Fill mode set just below shares out the width
                // instead.
                dgAdHocGrid.Columns["text"].Width = dgAdHocGrid.ClientRectangle.Width * 80 / 100;

                dgAdHocGrid.Columns["text"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                if (dgAdHocGrid.Columns["Select"] != null)
                {
                    dgAdHocGrid.Columns["Select"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                }

                // With wrap mode on for text, this lets rows grow in height to show long
                // descriptions in full.
                dgAdHocGrid.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders;
                // Leaves the tick box as the only editable cell in each row.
                dgAdHocGrid.Columns["text"].ReadOnly = true;

                dgAdHocGrid.Update();
                dgAdHocGrid.Refresh();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void LoadGrid()
        {
            try
            {
                // The check keeps a second load from adding a duplicate tick column; the unbound
                // column stays in the grid when the data source changes.
                if (!dgAdHocGrid.Columns.Contains("Select"))
                {
                    DataGridViewCheckBoxColumn checkBoxColumn = new DataGridViewCheckBoxColumn();

                    checkBoxColumn.HeaderText = "Select";
                    checkBoxColumn.Name = "Select";
                    dgAdHocGrid.Columns.Add(checkBoxColumn);

                    dgAdHocGrid.Refresh();
                }

                System.Data.DataTable InitialTable = new System.Data.DataTable();
                System.Data.DataColumn column = new System.Data.DataColumn("text", Type.GetType("System.String"));
                InitialTable.Columns.Add(column);

                dgAdHocGrid.DataSource = InitialTable;

                ConfigureGrid();
                dgAdHocGrid.Update();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            try
            {
                if (actingFor == 1)
                {
                    List<string> lstSelectedID = new List<string>();

                    for (int idx = 0; idx < dgAdHocGrid.Rows.Count; idx++)
                    {
                        if (idx != dgAdHocGrid.Rows.Count)
                        {
                            DataGridViewRow gridRow = dgAdHocGrid.Rows[idx];
                            // A tick box the user never touched holds null, and
                            // Convert.ToBoolean(null) gives false, so untouched rows are skipped.
                            bool isSelected = Convert.ToBoolean(gridRow.Cells["Select"].Value);

                            if (isSelected)
                            {
                                lstSelectedID.Add(gridRow.Cells["id"].Value.ToString());
                            }
                        }
                    }

                    // Runs even when nothing is ticked; the library table is then saved unchanged
                    // and the grid reloads.
                    DeleteSelectedRecords(lstSelectedID);
                }
                else if (actingFor == 2)
                {
                    List<string> lstSelectedID = new List<string>();

                    for (int idx = 0; idx < dgAdHocGrid.Rows.Count; idx++)
                    {
                        if (idx != dgAdHocGrid.Rows.Count)
                        {
                            DataGridViewRow gridRow = dgAdHocGrid.Rows[idx];
                            bool isSelected = Convert.ToBoolean(gridRow.Cells["Select"].Value);

                            if (isSelected)
                            {
                                lstSelectedID.Add(gridRow.Cells["id"].Value.ToString());
                            }
                        }
                    }

                    DeleteSelectedRecords(lstSelectedID);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void DeleteSelectedRecords(List<string> _selectedId)
        {
            try
            {
                switch (actingFor)
                {
                    case 1:
                        // Works on a fresh copy from the manager rather than the bound table, so
                        // the grid is only updated by the PrepareGrid call after the save.
                        GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable dtAdHocExclusions = manager.GetAdHocExclusionData();

                        foreach (string id in _selectedId)
                        {
                            foreach (adhocexclusions.adhocexclusionRow row in dtAdHocExclusions.Rows)
                            {
                                // Ids are compared as strings, matching the text taken from the
                                // grid's id cells.
                                if (id == row.id)
                                {
                                    dtAdHocExclusions.RemoveadhocexclusionRow(row);
                                    // Leaving the inner loop straight after the removal matters:
                                    // removing from the table's Rows during a foreach would make
                                    // the next step of that enumeration throw. It also means each
                                    // selected id removes at most one row.
                                    break;
                                }
                            }
                        }

                        // The removals only reach the library through this save; PrepareGrid then
                        // reads the data back from the manager and rebinds it.
                        manager.SaveAdHocExclusionData(dtAdHocExclusions);
                        PrepareGrid();
                        break;
                    case 2:
                        GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable dtAdHocAssumptions = manager.GetAdHocAssumptionData();

                        foreach (string id in _selectedId)
                        {
                            foreach (adhocassumptions.adhocassumptionRow row in dtAdHocAssumptions.Rows)
                            {
                                if (id == row.id)
                                {
                                    dtAdHocAssumptions.RemoveadhocassumptionRow(row);
                                    break;
                                }
                            }
                        }

                        // Same save and reload as for exclusions, applied to the assumptions
                        // table.
                        manager.SaveAdHocAssumptionData(dtAdHocAssumptions);
                        PrepareGrid();
                        break;
                    default:
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void dgAdHocGrid_CellClick(object sender, DataGridViewCellEventArgs e)
        {

        }
    }
}
