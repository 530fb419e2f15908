/*
 * Shows a project's notes in a data-bound grid and keeps that grid in step with the note tables
 * held by manager.Project_Notes_Manager. On load, PopulatePageData fills seedDataSet with the note
 * types for the current project source, then BindProjectNotes builds four columns over
 * ProjectNoteDT: remove icon, note type drop-down, title and rich-text details. Clicking the
 * remove column deletes that row from the bound table, while mouse-up and drop-down close commit
 * edits at once. SaveProjectNotes copies the grid rows into CurrentProjectNotes. The export link
 * copies the bound table, turns RTF details into plain text and hands the copy to the manager to
 * write an Excel workbook.
 */
namespace GaldaLor.eSOW.UserControls
{
    using System;
    using System.Collections.Specialized;
    using System.ComponentModel;
    using System.Data;
    using System.Drawing;
    using System.Reflection;
    using System.Windows.Forms;
    using GaldaLor.eSOW.DataAccessComponent;
    using GaldaLor.eSOW.Entity;
    using GaldaLor.eSOW.Library;
    using GaldaLor.eSOW.Library.Enumerations;
    using GaldaLor.eSOW.Manager;
    using GaldaLor.eSOW.Schema;
    using Syncfusion.Windows.Forms.Grid;

    /// <summary>
    /// Grid columns are addressed by fixed numbers throughout. Column 0 precedes the bound columns,
    /// 1 is the remove icon bound to Id, 2 the note type, 3 the title and 4 the details, in the
    /// order BindProjectNotes adds them. Reordering the bound columns means updating every numeric
    /// index below.
    /// </summary>
    public class ucProjectNotes : UserControl
    {
        /// <summary>
        /// Note type names read from seedDataSet by GetNoteTypes, used as the note type column's
        /// choice list.
        /// </summary>
        private StringCollection noteList = new StringCollection();
        /// <summary>
        /// False until PopulatePageData runs; while false, GetColWidth leaves every column width to
        /// the grid.
        /// </summary>
        private bool proportionalCellSizing = false;
        Common oCommon = new Common();
        /// <summary>
        /// Gates the one-time font preset in grdProjectDesc_CurrentCellShowingDropDown; Load sets
        /// it true, and PopulatePageData and the first preset set it false.
        /// </summary>
        bool firstTime = true;
        /// <summary>
        /// Null until PopulatePageData; BindProjectNotes and GetNoteTypes read its notetype table,
        /// so it must be filled before they run.
        /// </summary>
        SeedDataSet seedDataSet;
        /// <summary>
        /// The parameterless constructor leaves this null, so it must be assigned before Load or
        /// any public method runs.
        /// </summary>
        public ManagerClass manager;

        private IContainer components = null;
        private Panel pnlProjectNodes;
        private Panel pnlMainPanel;
        private Panel panel1;
        private GroupBox groupBox1;
        private GridDataBoundGrid grdProjectDesc;
        private TableLayoutPanel tblMainTable;
        private LinkLabel lnkExport;
        private FlowLayoutPanel flowLayoutPanel1;

        /// <summary>
        /// Initializes a new instance of the <see cref="ucProjectNotes" /> class.
        /// </summary>
        public ucProjectNotes()
        {
            InitializeComponent();
        }

        public ucProjectNotes(ManagerClass _manager)
        {
            this.manager = _manager;           

            this.InitializeComponent();
        }
       
