/*
 * Shows a grid of validation errors and warnings for the open project and sends the user to the
 * field at fault. On load it takes the shared Common instance and project data from the enclosing
 * MainForm. A timer then refreshes the error and warning counts on the toolbar buttons, and shows
 * or hides the panel through the form unless the user has closed it. The two toolbar buttons act
 * as filters that reload the grid. Double-clicking a row searches the form's control tree for the
 * control named by that row's control_id.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using Enumerations = GaldaLor.eSOW.Library.Enumerations;
using System.Drawing.Drawing2D;

namespace GaldaLor.eSOW.UserControls.ErrorIndicator
{
    public partial class ErrorIndicator : UserControl
    {
        /// <summary>
        /// Replaced in Load by the form's own instance, so errorIndicatorFlag and the counts are
        /// shared with the form.
        /// </summary>
        private Common oCommon = new Common() ;
        #region Constructor
        public ErrorIndicator()
        {
            InitializeComponent();
        }
        #endregion

        #region Event Handlers
        /// <summary>
        /// If no MainForm is found, form.oCommon throws and the catch leaves the default Common and
        /// an empty grid.
        /// </summary>
        private void ErrorIndicator_Load(object sender, EventArgs e)
        {
            try
            {
                ToolTip toolTip = new ToolTip();
                toolTip.ShowAlways = true;
                toolTip.SetToolTip(btnCollapse, "Close Error List");
                MainForm form = (MainForm)GetParentForm();
                oCommon = form.oCommon;
                // Setting DataSource also adds the icon column, configures the grid and checks
                // both filters.
                this.DataSource = Common.sesGlobal.ProjectInfo(form);
                toolStripBtnWarning.Image = Properties.Resources.warning_icon;
            }
            catch ( Exception )
            {
            }
        }

        private void btnCollapse_Click(object sender, EventArgs e)
        {
            // Stops the timer tick from showing the panel again while errors remain.
            oCommon.errorIndicatorFlag = true;
            MainForm form = (MainForm)GetParentForm();

            if (form != null)
            {
            form.CollapseErrorIndicator = true;
            }
        }

        /// <summary>
        /// With FullRowSelect and MultiSelect off, CurrentRow is the single clicked entry.
        /// </summary>
        private void dgErrorList_DoubleClick(object sender, EventArgs e)
        {
            try
            {
                if (dgErrorList.CurrentRow != null)
                {
                    object control_id = dgErrorList.CurrentRow.Cells["control_id"].Value;
                    if (control_id == null)
                    {
                        // An empty id matches no cell id and no named leaf control, so the search
                        // moves nothing.
                        control_id = "";
                    }
                    MainForm form = (MainForm)GetParentForm();
                    if (form != null)
                    {
                        // The search starts at the main form, so any control on it can be reached.
                        SetFocusOnErrorControl(control_id.ToString(), form);
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Counts are filled by reference and rebuilt on every tick, so they follow the latest
        /// validation state.
        /// </summary>
        private void tmErrorIndicator_Tick(object sender, EventArgs e)
        {
            int exceptionCount = 0;
            int warningCount = 0;
            try
            {
                MainForm form = (MainForm)GetParentForm();
                if (Common.sesGlobal.ProjectInfo(form) != null)
                {
                    oCommon.GetExceptionAndWarningCount(ref exceptionCount, ref warningCount);

                    // Plural only above one: 0 gives "0 error", 1 gives "1 error", 2 gives "2
                    // errors".
                    if (exceptionCount > 1)
                    {
                        toolStripBtnException.Text = exceptionCount + " errors";
                    }
                    else
                    {
                        toolStripBtnException.Text = exceptionCount + " error";
                    }
                    if (warningCount > 1)
                    {
                        toolStripBtnWarning.Text = warningCount + " warnings";
                    }
                    else
                    {
                        toolStripBtnWarning.Text = warningCount + " warning";
                    }
                    // Once the collapse button has set this flag, the timer still updates the
                    // counts but no longer changes the panel's visibility.
                    if (!oCommon.errorIndicatorFlag)
                    {
                        // ShowHideErrorIndicator gets true only when both counts are zero.
                        if (exceptionCount == 0 && warningCount == 0)
                        {
                            form.ShowHideErrorIndicator(true);
                        }
                        else
                        {
                            form.ShowHideErrorIndicator(false);
                        }
                    } 
                }
            }
            catch (Exception)
            {
            }
        }

        private void dgErrorList_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            try
            {
                if (dgErrorList.Columns["imgCol"] != null)
                {
                    // Only cells of the icon column in data rows are replaced; RowIndex -1 is the
                    // header.
                    if (dgErrorList.Columns["imgCol"].Index.Equals(e.ColumnIndex) && e.RowIndex > -1)
                    {
                        if (Convert.ToInt16(dgErrorList["error_type", e.RowIndex].Value) == Convert.ToInt16(Enumerations.Errortype.Exception))
                        {
                            e.Value = Properties.Resources.InfoRed.ToBitmap();
                            
                        }
                        else if (Convert.ToInt16(dgErrorList["error_type", e.RowIndex].Value) == Convert.ToInt16(Enumerations.Errortype.Warning))
                        {
                            // Exceptions get the red info icon as a bitmap, and warnings get the
                            // warning image passed through ConvertIntoIconFromImage.
                            e.Value = Common.ConvertIntoIconFromImage(Properties.Resources.warning_icon);
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// CheckOnClick has already toggled Checked when Click fires, so the new filter state is
        /// read.
        /// </summary>
        private void toolStripBtnException_Click(object sender, EventArgs e)
        {
            SetErrorDataSource();
        }

        private void toolStripBtnWarning_Click(object sender, EventArgs e)
        {
            SetErrorDataSource();
        }
        #endregion
        #region Methods
        private System.Windows.Forms.Form GetParentForm()
        {
            // A found form that is not a MainForm would throw an InvalidCastException here.
            return (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
        }

        private void AddCustomColumnOnDataGrid()
        {
            try
            {
                // The check keeps the icon column from being added twice when DataSource is set
                // again.
                if (!this.dgErrorList.Columns.Contains("imgCol"))
                {

                    Icon ico = Properties.Resources.InfoRed;
                    DataGridViewImageColumn imgCol = new DataGridViewImageColumn();
                    imgCol.Image = ico.ToBitmap();
                    imgCol.HeaderText = " ";
                    imgCol.Name = "imgCol";
                    // Index 1 places the icon column after the first bound column.
                    this.dgErrorList.Columns.Insert(1, imgCol);
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Needs the icon column added first; if any named column is missing, the indexer returns
        /// null and the steps after it are skipped.
        /// </summary>
        private void ConfigureErrorGrid()
        {
            try
            {
                dgErrorList.Columns["control_display_name"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgErrorList.Columns["parent_control_display_name"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgErrorList.Columns["message"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgErrorList.Columns["imgCol"].Width = 15;

                dgErrorList.Columns["type"].Visible = false;
                dgErrorList.Columns["control_id"].Visible = false;
                dgErrorList.Columns["parent_control"].Visible = false;
                dgErrorList.Columns["error_type"].Visible = false;

                dgErrorList.Columns["control_display_name"].HeaderText = "Field Name";
                dgErrorList.Columns["parent_control_display_name"].HeaderText = "Category";
                dgErrorList.Columns["message"].HeaderText = "Error Message";
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Switches to the tab page holding the control, so the focused control is visible.
        /// </summary>
        private void SetTabSelected(System.Windows.Forms.Control ctrl)
        {
            TabPage page = Common.GetParentTabPageControl(ctrl);
            if (page != null)
            {
                // The page's direct parent is taken as its TabControl.
                TabControl tabCtrl = (TabControl)page.Parent;
                if (tabCtrl != null)
                {
                    tabCtrl.SelectedTab = page;
                }
            }
        }

        /// <summary>
        /// Searches the tree depth-first from parentCtrl. Ids containing "cell" select a cell in a grid
        /// other than the error list, and other ids focus a named leaf control.
        /// </summary>
        private void SetFocusOnErrorControl(string control_id, Control parentCtrl)
        {
            try
            {
                if (control_id.ToLower().Contains("cell") && parentCtrl.GetType() == typeof(DataGridView) && parentCtrl != dgErrorList)
                {
                    this.SetTabSelected(parentCtrl);
                    if (parentCtrl.GetType() == typeof(DataGridView))
                    {
                        // The last two characters are read as row and column digits, so an id
                        // ending in "23" selects row 2, column 3.
                        char[] cellValue = control_id.ToCharArray(control_id.Length - 2, 2);

                        DataGridView dg = (DataGridView)parentCtrl;
                        // Clears any earlier selection so that only the target cell stays
                        // selected.
                        dg.ClearSelection();
                        dg.Focus();
                        if (cellValue != null && cellValue.Length == 2)
                        {
                            dg.Rows[Convert.ToInt16(cellValue[0].ToString())].Cells[Convert.ToInt16(cellValue[1].ToString())].Selected = true;
                        }
                    }
                    else
                    {
                        parentCtrl.Focus();
                    }
                    // Grid children are not searched once a grid has handled a cell id.
                    return;
                }
                else
                {
                    // A leaf with no children, a non-empty Name and a non-null Tag matches when
                    // the id contains its name, compared without case.
                    if (parentCtrl.Controls.Count == 0 && parentCtrl.Name != "" && parentCtrl.Tag != null && control_id.ToLower().Contains(parentCtrl.Name.ToLower()))
                    {
                        this.SetTabSelected(parentCtrl);
                        parentCtrl.Focus();
                        return;
                    }
                }
                // A return above ends only this call; sibling branches are still searched by the
                // callers.
                foreach (Control ctrl in parentCtrl.Controls)
                {
                    SetFocusOnErrorControl(control_id, ctrl);
                }
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Both checked gives All, only one checked gives that type, and neither gives None. For
        /// example, unchecking Warning while Error stays checked loads the Exception list.
        /// </summary>
        private void SetErrorDataSource()
        {
            try
            {
                if (toolStripBtnException.Checked && toolStripBtnWarning.Checked)
                {
                    this.dgErrorList.DataSource = oCommon.GetErrorDataSource(Enumerations.Errortype.All);
                }
                else if (toolStripBtnException.Checked)
                {
                    this.dgErrorList.DataSource = oCommon.GetErrorDataSource(Enumerations.Errortype.Exception);
                }
                else if (toolStripBtnWarning.Checked)
                {
                    this.dgErrorList.DataSource = oCommon.GetErrorDataSource(Enumerations.Errortype.Warning);
                }
                else
                {
                    this.dgErrorList.DataSource = oCommon.GetErrorDataSource(Enumerations.Errortype.None);
                }
            }
            catch (Exception) { }
        }
        #endregion
        #region Properties
        /// <summary>
        /// True when no MainForm is found or the form reports the indicator as collapsed.
        /// </summary>
        public bool IsCollapse
        {
            get
            {
                MainForm form = (MainForm)GetParentForm();
                return (form == null || form.CollapseErrorIndicator);
            }
        }
        public object DataSource
        {
            get
            {
                return this.dgErrorList.DataSource;
            }
            // Grid setup and filter reset run only for a non-null value; null just clears the
            // grid.
            set
            {
                this.dgErrorList.DataSource = value;
                if (value != null)
                {
                    AddCustomColumnOnDataGrid();
                    ConfigureErrorGrid();
                    // Setting Checked in code raises no Click, so this does not reload the grid
                    // through SetErrorDataSource.
                    toolStripBtnException.Checked = true;
                    toolStripBtnWarning.Checked = true;
                }
            }
        }
        #endregion
    }

}