        /// <summary>
        /// PopulatePageData already ends by binding, and the grid is bound again here. Any
        /// exception is only logged, which can leave the grid unbound with no message to the user.
        /// </summary>
        private void ucProjectNotes_Load(object sender, EventArgs e)
        {
            try
            {
                // Must come before binding, because it creates seedDataSet, which the note type
                // column and GetNoteTypes read.
                this.PopulatePageData();
                this.BindProjectNotes();
               grdProjectDesc.VScrollBehavior = GridScrollbarMode.Automatic;
               // Re-arms the details font preset that PopulatePageData switched off.
               firstTime = true;
            }
            catch (Exception ex)
            {
                this.oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Populate Page Data
        /// </summary>
        public void PopulatePageData()
        {
            try
            {
                // Switches the font preset off for callers outside Load; Load turns it back on
                // after this returns.
                firstTime = false;
             
                // Empties the working note rows only; ProjectNoteDT, which the grid shows, keeps
                // its rows.
                this.manager.Project_Notes_Manager.CurrentProjectNotes.Clear();                
                
                string noteTypeFilePath = this.manager.Project_Notes_Manager.NOTE_TYPE_FILE_PATH;
                // From here on GetColWidth sets the widths of columns 1 and up.
                this.proportionalCellSizing = true;                            
                string noteFilePath = this.manager.Project_Notes_Manager.PROJECT_NOTE_FILE_PATH;

                // A project source other than the two handled below keeps this empty set, which
                // gives an empty note type list and an empty drop-down.
                seedDataSet = new SeedDataSet();
                if (Common.projectSource == ProjectSource.eSOW)
                {
                    seedDataSet = ResourceLoader.LoadSeedDataManagerBasics();
                }
                else if (Common.projectSource == ProjectSource.OaTS)
                {
                    // Loads the notetype rows from what EncryptDecrypt.GetData returns for the
                    // note type file path.
                    seedDataSet.notetype.ReadXml(EncryptDecrypt.GetData(noteTypeFilePath));
                }

                this.BindProjectNotes();
            }
            catch (Exception ex)            
            {
                throw ex;
            }
        }

        /// <summary>
        /// To bind Project Notes
        /// </summary>
        private void BindProjectNotes()
        {
            try
            {
               
                // Because the list is cleared first, the branch below runs whenever it is still
                // empty after binding, rebuilding all four columns and their styles on each call.
                grdProjectDesc.GridBoundColumns.Clear();

                grdProjectDesc.DataSource = this.manager.Project_Notes_Manager.ProjectNoteDT;
                grdProjectDesc.Model.DiscardReadOnly = true;

                if (grdProjectDesc.GridBoundColumns.Count == 0)
                {
                    // noteList has to be rebuilt here, before the note type style takes it as
                    // ChoiceList.
                    this.GetNoteTypes();

                    ImageList il = new ImageList();
                    Icon icon = GaldaLor.eSOW.Properties.Resources.Removeitem;
                    il.Images.Add(icon);

                    GridBoundColumn column = new GridBoundColumn();
                    column.MappingName = "Id";
                    column.HeaderText = "Remove";
                    grdProjectDesc.GridBoundColumns.Add(column);
                    // InternalColumns follows the order of GridBoundColumns, so index 0 is the Id
                    // column just added. Its cells show image 0 of il, the remove icon, instead of
                    // the Id value.
                    GridStyleInfo stylecol1 = grdProjectDesc.Binder.InternalColumns[0].StyleInfo;
                    stylecol1.CellType = GridCellTypeName.Image;
                    stylecol1.ImageList = il;
                    stylecol1.ImageIndex = 0;

                    GridBoundColumn boundColumn1 = new GridBoundColumn();
                    boundColumn1.MappingName = this.manager.Project_Notes_Manager.CurrentProjectNotes.project_typeColumn.ColumnName;
                    boundColumn1.HeaderText = "Note Type";
                    grdProjectDesc.GridBoundColumns.Add(boundColumn1);
                    GridStyleInfo stylecol2 = grdProjectDesc.Binder.InternalColumns[1].StyleInfo;
                    // An exclusive drop-down with an exclusive choice list limits the note type to
                    // the notetype rows, showing the type column and using id as the value.
                    stylecol2.CellType = GridCellTypeName.ComboBox;
                    stylecol2.ChoiceList = noteList;
                    stylecol2.DataSource = seedDataSet.notetype;
                    stylecol2.DisplayMember = seedDataSet.notetype.typeColumn.ToString();
                    stylecol2.ValueMember = seedDataSet.notetype.idColumn.ToString();
                    stylecol2.DropDownStyle = GridDropDownStyle.Exclusive;
                    stylecol2.ExclusiveChoiceList = true;

                    GridBoundColumn boundColumn2 = new GridBoundColumn();
                    boundColumn2.MappingName = this.manager.Project_Notes_Manager.CurrentProjectNotes.project_titleColumn.ColumnName;
                    boundColumn2.HeaderText = "Note Title";
                    grdProjectDesc.GridBoundColumns.Add(boundColumn2);

                    GridBoundColumn boundColumn3 = new GridBoundColumn();
                    boundColumn3.MappingName = this.manager.Project_Notes_Manager.CurrentProjectNotes.project_detailsColumn.ColumnName;
                    boundColumn3.HeaderText = "Details";
                    grdProjectDesc.GridBoundColumns.Add(boundColumn3);
                    // Index 3 is the fourth column added, the details. Its cells are edited as
                    // rich text, and ConvertRtfToText later turns that RTF into plain text for
                    // export.
                    GridStyleInfo stylecol3 = grdProjectDesc.Binder.InternalColumns[3].StyleInfo;
                    stylecol3.CellType = "RichText";
                    // The same face and size are preset in the rich-text editor's font boxes by
                    // grdProjectDesc_CurrentCellShowingDropDown, so new details match this display
                    // font.
                    stylecol3.Font = new GridFontInfo(new Font("Microsoft Sans Serif", 8.25F));
                    // Applies the bound columns to the binder before DataSource is set again, so
                    // the rebound grid uses the new layout.
                    grdProjectDesc.Binder.InitializeColumns();                   
                    grdProjectDesc.Model.QueryColWidth -= new GridRowColSizeEventHandler(this.GetColWidth);
                    grdProjectDesc.Model.QueryColWidth += new GridRowColSizeEventHandler(this.GetColWidth);
                    grdProjectDesc.DataSource = this.manager.Project_Notes_Manager.ProjectNoteDT;
                    grdProjectDesc.Refresh();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }


        private void GetColWidth(object sender, GridRowColSizeEventArgs e)
        {
            try
            {
                // Columns above 1 share the width left after column 0 equally, minus 18 each, and
                // column 1 is fixed at 50. For example, with a client width of 986, column 0 at 30
                // and ColCount 4: (986 - 30) / 3 = 318 by integer division, then 318 - 18 = 300.
                // Column 0, and all columns before proportionalCellSizing is set, keep the grid's
                // own width.
                if (this.proportionalCellSizing && e.Index > 1)
                {
                    e.Size = (grdProjectDesc.ClientRectangle.Width - grdProjectDesc.Model.ColWidths[0]) / (grdProjectDesc.Model.ColCount - 1);
                    e.Size = e.Size - 18;
                    e.Handled = true;
                }
                else if (this.proportionalCellSizing)
                {
                    if (e.Index.ToString() == "1")
                    {
                        e.Size = 50;
                        e.Handled = true;
                    }

                }
            }

            catch (Exception ex)
            {

                throw ex;

            }

        }

        private void grdProjectDesc_CellClick(object sender, GridCellClickEventArgs e)
        {
            try
            {
                // Only column 1, the remove icon column, reacts to clicks, deleting the clicked
                // row; errors are logged rather than shown.
                if (e.ColIndex == 1)
                    {
                        int index = e.RowIndex;
                        this.RemoveItemFromProjectNotes(index);
                    }
            }
            catch (Exception ex)
            {
                this.oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Manage Project Notes Grid
        /// </summary>
        private void ManageProjectNotesGrid(int projectNoteIndex)
        {
            try
            {
                // CurrentProjectNotes is cleared only when the first usable row is found, so a
                // grid with no usable rows leaves it as it was.
                bool firstRow = true;
                // Unlike SaveProjectNotes, this loop reads through RowCount inclusive.
                for (int rowIndex = 1; rowIndex <= grdProjectDesc.Model.RowCount; rowIndex++)
                {
                    string projectType = grdProjectDesc[rowIndex, 2].Text; //get note type
                    // Skips rows whose type is blank or still starts with the "--select--"
                    // placeholder.
                    if (projectType != string.Empty && !projectType.StartsWith("--select--", StringComparison.CurrentCultureIgnoreCase))
                    {
                        if (firstRow)
                        {
                            this.manager.Project_Notes_Manager.CurrentProjectNotes.Clear();
                        }

                        ProjectNotes.ProjectNoteRow projectNote = null;
                        projectNote = (ProjectNotes.ProjectNoteRow)this.manager.Project_Notes_Manager.CurrentProjectNotes.NewRow();
                        projectNote.project_type = projectType;
                        // CellValue.ToString throws on a null cell value, and that exception is
                        // rethrown to the caller.
                        projectNote.project_title = grdProjectDesc[rowIndex, 3].CellValue.ToString();
                        projectNote.project_details = grdProjectDesc[rowIndex, 4].CellValue.ToString();

                        this.manager.Project_Notes_Manager.ProjectNotes(projectNote, true);

                        // Every usable row goes to ProjectNotes with true; the row at
                        // projectNoteIndex is then passed again with false.
                        if (rowIndex == projectNoteIndex)
                        {
                            this.manager.Project_Notes_Manager.ProjectNotes(projectNote, false);
                        }
                        
                        firstRow = false;
                    }
                }

                this.BindProjectNotes();
            }
            catch(Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Remove item from project notes grid
        /// </summary>
        /// <param name="index">Item Index to remove</param>
        private void RemoveItemFromProjectNotes(int index)
        {
            try
            {
                // Row 0 is the header. Any index of 1 or more deletes that single row from the
                // bound data, for example index 3 gives DeleteRecordsAtRowIndex(3, 3), while index
                // 0 or an empty grid does nothing.
                if (grdProjectDesc.Model.RowCount > 0)
                {
                    if (index > 1)
                    {
                        grdProjectDesc.DeleteRecordsAtRowIndex(index, index);
                    }
                    else
                    {                        
                        if (index > 0)
                        {
                            grdProjectDesc.DeleteRecordsAtRowIndex(1, 1);
                        }//End if
                    }//End else
                }//End if
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Get Note types
        /// </summary>
        private void GetNoteTypes()
        {
            try
            {
                
                // A new collection on each call keeps names from piling up across rebinds;
                // BindProjectNotes hands this new instance to the column style afterwards.
                this.noteList = new StringCollection();
                foreach (SeedDataSet.notetypeRow rowType in this.seedDataSet.notetype.Rows)
                {
                    string type = rowType[this.seedDataSet.notetype.typeColumn].ToString();
                    this.noteList.Add(type);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Clear Project Notes
        /// </summary>
        public void InitializeProjectNotes()
        {
            try
            {                
                // Only the working copy is emptied; rows already in ProjectNoteDT stay in the
                // grid.
                this.manager.Project_Notes_Manager.CurrentProjectNotes.Clear();    
                grdProjectDesc.DataSource = this.manager.Project_Notes_Manager.ProjectNoteDT;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Clear Project Notes
        /// </summary>
        /// <param name="isNewClicked">to identify if new button clicked</param>
        public void InitializeProjectNotes(bool isNewClicked)
        {
            try
            {                
                this.manager.Project_Notes_Manager.CurrentProjectNotes.Clear(); 
                // Only a new-project request also empties ProjectNoteDT, which leaves the grid
                // with no rows.
                if (isNewClicked)
                {
                    this.manager.Project_Notes_Manager.ProjectNoteDT.Clear();
                }              
                grdProjectDesc.DataSource = this.manager.Project_Notes_Manager.ProjectNoteDT;
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }
        /// <summary>
        /// To save ProjectNotes details
        /// </summary>
        public void SaveProjectNotes()
        {
            try
            {
                // Commits the edit in progress in the current cell, so text still being typed is
                // included in the rows read below.
                grdProjectDesc.CurrentCell.ConfirmChanges(false);
                ProjectNotes.ProjectNoteRow projectNote = null;
                // Emptied and refilled from the grid so that it mirrors the rows on screen; each
                // row is handed to ProjectNotes with true.
                this.manager.Project_Notes_Manager.CurrentProjectNotes.Clear();
                // The loop stops before RowCount, so the last grid row is not read.
                for (int index = 1; index < grdProjectDesc.Model.RowCount; index++)
                {
                    projectNote = (ProjectNotes.ProjectNoteRow)this.manager.Project_Notes_Manager.CurrentProjectNotes.NewRow();
                    string projectType = grdProjectDesc[index, 2].Text;
                    projectNote.project_type = projectType;
                    projectNote.project_title = grdProjectDesc[index, 3].CellValue.ToString();
                    // Details are taken from the cell's Text, while the title comes from
                    // CellValue.
                    projectNote.project_details = grdProjectDesc[index, 4].Text;
                    this.manager.Project_Notes_Manager.ProjectNotes(projectNote, true);
                   
                }

            }
            catch (Exception ex)
            {

                throw ex;
            }

        }
      

        private void grdProjectDesc_CurrentCellKeyUp(object sender, KeyEventArgs e)
        {
        }

        private void grdProjectDesc_GridControlMouseUp(object sender, Syncfusion.Windows.Forms.CancelMouseEventArgs e)
        {
            try
            {
                // Pushes the current cell's edit into ProjectNoteDT as soon as the mouse button is
                // released over the grid.
                grdProjectDesc.CommitChanges();
            }
            catch (Exception ex)
            {
                this.oCommon.WriteExceptionLog(ex);
            }
        }

        private void grdProjectDesc_CurrentCellCloseDropDown(object sender, Syncfusion.Windows.Forms.PopupClosedEventArgs e)
        {
            try
            {
                // A note type picked from the drop-down is committed when the list closes, not
                // only when the cell loses focus.
                grdProjectDesc.CommitChanges();
            }
            catch (Exception ex)
            {
                this.oCommon.WriteExceptionLog(ex);
            }
        }

        #region Exporting to Excel
        private void lnkExport_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                // The grid is bound to ProjectNoteDT in BindProjectNotes. If the table has no
                // rows, no dialog opens and nothing is exported.
                DataTable dtProjectNotes = (DataTable)grdProjectDesc.DataSource;

                if (dtProjectNotes.Rows.Count > 0)
                {
                    // Takes the project name from the MainForm found among the parents, or from
                    // Common.ProjectNameWithoutVersion when there is none.
                    MainForm mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");

                    string projectName;
                    if (mainForm != null)
                    {
                        projectName = mainForm.ProjectName;
                    }

                    else
                    {
                        projectName = Common.ProjectNameWithoutVersion;
                    }
                    SaveFileDialog saveFileDialog1 = new SaveFileDialog();

                    // For example, "Project Name: Bay Bridge" becomes " Bay Bridge_ProjectNotes",
                    // which is trimmed to "Bay_Bridge_ProjectNotes" with spaces as underscores and
                    // the characters Windows forbids in file names removed.
                    projectName = projectName.Replace("Project Name:", "") + "_ProjectNotes";
                    saveFileDialog1.FileName = projectName.Trim().Replace(" ", "_").Replace("\\", "").Replace("/", "").Replace(":", "").Replace("*", "").Replace("?", "").Replace("<", "").Replace(">", "").Replace("|", "");

                    saveFileDialog1.Filter = "Microsoft Office Excel Workbook (*.xls)|*.xls";
                    DialogResult result = saveFileDialog1.ShowDialog(this);

                    if (result == DialogResult.OK)
                    {
                        string fileName = saveFileDialog1.FileName;

                        if (fileName != string.Empty)
                        {

                            // The name is set on the bound table itself, and the copy inherits it.
                            // Converting in the copy leaves the grid's RTF untouched.
                            dtProjectNotes.TableName = "ProjectNotes";
                            DataTable dt = dtProjectNotes.Copy();

                            foreach (DataRow row in dt.Rows)
                            {
                                // DBNull details become an empty string through ToString, so
                                // ConvertRtfToText never receives null here.
                                row["project_details"] = this.ConvertRtfToText(row["project_details"].ToString());
                            }

                            DataSet ds = new DataSet();
                            ds.Tables.Add(dt);
                            MainForm parentForm = (MainForm)this.ParentForm;
                            // The export needs the hosting form's ProjectName, so it runs only
                            // when ParentForm is a MainForm.
                            if (parentForm != null)
                            {
                                manager.Project_Notes_Manager.ExportNoteToExcel(ds, fileName, parentForm.ProjectName);
                            }
                            ds = null;

                        }

                    }
                }


            }
            catch (Exception ex)
            {
                this.oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Text with a "{" is treated as RTF and replaced by the plain text a RichTextBox extracts
        /// from it. Text without one is returned as it is. If the RichTextBox rejects the input,
        /// for example "a {b}" that is not RTF, the catch returns the input unchanged. A null input
        /// also ends in the catch and returns null.
        /// </summary>
        public string ConvertRtfToText(string input)
        {
            string output = "";
            try
            {
                if (input.Contains("{"))
                {
                    using (RichTextBox rtBox = new RichTextBox())
                    {
                        rtBox.Rtf = input;
                        output = rtBox.Text;
                    }
                }
                else
                {
                    output = input;
                }
            }
            catch (Exception)
            {
                output = input;
            }
            return output;
        }
        #endregion
        /// <summary>
        /// This method set help to the controls in the user Control based on the Help code Stored in Database
        /// </summary>
        /// <param name="SESHelpProvider">This parameter represents the Help provider object with which the help are associated</param>
        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.project_notesDataTable dtHelp)
        {
            // For each help row naming a control, searches this control's whole tree by name and
            // gives the first match the row's keyword as a Topic. Rows with an empty name, or a
            // name that matches nothing, are skipped.
            if (SESHelpProvider != null && dtHelp != null)
            {
                foreach (HelpContext.project_notesRow rprNotesRow in dtHelp.Rows)
                {
                    if (rprNotesRow.control != "")
                    {
                        Control[] matchedCtrl = this.Controls.Find(rprNotesRow.control, true);
                        if (matchedCtrl != null && matchedCtrl.Length > 0)
                        {
                            SESHelpProvider.SetHelpKeyword(matchedCtrl[0], rprNotesRow.context_keyword);
                            SESHelpProvider.SetHelpNavigator(matchedCtrl[0], HelpNavigator.Topic);
                        }

                    }
                }
            }
        }

        private void grdProjectDesc_CurrentCellShowingDropDown(object sender, GridCurrentCellShowingDropDownEventArgs e)
        {
            // Runs once per arming: only for an empty details cell, column 4, and it sets
            // firstTime false at the end.
            if (firstTime == true)
            {
                GridCurrentCell curCell = grdProjectDesc.CurrentCell;
                if (curCell.ColIndex == 4 && grdProjectDesc[curCell.RowIndex, curCell.ColIndex].Text == string.Empty)
                {
                    GridCellRendererBase cellRendeder = grdProjectDesc.GetCellRenderer(curCell.RowIndex, curCell.ColIndex);
                    if (cellRendeder is GridRichTextBoxCellRenderer)
                    {
                        GridRichTextBoxCellRenderer rTextCellRendeder = cellRendeder as GridRichTextBoxCellRenderer;
                        // Each child of the drop-down container is treated as a
                        // GridRichTextEntryPanel, and the combo boxes inside are walked in control
                        // order.
                        foreach (Control panelContorl in rTextCellRendeder.DropDownContainer.Controls)
                        {
                            foreach (Control control in (panelContorl as GridRichTextEntryPanel).Controls)
                            {
                                control.Refresh();
                                int controlcount = 0;
                                foreach( Control comboContorl in control.Controls )
                                {
                                    if (comboContorl is ComboBox)
                                    {
                                        // The first combo box gets the font face and every later
                                        // one the size 8.25, which is inserted as the first item
                                        // so that its text matches an entry.
                                        if (controlcount == 0)
                                        {
                                            comboContorl.Text = "Microsoft Sans Serif";
                                        }
                                        else if (controlcount > 0)
                                        {
                                            ComboBox comboControl = (ComboBox)comboContorl;
                                            comboControl.Items.Insert(0, 8.25F);
                                            comboContorl.Text = "8.25";

                                        }
                                        controlcount++;
                                    }
                                
                                 }

                                }
                             }
                        }
                    firstTime = false;

                    }
                }
            }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out a two-row table, 4% and 96% of the height: the export link flows right to left
        /// in the top row, and the grid fills a group box in the bottom row. It also wires the grid
        /// events, the link click and Load to the handlers above.
        /// </summary>
        private void InitializeComponent()
        {
            this.pnlProjectNodes = new System.Windows.Forms.Panel();
            this.pnlMainPanel = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.tblMainTable = new System.Windows.Forms.TableLayoutPanel();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.grdProjectDesc = new Syncfusion.Windows.Forms.Grid.GridDataBoundGrid();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.lnkExport = new System.Windows.Forms.LinkLabel();
            this.pnlProjectNodes.SuspendLayout();
            this.pnlMainPanel.SuspendLayout();
            this.panel1.SuspendLayout();
            this.tblMainTable.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdProjectDesc)).BeginInit();
            this.flowLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlProjectNodes
            // 
            this.pnlProjectNodes.Controls.Add(this.pnlMainPanel);
            this.pnlProjectNodes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlProjectNodes.Location = new System.Drawing.Point(0, 0);
            this.pnlProjectNodes.Name = "pnlProjectNodes";
            this.pnlProjectNodes.Size = new System.Drawing.Size(998, 567);
            this.pnlProjectNodes.TabIndex = 0;
            // 
            // pnlMainPanel
            // 
            this.pnlMainPanel.Controls.Add(this.panel1);
            this.pnlMainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainPanel.Location = new System.Drawing.Point(0, 0);
            this.pnlMainPanel.Name = "pnlMainPanel";
            this.pnlMainPanel.Size = new System.Drawing.Size(998, 567);
            this.pnlMainPanel.TabIndex = 1;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.tblMainTable);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(998, 567);
            this.panel1.TabIndex = 1;
            // 
            // tblMainTable
            // 
            this.tblMainTable.ColumnCount = 1;
            this.tblMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tblMainTable.Controls.Add(this.groupBox1, 0, 1);
            this.tblMainTable.Controls.Add(this.flowLayoutPanel1, 0, 0);
            this.tblMainTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblMainTable.Location = new System.Drawing.Point(0, 0);
            this.tblMainTable.Name = "tblMainTable";
            this.tblMainTable.RowCount = 2;
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4F));
            this.tblMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 96F));
            this.tblMainTable.Size = new System.Drawing.Size(998, 567);
            this.tblMainTable.TabIndex = 2;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.grdProjectDesc);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(3, 25);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(992, 539);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Project Notes";
            // 
            // grdProjectDesc
            // 
            this.grdProjectDesc.AllowDragSelectedCols = true;
            this.grdProjectDesc.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdProjectDesc.Location = new System.Drawing.Point(3, 16);
            this.grdProjectDesc.Name = "grdProjectDesc";
            this.grdProjectDesc.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus;
            this.grdProjectDesc.Size = new System.Drawing.Size(986, 520);
            this.grdProjectDesc.SmartSizeBox = false;
            this.grdProjectDesc.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.DoubleClick;
            this.grdProjectDesc.TabIndex = 0;
            this.grdProjectDesc.Text = "gridDataBoundGrid1";
            this.grdProjectDesc.UseListChangedEvent = true;
            this.grdProjectDesc.UseRightToLeftCompatibleTextBox = true;
            this.grdProjectDesc.VScrollBehavior = Syncfusion.Windows.Forms.Grid.GridScrollbarMode.Automatic;
            this.grdProjectDesc.CurrentCellKeyUp += new System.Windows.Forms.KeyEventHandler(this.grdProjectDesc_CurrentCellKeyUp);
            this.grdProjectDesc.GridControlMouseUp += new Syncfusion.Windows.Forms.CancelMouseEventHandler(this.grdProjectDesc_GridControlMouseUp);
            this.grdProjectDesc.CellClick += new Syncfusion.Windows.Forms.Grid.GridCellClickEventHandler(this.grdProjectDesc_CellClick);
            this.grdProjectDesc.CurrentCellShowingDropDown += new Syncfusion.Windows.Forms.Grid.GridCurrentCellShowingDropDownEventHandler(this.grdProjectDesc_CurrentCellShowingDropDown);
            this.grdProjectDesc.CurrentCellCloseDropDown += new Syncfusion.Windows.Forms.PopupClosedEventHandler(this.grdProjectDesc_CurrentCellCloseDropDown);
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.lnkExport);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(992, 16);
            this.flowLayoutPanel1.TabIndex = 2;
            // 
            // lnkExport
            // 
            this.lnkExport.AutoSize = true;
            this.lnkExport.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.2F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lnkExport.Image = GaldaLor.eSOW.Properties.Resources.csgExcel2007;
            this.lnkExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.lnkExport.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline;
            this.lnkExport.Location = new System.Drawing.Point(878, 0);
            this.lnkExport.Name = "lnkExport";
            this.lnkExport.Size = new System.Drawing.Size(111, 16);
            this.lnkExport.TabIndex = 2;
            this.lnkExport.TabStop = true;
            this.lnkExport.Text = "     Export to Excel";
            this.lnkExport.TextAlign = System.Drawing.ContentAlignment.TopRight;
            this.lnkExport.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkExport_LinkClicked);
            // 
            // ucProjectNotes
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoScroll = true;
            this.Controls.Add(this.pnlProjectNodes);
            this.Name = "ucProjectNotes";
            this.Size = new System.Drawing.Size(998, 567);
            this.Load += new System.EventHandler(this.ucProjectNotes_Load);
            this.pnlProjectNodes.ResumeLayout(false);
            this.pnlMainPanel.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.tblMainTable.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdProjectDesc)).EndInit();
            this.flowLayoutPanel1.ResumeLayout(false);
            this.flowLayoutPanel1.PerformLayout();
            this.ResumeLayout(false);
        }
        }
    }
