/*
 * Shows a fixed nine-row contact grid, one row per contact type, and fills each row's name, email,
 * phone and job title from address tables that a background thread loads. SetDataTable starts that
 * thread and stores it in thrd. Two WinForms timers poll thrd.IsAlive, and no handler reads the
 * shared tables dtChacheCed, dtChacheOutlook and dtContactList until the thread has stopped. The
 * table that feeds a row depends on internalUser, which a web probe sets, and on Common.role. When
 * the user picks a suggestion of the form "Name <display>", the matching cached row is copied into
 * both the grid and dtGridTable, and the grid is rebound.
 */
namespace GaldaLor.eSOW
{
    #region "Namespace"
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Data;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using Manager;
    using ControlLibrary;
    using Library;
    using Entity;
    using System.Net;
	using System.Threading;
	using System.IO;
	
	#endregion
    /// <summary>
    /// This class is used to autopopulate user info from outlook
    /// </summary>
    public class AutoPopulateUserControl : UserControl
    {
        #region "Member Variables"
        public AddressList.alDataTable dtCacheData = new AddressList.alDataTable();
        private AutoCompleteStringCollection collection = new AutoCompleteStringCollection();
        /// <summary>
        /// Background loader thread returned by OutlookThread.InitiateThread in SetDataTable. It
        /// stays null until SetDataTable runs. Every handler treats "not null and no longer alive"
        /// as the signal that the address tables are complete and may be read.
        /// </summary>
        public Thread thrd;
        /// <summary>
        /// Set to true by isInternalUser when the probe succeeds. That method never sets it to
        /// false, so only lnkRefresh_LinkClicked resets it before probing again. Together with
        /// Common.role it picks the table that supplies suggestions for rows other than Customer
        /// Contact and Sales Partner.
        /// </summary>
        public bool internalUser;
        private CED_PERSON_DATA ced = new CED_PERSON_DATA();
        /// <summary>
        /// Address entries handed to the loader when internalUser is false. With Common.role 1 it
        /// feeds name suggestions and record lookups for rows other than Customer Contact and Sales
        /// Partner.
        /// </summary>
        public AddressList.alDataTable dtChacheOutlook = new AddressList.alDataTable();
        /// <summary>
        /// Entries handed to the loader when internalUser is true. With Common.role 1 it feeds
        /// suggestions and lookups for rows other than Customer Contact and Sales Partner.
        /// </summary>
        public AddressList.alDataTable dtChacheCed = new AddressList.alDataTable();
        /// <summary>
        /// Contact list handed to the loader in both modes. It always backs the Customer Contact
        /// and Sales Partner rows, and it backs every row when Common.role is 2.
        /// </summary>
        public AddressList.alDataTable dtContactList = new AddressList.alDataTable();
        /// <summary>
        /// Helper used here for control styling, the form colour, input validation and exception
        /// logging.
        /// </summary>
        private Common oCommon = new Common();
        /// <summary>
        /// Table most recently built by GetContactTableClone, which reassigns this field on every
        /// call. The Fetch*Record methods write the chosen contact into it and rebind the grid to
        /// it. A table assigned from outside through CustomerContact is also stored here, so
        /// lookups write into that table.
        /// </summary>
        private DataTable dtGridTable;
        /// <summary>
        /// Step of the loading animation in the Name header. It cycles through 1 to 5 and back to 0
        /// while thrd is alive.
        /// </summary>
        private int counter;
        /// <summary>
        /// Set once the first finished load has been copied into a fresh grid table. It is never
        /// cleared, so timerUC_Tick makes that copy only once.
        /// </summary>
        private bool isTaskCompleted;
        /// <summary>
        /// Set by the refresh link and consumed by tmrRefresh_Tick, which clears the grid once the
        /// reload thread has ended.
        /// </summary>
        private bool isRefresh;
        #endregion

        #region "Constructor"
        public AutoPopulateUserControl()
        {
            InitializeComponent();
            // With rdoLastName checked, names are offered as stored and the comma-swap branches in
            // the Get*Collection and Fetch*Record methods are skipped.
            rdoLastName.Checked = true;
        }
        #endregion

        #region "Public Functions"

        /// <summary>
        /// Initializes the contact collection from outlook
        /// </summary>
        public void SetDataTable()
        {
            // The probe runs first because its result decides which OutlookThread constructor and
            // which cache table are used.
            isInternalUser();
            if (internalUser)
            {
                try
                {
                    // Internal mode hands the loader dtChacheCed, the flag and the contact list.
                    // The control later reads these same table instances once thrd has stopped.
                    OutlookThread objThread = new OutlookThread(dtChacheCed, internalUser, dtContactList);
                    // The returned thread replaces any earlier one in thrd, and from then on both
                    // timers poll the new one.
                    thrd = objThread.InitiateThread();
                }
                catch (Exception ex)
                {
                    // Creation errors are passed to the caller unchanged, and thrd keeps its
                    // previous value.
                    throw ex;
                }
            }
            else
            {
                try
                {
                    // External mode passes dtChacheOutlook in place of dtChacheCed, together with
                    // the contact list.
                    OutlookThread objThread = new OutlookThread(dtChacheOutlook, dtContactList);
                    thrd = objThread.InitiateThread();
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
        }

        /// <summary>
        /// To test if internet connection exists or not
        /// </summary>
        /// <returns>true if connection exists</returns>
        [DllImport("wininet.dll")]
        private extern static bool InternetGetConnectedState(out int Description, int ReservedValue);
        public static bool IsConnectedToInternet()
        {
            // Only the boolean result is used. The connection flags written to connDesc are
            // discarded.
            int connDesc;
            return InternetGetConnectedState(out connDesc, 0);
        }

        /// <summary>
        /// create table of same structure as that of contact table
        /// </summary>
        /// <returns></returns>
        public DataTable GetContactTableClone()
        {
            try
            {
                // Until SetDataTable has started the loader, this method makes a synchronous web
                // request before it builds the table. After that the mode the loader was started
                // with is kept, so the placeholders below match the cache that was filled.
                if (thrd == null)
                {
                    isInternalUser();
                }
                // The new table is also kept in dtGridTable, which the Fetch*Record methods later
                // update and rebind.
                dtGridTable = new DataTable();
                dtGridTable.Columns.Add("Contact Type", System.Type.GetType("System.String"));
                dtGridTable.Columns.Add("Name", System.Type.GetType("System.String"));
                dtGridTable.Columns.Add("Email", System.Type.GetType("System.String"));
                dtGridTable.Columns.Add("Phone No", System.Type.GetType("System.String"));
                dtGridTable.Columns.Add("Job Title", System.Type.GetType("System.String"));
                
                // Row order is fixed, with Customer Contact as row 0 and Project Lead as row 1.
                // SetDataGridCellsBackColor, ValidateGridCells, dgUserInfo_CellFormatting and
                // timerUC_Tick all address these rows by position.
                string[] contactTypeArray = { ContactTypes.Customer_Contact, 
												ContactTypes.Project_Lead, 
												ContactTypes.Sales_Rep,
												ContactTypes.System_Engineer,
												ContactTypes.Engagement_Manager,
												ContactTypes.Project_Manager,
												ContactTypes.Solution_Architect, 
												ContactTypes.Lead_PS_Consultant,
                                                ContactTypes.Sales_Partner};

                foreach (string contactType in contactTypeArray)
                {
                    DataRow row = dtGridTable.NewRow();
                    row["Contact Type"] = contactType;
                    // Customer Contact and Sales Partner always use the contact list. The other
                    // types use a source chosen by internalUser and Common.role, and any role
                    // other than 1 or 2 leaves Name empty. A placeholder is written only when its
                    // source already has rows, so a table built before loading finishes has empty
                    // names. Example: with internalUser true, role 1 and 300 rows in dtChacheCed,
                    // the seven other rows get the CED lookup placeholder.
                    if (contactType == ContactTypes.Customer_Contact || contactType == ContactTypes.Sales_Partner)
                    {
                        if (dtContactList != null && dtContactList.Rows.Count > 0)
                        {
                            // Only Name gets a placeholder. Email, Phone No and Job Title stay
                            // DBNull in every row.
                            row["Name"] = "Lookup information from Outlook...";
                        }
                    }
                    else
                    {
                        if (internalUser)
                        {
                            if (Common.role == 1)
                            {
                                if (dtChacheCed != null && dtChacheCed.Rows.Count > 0)
                                {
                                    row["Name"] = "Lookup information from CED...";
                                }
                            }
                            else if (Common.role == 2)
                            {
                                if (dtContactList != null && dtContactList.Rows.Count > 0)
                                {
                                    row["Name"] = "Lookup information from Outlook...";
                                }
                            }
                        }
                        else
                        {
                            if (Common.role == 1)
                            {
                                if (dtChacheOutlook != null && dtChacheOutlook.Rows.Count > 0)
                                {
                                    row["Name"] = "Lookup information from Outlook...";
                                }
                            }
                            else if (Common.role == 2)
                            {
                                if (dtContactList != null && dtContactList.Rows.Count > 0)
                                {
                                    row["Name"] = "Lookup information from Outlook...";
                                }
                            }
                        }
                    }
                    dtGridTable.Rows.Add(row);
                }
                return dtGridTable;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// reset values in Contact Grid
        /// </summary>
        public void ClearContactGridValues()
        {
            try
            {
                // Rebuilding through the CustomerContact setter drops every entered value and
                // rebinds the grid to a fresh table whose placeholders match the current caches.
                CustomerContact = GetContactTableClone();
                // Hiding imgCol removes the warning icons that dgUserInfo_CellFormatting draws for
                // rows 0 and 1. If imgCol is absent, the indexer returns null and the exception
                // reaches the caller.
                if (dgUserInfo.Columns["imgCol"].Visible)
                {
                    dgUserInfo.Columns["imgCol"].Visible = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region "Control Events"

        /// <summary>
        /// Populates the datatable with same structure as that of contact table and 
        /// Gets the contact collection from outlook with the current user role
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AutoPopulateUserControl_Load(object sender, EventArgs e)
        {
            try
            {
                //Build table structure for Contact
                dgUserInfo.DataSource = GetContactTableClone();

                // This call must follow the DataSource assignment, because it adjusts the columns
                // that the binding has just produced.
                ConfigureContactGrid();

                // Apply format as per Control Setting - Skin Color and Read only Flag
                if (dgUserInfo != null)
                {
                    oCommon.ControlSetting(this, false, false, false);
                    // Rows 0 and 1 are the required contacts, so their Name and Email cells get
                    // the form colour.
                    SetDataGridCellsBackColor(oCommon.FormControlBackColor);
                    // Contact Type is the key that the Fetch*Record methods and the placeholder
                    // logic match on, so users cannot edit it.
                    dgUserInfo.Columns["Contact Type"].ReadOnly = true;
                    dgUserInfo.Columns["Contact Type"].DefaultCellStyle.BackColor = Color.AliceBlue;
                    foreach (DataGridViewColumn col in dgUserInfo.Columns)
                    {
                        // Sorting stays off because rows are addressed by position. A sorted grid
                        // would move the required contacts away from rows 0 and 1 and misalign the
                        // row-by-row copy in timerUC_Tick.
                        col.SortMode = DataGridViewColumnSortMode.NotSortable;
                    }
                }
                // The handler is attached only after every earlier step has succeeded. If any of
                // them throws, the cache cleanup never runs on disposal.
                this.Disposed += new System.EventHandler(this.AutoPopulateUserControl_Disposed);
            }
            catch (Exception ex)
            {
                // Load failures are only logged, and the control stays visible with whatever was
                // configured before the exception.
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Disposes all the local variables used in autopopulate userinfo control
        /// release all resources consumed
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void AutoPopulateUserControl_Disposed(object sender, EventArgs e)
        {
            // Each table or collection is cleared and dropped only when it still holds rows. An
            // empty one keeps its reference.
            if (dtCacheData != null && dtCacheData.Rows.Count > 0)
            {
                dtCacheData.Clear();
                dtCacheData = null;
            }
            if (collection != null && collection.Count > 0)
            {
                collection.Clear();
                collection = null;
            }
            if (thrd != null && thrd.IsAlive)
            {
                // Abort stops a loader that is still running when the control is disposed. A
                // finished thread is left in thrd.
                thrd.Abort();
                thrd = null;
            }
            if (ced != null)
            {
                ced.Clear();
                ced = null;
            }
            if (dtGridTable != null && dtGridTable.Rows.Count > 0)
            {
                dtGridTable.Clear();
                dtGridTable = null;
            }
            if (dtChacheOutlook != null && dtChacheOutlook.Rows.Count > 0)
            {
                dtChacheOutlook.Clear();
                dtChacheOutlook = null;
            }
            if (dtChacheCed != null && dtChacheCed.Rows.Count > 0)
            {
                dtChacheCed.Clear();
                dtChacheCed = null;
            }
            if (dtContactList != null && dtContactList.Rows.Count > 0)
            {
                dtContactList.Clear();
                dtContactList = null;
            }

            GC.Collect();
        }

        /// <summary>
        /// Sets color of CustomerContact grid cells
        /// </summary>
        /// <param name="color"></param>
        private void SetDataGridCellsBackColor(Color color)
        {
            try
            {
                // Assumes the grid has at least two rows. With fewer rows the index throws, and
                // the exception is passed to the caller.
                dgUserInfo.Rows[0].Cells["Name"].Style.BackColor = color;
                dgUserInfo.Rows[0].Cells["Email"].Style.BackColor = color;
                dgUserInfo.Rows[1].Cells["Name"].Style.BackColor = color;
                dgUserInfo.Rows[1].Cells["Email"].Style.BackColor = color;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// transfer information from contactlist to Gridview
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void timerUC_Tick(object sender, EventArgs e)
        {
            try
            {
                // Every 500 ms tick reapplies the required-row colour, because rebinding creates
                // new rows without the per-cell styles. The nine-row table always passes this
                // count check.
                if (dgUserInfo.RowCount > 2)
                {
                    SetDataGridCellsBackColor(oCommon.FormControlBackColor);
                }

                // The load is finished once thrd exists and has stopped. Before SetDataTable runs,
                // thrd is null and only the else branch runs, which keeps the refresh link
                // disabled.
                if (thrd != null && thrd.IsAlive == false)
                {
                    if (isTaskCompleted == false)
                    {
                        // A fresh table carries placeholders for the caches that have now loaded,
                        // and any cell the user already filled is copied over it by position.
                        // Example: if a name was typed into row 2 during loading and row 3 was
                        // left empty, row 2 keeps the typed name and row 3 shows the lookup
                        // placeholder when its source has rows.
                        DataTable dtTemp = GetContactTableClone();
                        int iCounter = 0;
                        foreach (DataGridViewRow row in dgUserInfo.Rows)
                        {
                            // Value.ToString() turns a DBNull cell into an empty string, so unset
                            // cells are skipped and keep the fresh table's value.
                            if (row.Cells["Name"].Value.ToString() != string.Empty)
                            {
                                dtTemp.Rows[iCounter]["Name"] = row.Cells["Name"].Value.ToString();
                            }
                            if (row.Cells["Email"].Value.ToString() != string.Empty)
                            {
                                dtTemp.Rows[iCounter]["Email"] = row.Cells["Email"].Value.ToString();
                            }
                            if (row.Cells["Phone No"].Value.ToString() != string.Empty)
                            {
                                dtTemp.Rows[iCounter]["Phone No"] = row.Cells["Phone No"].Value.ToString();
                            }
                            if (row.Cells["Job Title"].Value.ToString() != string.Empty)
                            {
                                dtTemp.Rows[iCounter]["Job Title"] = row.Cells["Job Title"].Value.ToString();
                            }
                            iCounter++;
                        }
                        // The grid now shows dtTemp, which GetContactTableClone also stored in
                        // dtGridTable, so later lookups write into the table the grid shows.
                        dgUserInfo.DataSource = dtTemp;
                        ConfigureContactGrid();
                        isTaskCompleted = true;
                    }
                    // Restores the plain header after the loading animation.
                    dgUserInfo.Columns["Name"].HeaderText = "Name";
                    // The refresh link can be used only while no load is running.
                    this.lnkRefresh.Enabled = true;
                }
                else
                {
                    // While the thread runs, counter drives a growing "Loading" text in the Name
                    // header, and the source named in it depends on internalUser and role.
                    if (thrd != null && thrd.IsAlive && dgUserInfo.ColumnCount > 0)
                    {
                        if (internalUser)
                        {
                            // In this branch counter is checked before it is advanced. Starting
                            // from 0, the first tick changes nothing, and ticks 2 to 5 show the
                            // four texts. At 5 counter is reset to 0 and then advanced to 1, so
                            // the cycle is four texts followed by one tick with no change.
                            if (Common.role == 1)
                            {
                                if (counter == 1)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading)";
                                }
                                else if (counter == 2)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data)";
                                }
                                else if (counter == 3)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from)";
                                }
                                else if (counter == 4)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from CED.)";
                                }
                                else if (counter == 5)
                                {
                                    counter = 0;
                                }
                                counter++;
                            }
                            else if (Common.role == 2)
                            {
                                // This branch and the ones below advance counter first, so values
                                // 1 to 4 show the four texts. At 5 counter is reset to 0, so the
                                // next tick starts again at the first text.
                                counter++;
                                if (counter == 1)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading)";
                                }
                                else if (counter == 2)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data)";
                                }
                                else if (counter == 3)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from)";
                                }
                                else if (counter == 4)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from Outlook.)";
                                }
                                else if (counter == 5)
                                {
                                    counter = 0;
                                }
                            }
                        }
                        else
                        {
                            if (Common.role == 1)
                            {
                                counter++;
                                if (counter == 1)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading)";
                                }
                                else if (counter == 2)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data)";
                                }
                                else if (counter == 3)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from)";
                                }
                                else if (counter == 4)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from Outlook.)";
                                }
                                else if (counter == 5)
                                {
                                    counter = 0;
                                }
                            }
                            else if (Common.role == 2)
                            {
                                counter++;
                                if (counter == 1)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading)";
                                }
                                else if (counter == 2)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data)";
                                }
                                else if (counter == 3)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from)";
                                }
                                else if (counter == 4)
                                {
                                    dgUserInfo.Columns["Name"].HeaderText = "Name  (Loading data from Outlook.)";
                                }
                                else if (counter == 5)
                                {
                                    counter = 0;
                                }
                            }
                        }
                    }
                    this.lnkRefresh.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
       
        /// <summary>
        /// Check whether internal or External User
        /// </summary>
        private void isInternalUser()
        {
            // internalUser becomes true only when the probe's response has a ContentLength above
            // 1. A length of -1 (unknown), 0 or 1 leaves the flag as it was.
            HttpWebRequest cedCall = null;
            WebResponse cedresp = null;

            // Any failure, such as no network or a refused or timed-out request, is swallowed and
            // leaves internalUser unchanged.
            try
            {
                cedCall = (HttpWebRequest)WebRequest.Create(@"http://directory.corp.example:10080");
                cedresp = cedCall.GetResponse();
                if (cedresp.ContentLength > 1)
                {
                    internalUser = true;
                }
            }
            catch { } // dont need to catch exceptions

            finally
            {
                // The response is closed whether or not the flag was set, which releases its
                // connection.
                if (cedresp != null)
                    cedresp.Close();
            }

        }

        /// <summary>
        /// Provide intellisense for Name Cell in CustomerContact grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgUserInfo_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            try
            {
                // The current cell gives the row and column being edited. The row's Contact Type
                // decides which address table supplies suggestions.
                int rowindex = dgUserInfo.CurrentCell.RowIndex;
                string columnname = dgUserInfo.CurrentCell.OwningColumn.Name;
                string contacttype = dgUserInfo["Contact Type", rowindex].Value.ToString();

                // Of the bound columns only Name contains "name". This branch therefore serves the
                // Name cells of every row other than Customer Contact and Sales Partner.
                if (columnname.ToLower().Contains("name") && !contacttype.Equals(ContactTypes.Customer_Contact) && !contacttype.Equals(ContactTypes.Sales_Partner))
                {
                    // Suggestions are attached only after the loader has stopped. While it runs,
                    // the reused editing TextBox keeps whatever auto-complete settings it last
                    // had.
                    if (thrd != null && thrd.IsAlive == false)
                    {
                        collection.Clear();
                        TextBox autoText = e.Control as TextBox;
                        autoText.AutoCompleteMode = AutoCompleteMode.Suggest;
                        autoText.AutoCompleteSource = AutoCompleteSource.CustomSource;

                        // The source matches GetContactTableClone: dtChacheCed for internalUser
                        // with role 1, dtChacheOutlook for role 1 otherwise, the contact list for
                        // role 2, and none for any other role.
                        if (internalUser)
                        {
                            if (Common.role == 1)
                            {
                                autoText.AutoCompleteCustomSource = GetCedCollection();
                            }
                            else if (Common.role == 2)
                            {
                                autoText.AutoCompleteCustomSource = GetContactCollection();
                            }
                        }
                        else
                        {
                            if (Common.role == 1)
                            {
                                autoText.AutoCompleteCustomSource = GetOutlookCollection();
                            }
                            else if (Common.role == 2)
                            {
                                autoText.AutoCompleteCustomSource = GetContactCollection();
                            }
                        }
                    }
                }
                else if (!columnname.ToLower().Contains("name"))
                {
                    // Email, Phone No and Job Title get auto-complete turned off. This matters
                    // because the grid reuses one editing TextBox, which would otherwise keep the
                    // Name suggestions.
                    TextBox autoText = e.Control as TextBox;
                    autoText.AutoCompleteMode = AutoCompleteMode.None;
                    autoText.AutoCompleteCustomSource = null;
                }

                // Customer Contact and Sales Partner names always take suggestions from the
                // contact list, whatever internalUser and Common.role are.
                if (contacttype.Equals(ContactTypes.Customer_Contact) ||
                    contacttype.Equals(ContactTypes.Sales_Partner))
                {
                    if (columnname.ToLower().Contains("name"))
                    {
                        if (thrd != null && thrd.IsAlive == false)
                        {
                            collection.Clear();
                            TextBox autoText = e.Control as TextBox;
                            autoText.AutoCompleteMode = AutoCompleteMode.Suggest;
                            autoText.AutoCompleteSource = AutoCompleteSource.CustomSource;
                            autoText.AutoCompleteCustomSource = GetContactCollection();
                        }
                    }
                }

                // The key filter is attached for every column. dgUserInfo_KeyPress checks for
                // itself whether the current column is Phone No.
                e.Control.KeyPress -= new KeyPressEventHandler(dgUserInfo_KeyPress);
                e.Control.KeyPress += new KeyPressEventHandler(dgUserInfo_KeyPress);
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Only allow numbers in the CustomerContact Grid for Phone No. Column.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgUserInfo_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                // The column is checked again here because the handler sits on the editing control
                // whatever column it was shown for.
                if (dgUserInfo.CurrentCell != null && dgUserInfo.CurrentCell.OwningColumn.Name.ToLower().Contains("phone no"))
                {
                    AllowOnlyNumericAndSpecialCharacters(sender, e);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Allows only numeric and special character
        /// </summary>
        /// <param name="sender">The sender</param>
        /// <param name="e">Key press event</param>
        /// <returns>Nothing</returns>
        /// <exceptions>No Exception</exceptions>
        public void AllowOnlyNumericAndSpecialCharacters(object sender, KeyPressEventArgs e)
        {
            // Setting Handled rejects the key. Only codes 65-90 and 97-122, the ASCII letters A-Z
            // and a-z, are rejected, so digits, spaces, "+", "-", brackets and control keys such
            // as Backspace pass. Example: "5" is 53 and is kept, while "x" is 120 and is dropped.
            if ((System.Convert.ToInt32(e.KeyChar) >= 65 & System.Convert.ToInt32(e.KeyChar) <= 90))
            {
                e.Handled = true;
            }
            else if ((System.Convert.ToInt32(e.KeyChar) >= 97 & System.Convert.ToInt32(e.KeyChar) <= 122))
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// Gets the collection for internal users
        /// </summary>
        /// <returns></returns>
        private AutoCompleteStringCollection GetCollection()
        {
            try
            {
                // Builds "name <displayName>" entries from the cache chosen by internalUser, but
                // only when Common.role is 1 and thrd has stopped. In every other case it returns
                // an empty collection.
                AutoCompleteStringCollection collection = new AutoCompleteStringCollection();
                if (thrd != null && thrd.IsAlive == false)
                {
                    if (internalUser)
                    {
                        if (Common.role == 1)
                        {
                            foreach (AddressList.alRow dr in dtChacheCed.Rows)
                            {
                                if (dr.name != DBNull.Value.ToString() && dr.displayName != DBNull.Value.ToString())
                                {
                                    collection.Add(dr.name + " <" + dr.displayName + ">");
                                }
                                else
                                {
                                    collection.Add(dr.name);
                                }
                            }
                        }
                    }
                    else
                    {
                        if (Common.role == 1)
                        {
                            foreach (AddressList.alRow dr in dtChacheOutlook.Rows)
                            {
                                if (dr.name != DBNull.Value.ToString() && dr.displayName != DBNull.Value.ToString())
                                {
                                    collection.Add(dr.name + " <" + dr.displayName + ">");
                                }
                                else
                                {
                                    collection.Add(dr.name);
                                }
                            }
                        }
                    }
                }

                return collection;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Gets or sets Customer Contact
        /// </summary>
        public DataTable CustomerContact
        {
            get
            {
                try
                {
                    DataTable returnTable = null;
                    // Returns the grid's DataSource only when it is exactly a DataTable, and null
                    // otherwise. A null DataSource makes GetType throw, and that exception is
                    // passed on.
                    if (dgUserInfo.DataSource.GetType() == typeof(System.Data.DataTable))
                    {
                        returnTable = (DataTable)dgUserInfo.DataSource;
                    }
                    return returnTable;
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
            set
            {
                // A null value throws here, before the try. A DataTable subclass fails the exact
                // type check and is ignored.
                if (value.GetType() == typeof(System.Data.DataTable))
                {
                    try
                    {
                        dgUserInfo.DataSource = value;
                        dtGridTable = value;
                        ConfigureContactGrid();
                        if (dgUserInfo != null)
                        {
                            // Only row 0's Contact Type cell is locked at cell level. The whole
                            // column is also locked in Load, CellBeginEdit and CellEndEdit.
                            dgUserInfo.Rows[0].Cells["Contact Type"].ReadOnly = true;
                        }
                    }
                    catch
                    {
                    }
                }
            }
        }

        /// <summary>
        /// After row selected, fetch the details and update workbook
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgUserInfo_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                // When the grid has no current cell, nothing is updated.
                if (dgUserInfo.CurrentCell == null)
                {
                    return;
                }

                int rowindex = dgUserInfo.CurrentCell.RowIndex;
                string columnName = dgUserInfo.CurrentCell.OwningColumn.Name;
                string contacttype = dgUserInfo.CurrentRow.Cells["Contact Type"].Value.ToString();
                // fullname holds the row's Name cell whatever column was edited. fullName and
                // displayName, declared below, receive the two parts of a picked suggestion.
                string fullname = dgUserInfo.CurrentRow.Cells["Name"].Value.ToString();
                string fullName = "";
                string displayName = "";
                dgUserInfo.Columns["Contact Type"].ReadOnly = true;
                // Validation runs before any lookup. If it throws, the rest of this handler is
                // skipped and the catch below logs the error.
                ValidateGridCells();

                if (columnName.ToLower().Contains("name"))
                {
                    #region "Update data in Grid"
                    // An emptied Name clears the row's other fields. When the row's source table
                    // has rows, the lookup placeholder is put back, with the source chosen as in
                    // GetContactTableClone.
                    if (dgUserInfo.CurrentRow.Cells[columnName].Value == DBNull.Value || dgUserInfo.CurrentRow.Cells[columnName].Value.ToString() == "")
                    {
                        if (fullname == string.Empty)
                        {
                            dgUserInfo.CurrentRow.Cells["Email"].Value = string.Empty;
                            dgUserInfo.CurrentRow.Cells["Phone No"].Value = string.Empty;
                            dgUserInfo.CurrentRow.Cells["Job Title"].Value = string.Empty;
                        }

                        if ((contacttype == ContactTypes.Customer_Contact) ||
                            (contacttype == ContactTypes.Sales_Partner))
                        {
                            if (dtContactList != null && dtContactList.Rows.Count > 0)
                            {
                                if (fullname == string.Empty)
                                {
                                    dgUserInfo.CurrentRow.Cells[columnName].Value = "Lookup information from Outlook...";
                                }
                            }
                        }
                        else
                        {
                            if (internalUser)
                            {
                                if (Common.role == 1)
                                {
                                    if (dtChacheCed != null && dtChacheCed.Rows.Count > 0)
                                    {
                                        if (fullname == string.Empty)
                                        {
                                            dgUserInfo.CurrentRow.Cells[columnName].Value = "Lookup information from CED...";
                                        }
                                    }
                                }
                                else if (Common.role == 2)
                                {
                                    if (dtContactList != null && dtContactList.Rows.Count > 0)
                                    {
                                        if (fullname == string.Empty)
                                        {
                                            dgUserInfo.CurrentRow.Cells[columnName].Value = "Lookup information from Outlook...";
                                        }
                                    }
                                }
                            }
                            else
                            {
                                if (Common.role == 1)
                                {
                                    if (dtChacheOutlook != null && dtChacheOutlook.Rows.Count > 0)
                                    {
                                        if (fullname == string.Empty)
                                        {
                                            dgUserInfo.CurrentRow.Cells[columnName].Value = "Lookup information from Outlook...";
                                        }
                                    }
                                }
                                else if (Common.role == 2)
                                {
                                    if (dtContactList != null && dtContactList.Rows.Count > 0)
                                    {
                                        if (fullname == string.Empty)
                                        {
                                            dgUserInfo.CurrentRow.Cells[columnName].Value = "Lookup information from Outlook...";
                                        }
                                    }
                                }
                            }
                        }
                    }
                    #endregion
					
                    // A picked suggestion is resolved only after the loader has stopped, because
                    // the caches are read directly.
                    if (thrd != null && thrd.IsAlive == false)
                    {
                        // Get full name and display name
                        string namewithdisplayname = dgUserInfo.CurrentCell.Value.ToString();
                        // Text without both "<" and ">", including a placeholder, is kept as typed
                        // and no lookup runs. Example: "Doe, Jane <jdoe>" splits on "<" into "Doe,
                        // Jane " and "jdoe>", giving fullName "Doe, Jane" and displayName "jdoe".
                        if (namewithdisplayname.Contains("<") && namewithdisplayname.Contains(">")) 
                        {
                            string[] values = namewithdisplayname.Split('<');  
                            fullName = values[0].Trim();
                            displayName = values[1].TrimEnd('>');
                        }
                        else
                        {
                            return;
                        }
                        // The lookup uses the same table the Name cell took its suggestions from,
                        // so the parsed name and display name match a row there.
                        if (internalUser)
                        {
                            if (Common.role == 1)
                            {
                                FetchCedRecord(fullName, displayName, contacttype, rowindex);
                            }
                            else if (Common.role == 2)
                            {
                                FetchContactRecord(fullName, displayName, contacttype, rowindex);
                            }
                        }
                        else
                        {
                            if (Common.role == 1) // In Offline Mode extended Help portal case not working
                            {
                                FetchOutlookRecord(fullName, displayName, contacttype, rowindex);
                            }
                            else if (Common.role == 2)
                            {
                                FetchContactRecord(fullName, displayName, contacttype, rowindex);
                            }
                        }

                        // Customer Contact and Sales Partner rows always take suggestions from the
                        // contact list, so they are also looked up there whatever branch ran
                        // above.
                        if (contacttype.Equals(ContactTypes.Customer_Contact) || contacttype.Equals(ContactTypes.Sales_Partner))
                        {
                            // if contact is brought from outlook for CP role.
                            FetchContactRecord(fullName, displayName, contacttype, rowindex);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Flag to check whether or not cell is edited
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgUserInfo_CellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            try
            {
                // Contact Type is locked again at every edit, so it stays read-only after rebinds
                // that happen outside Load.
                dgUserInfo.Columns["Contact Type"].ReadOnly = true;
                if (dgUserInfo.CurrentRow.Cells[e.ColumnIndex].Value.ToString().ToLower().Contains("lookup"))
                {
                    dgUserInfo.CurrentRow.Cells[e.ColumnIndex].Value = "";
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Gets the Auto Complete String Collection from the outlook
        /// </summary>
        /// <returns></returns>
        private AutoCompleteStringCollection GetOutlookCollection()
        {
            try
            {
                //Gets the complete list of outlook mail id and add it to string collection
                AutoCompleteStringCollection collection = new AutoCompleteStringCollection();
                foreach (AddressList.alRow dr in dtChacheOutlook.Rows)
                {
                    string str = "";
                    // In First Name mode each stored name is split at the comma and its two parts
                    // are swapped, so "Smith, John" is offered as "John, Smith". A name with no
                    // comma is offered as stored.
                    if (rdoFirstName.Checked && dr.name.Contains(","))
                    {
                        string[] names = dr.name.Split(',');
                        names[0] = names[0].Trim();
                        names[1] = names[1].Trim();
                        str = names[1] + ", " + names[0];
                    }
                    else
                    {
                        str = dr.name;
                    }
                    // DBNull.Value.ToString() is the empty string, so an entry gets "
                    // <displayName>" only when both the name and the display name are non-empty.
                    // Otherwise the bare name is offered.
                    if (dr.name != DBNull.Value.ToString() && dr.displayName != DBNull.Value.ToString())
                    {
                        collection.Add(str + " <" + dr.displayName + ">");
                    }
                    else
                    {
                        collection.Add(str);
                    }
                }
                return collection;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        ///<summary>
        ///Fetch record from cache data
        ///</summary>
        ///<param name="fullName">full name</param>
        ///<param name="displayName">display name</param>
        private void FetchOutlookRecord(string fullName, string displayName, string contactType, int rowIndex)
        {
            try
            {
                // The First Name swap is undone so that fullName matches the stored name. Example:
                // "John, Smith" becomes "Smith, John" again.
                if (rdoFirstName.Checked && fullName.Contains(","))
                {
                    string[] fullNames = fullName.Split(',');
                    fullNames[0] = fullNames[0].Trim();
                    fullNames[1] = fullNames[1].Trim();
                    fullName = fullNames[1] + ", " + fullNames[0];
                }

                // The first cache row whose name and display name both match exactly is used, and
                // later duplicates are ignored. If no row matches, the grid is left unchanged.
                foreach (AddressList.alRow dr in dtChacheOutlook.Rows)
                {
                    if (dr.name == fullName && dr.displayName == displayName)
                    {
                        // update values into contactTable
                        foreach (DataRow _dr in dtGridTable.Rows)
                        {
                            // The grid row is addressed by rowIndex, but the row in dtGridTable is
                            // found by Contact Type. Because the contact-type order is fixed, both
                            // point at the same contact.
                            if (_dr["Contact Type"].ToString() == contactType)
                            {
                                try
                                {
                                    dgUserInfo["Name", rowIndex].Value = dr.name;
                                    dgUserInfo["Email", rowIndex].Value = dr.email;
                                    dgUserInfo["Phone No", rowIndex].Value = dr.phone;
                                    dgUserInfo["Job Title", rowIndex].Value = dr.title;

                                    _dr["Name"] = dr.name;
                                    _dr["Email"] = dr.email;
                                    _dr["Phone No"] = dr.phone;
                                    _dr["Job Title"] = dr.title;
                                    break;
                                }
                                catch (Exception)
                                {
                                    // A failure while writing ends the row search, but the rebind
                                    // below still runs.
                                    break;
                                }
                            }
                        }
                        // Rebinding to dtGridTable makes the grid show the table values just
                        // written, and ConfigureContactGrid then reapplies the column layout.
                        dgUserInfo.DataSource = dtGridTable;
                        ConfigureContactGrid();
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Gets the Auto Complete String Collection from CED
        /// </summary>
        /// <returns></returns>
        private AutoCompleteStringCollection GetCedCollection()
        {
            try
            {
                AutoCompleteStringCollection collection = new AutoCompleteStringCollection();
                // Gets the complete list of outlook mail id and add it to string collection
                foreach (AddressList.alRow dr in dtChacheCed.Rows)
                {
                    string str = "";
                    // Applies the same comma swap as GetOutlookCollection to dtChacheCed. A name
                    // without a comma is offered as stored.
                    if (rdoFirstName.Checked && dr.name.Contains(","))
                    {
                        string[] names = dr.name.Split(',');
                        names[0] = names[0].Trim();
                        names[1] = names[1].Trim();
                        str = names[1] + ", " + names[0];
                    }
                    else
                    {
                        str = dr.name;
                    }
                    if (dr.name != DBNull.Value.ToString() && dr.displayName != DBNull.Value.ToString())
                    {
                        collection.Add(str + " <" + dr.displayName + ">");
                    }
                    else
                    {
                        collection.Add(str);
                    }
                }
                return collection;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        ///<summary>
        ///Fetch record from cache data
        ///</summary>
        ///<param name="fullName">full name</param>
        ///<param name="displayName">display name</param>
        private void FetchCedRecord(string fullName, string displayName, string contactType, int rowIndex)
        {
            try
            {
                // Works like FetchOutlookRecord against dtChacheCed: undo the swap in First Name
                // mode, match the name and display name exactly, write into the grid and
                // dtGridTable, then rebind.
                if (rdoFirstName.Checked && fullName.Contains(","))
                {
                    string[] fullNames = fullName.Split(',');
                    fullNames[0] = fullNames[0].Trim();
                    fullNames[1] = fullNames[1].Trim();
                    fullName = fullNames[1] + ", " + fullNames[0];
                }

                foreach (AddressList.alRow dr in dtChacheCed.Rows)
                {
                    if (dr.name == fullName && dr.displayName == displayName)
                    {
                        // update values into contactTable
                        foreach (DataRow _dr in dtGridTable.Rows)
                        {
                            if (_dr["Contact Type"].ToString() == contactType)
                            {
                                try
                                {
                                    dgUserInfo["Name", rowIndex].Value = dr.name;
                                    dgUserInfo["Email", rowIndex].Value = dr.email;
                                    dgUserInfo["Phone No", rowIndex].Value = dr.phone;
                                    dgUserInfo["Job Title", rowIndex].Value = dr.title;

                                    _dr["Name"] = dr.name;
                                    _dr["Email"] = dr.email;
                                    _dr["Phone No"] = dr.phone;
                                    _dr["Job Title"] = dr.title;
                                    break;
                                }
                                catch
                                {
                                    break;
                                }
                            }
                        }
                        dgUserInfo.DataSource = dtGridTable;
                        ConfigureContactGrid();
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Gets the Auto Complete String Collection from the outlook
        /// </summary>
        /// <returns></returns>
        private AutoCompleteStringCollection GetContactCollection()
        {
            try
            {
                //Gets the complete list of contact name and displayname and add it to string collection
                AutoCompleteStringCollection collection = new AutoCompleteStringCollection();
                foreach (AddressList.alRow dr in dtContactList.Rows)
                {
                    // Each entry is built in its own try. A row that fails, such as a name without
                    // a comma in First Name mode, is skipped and the remaining entries are still
                    // offered.
                    try
                    {
                        string str = "";
                        if (rdoFirstName.Checked)
                        {
                            string[] names = dr.name.Split(',');
                            names[0] = names[0].Trim();
                            names[1] = names[1].Trim();
                            str = names[1] + ", " + names[0];
                        }
                        else
                        {
                            str = dr.name;
                        }
                        if (!dr.IsnameNull() || dr.name != "")
                        {
                            if (!dr.IsdisplayNameNull() || dr.displayName != "")
                            {
                                collection.Add(str + " <" + dr.displayName + ">");
                                continue;
                            }
                        }
                        collection.Add(str);
                    }
                    catch
                    {
                        // handle few mail id which are NULL.
                    }
                }
                return collection;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        ///<summary>
        ///Fetch record from cache data
        ///</summary>
        ///<param name="fullName">full name</param>
        ///<param name="displayName">display name</param>
        private void FetchContactRecord(string fullName, string displayName, string contactType, int rowIndex)
        {
            try
            {
                // Works like FetchOutlookRecord against dtContactList. It is also the lookup for
                // Customer Contact and Sales Partner rows in every mode.
                if (rdoFirstName.Checked)
                {
                    string[] fullNames = fullName.Split(',');
                    fullNames[0] = fullNames[0].Trim();
                    fullNames[1] = fullNames[1].Trim();
                    fullName = fullNames[1] + ", " + fullNames[0];
                }

                foreach (AddressList.alRow dr in dtContactList.Rows)
                {
                    if (dr.name == fullName && dr.displayName == displayName)
                    {
                        // update values into contactTable
                        foreach (DataRow _dr in dtGridTable.Rows)
                        {
                            if (_dr["Contact Type"].ToString() == contactType)
                            {
                                try
                                {
                                    dgUserInfo["Name", rowIndex].Value = dr.name;
                                    dgUserInfo["Email", rowIndex].Value = dr.email;
                                    dgUserInfo["Phone No", rowIndex].Value = dr.phone;
                                    dgUserInfo["Job Title", rowIndex].Value = dr.title;

                                    _dr["Name"] = dr.name;
                                    _dr["Email"] = dr.email;
                                    _dr["Phone No"] = dr.phone;
                                    _dr["Job Title"] = dr.title;

                                    break;
                                }
                                catch (Exception)
                                {
                                    break;
                                }
                            }
                        }
                        dgUserInfo.DataSource = dtGridTable;
                        ConfigureContactGrid();

                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// It will return a Boolean value of whether the dtContactList is empty
        /// or not.
        /// </summary>
        /// <returns></returns>
        public bool IsOutlookContactListEmpty
        {
            get
            {
                // True whenever dtContactList has no rows, for example before any load has added
                // entries.
                return (dtContactList.Rows.Count == 0);
            }
        }

        /// <summary>
        /// The function will return boolean value of whether dtChacheOutlook is empty or not.
        /// </summary>
        /// <returns></returns>
        public bool IsCachedOutlookListEmpty
        {
            get
            {
                // True whenever dtChacheOutlook has no rows.
                return (dtChacheOutlook.Rows.Count == 0);
            }
        }

        /// <summary>
        /// The function will return boolean value of whether dtChacheCed is empty or not.
        /// </summary>
        /// <returns></returns>
        public bool IsCEDContactListEmpty
        {
            get
            {
                // True whenever dtChacheCed has no rows.
                return (dtChacheCed.Rows.Count == 0);
            }
        }
        #endregion

        #region Public Methods

        /// <summary>
        /// This function will validate user input for Customer Contact
        /// </summary>
        /// <returns></returns>
        public void ValidateGridCells() //throws Exception
        {
            try
            {
                // Only a project in Create mode is validated, and only rows 0 and 1. Their Name
                // and Email cells are checked with labels built from the row's contact type plus "
                // - Name" or " - Email".
                if (Common.projectMode == Library.Enumerations.ProjectMode.Create)
                {
                    for (int i = 0; i <= 1; i += 1)
                    {
                        oCommon.ValidateUserInputs(dgUserInfo.Rows[i].Cells["Name"], dgUserInfo.Rows[i].Cells["Contact Type"].Value.ToString() + " - Name", Library.Enumerations.Errortype.IB);
                        oCommon.ValidateUserInputs(dgUserInfo.Rows[i].Cells["Email"], dgUserInfo.Rows[i].Cells["Contact Type"].Value.ToString() + " - Email", Library.Enumerations.Errortype.IB);
                    }
                }
                else
                {
                    if (dgUserInfo.Columns["imgCol"].Visible)
                    {
                        // In the other modes the warning column is hidden instead, so
                        // required-field icons appear only while creating.
                        dgUserInfo.Columns["imgCol"].Visible = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Set the properties of CustomerContact grid
        /// </summary>
        private void ConfigureContactGrid()
        {
            try
            {
                // Code added to remove the columns
                Common.AddRemoveValidationColumn(dgUserInfo, true);

                // Contact Type keeps a fixed width of 130 pixels and the four data columns share
                // the rest. The names must match the columns created in GetContactTableClone, or
                // the indexer returns null and the exception goes to the caller.
                dgUserInfo.Columns["Contact Type"].Width = 130;
                dgUserInfo.Columns["Name"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgUserInfo.Columns["Email"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgUserInfo.Columns["Phone No"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                dgUserInfo.Columns["Job Title"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Displays the image in case of error in SCSource
        /// </summary>
        /// <param name="sender">The sender</param>
        /// <param name="e">The cell formatting event</param>
        /// <returns>Nothing</returns>
        /// <exceptions>No Exception</exceptions>
        private void dgUserInfo_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            try
            {
                // Nothing is drawn unless the grid has an imgCol column. The icon is chosen per
                // row each time a cell is formatted.
                if (dgUserInfo.Columns["imgCol"] != null)
                {
                    if (dgUserInfo.Columns["imgCol"].Index.Equals(e.ColumnIndex) && e.RowIndex > -1)
                    {
                        // Customer Contact and Project Lead rows start with the warning icon, and
                        // every other row gets a blank 16x16 bitmap. With the fixed order those
                        // are rows 0 and 1, which the checks below refine.
                        if (dgUserInfo["Contact Type", e.RowIndex].Value.ToString() == ContactTypes.Customer_Contact 
                            || dgUserInfo["Contact Type", e.RowIndex].Value.ToString() == ContactTypes.Project_Lead)
                        {
                            e.Value = Properties.Resources.warning_icon;
                        }
                        else
                        {
                            e.Value = new Bitmap(16,16);  // empty Image
                        }

                        // Row 0 keeps the warning while Email or Name is empty or Name still shows
                        // a placeholder. Example: "Lookup information from CED..." lowercases to
                        // text containing "lookup information from", so the icon stays.
                        if (e.RowIndex == 0)
                        {
                            // check for null or default values
                            if (dgUserInfo["Email", 0].Value.ToString() == "" || dgUserInfo["Name", 0].Value.ToString() == "" ||
                                dgUserInfo["Name", 0].Value.ToString().ToLower().Contains("lookup information from"))
                            {
                                e.Value = Properties.Resources.warning_icon;
                            }
                            else
                            {
                                e.Value = new Bitmap(16, 16);
                            }
                        }

                        // Row 1 follows the same rule as row 0.
                        if (e.RowIndex == 1)
                        {
                            // check for null or default values
                            if (dgUserInfo["Email", 1].Value.ToString() == "" || dgUserInfo["Name", 1].Value.ToString() == "" ||
                                dgUserInfo["Name", 1].Value.ToString().ToLower().Contains("lookup information from"))
                            {
                                e.Value = Properties.Resources.warning_icon;
                            }
                            else
                            {
                                e.Value = new Bitmap(16, 16);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Refresh Method

        /// <summary>
        /// Refreshes all the contacts in the grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void lnkRefresh_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                // Refresh is refused while a load is running, which matches the disabled link
                // state that timerUC_Tick keeps.
                if (thrd != null && thrd.IsAlive == false)
                {
                    DialogResult result = eSOWMessageBox.Show("All the entered contact will be removed.\nDo you want to continue?",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question);

                    if (result == DialogResult.No)
                    {
                        return;
                    }
                    // internalUser is reset so that isInternalUser, called from SetDataTable,
                    // decides the mode again. Without the reset, an earlier true would stay set
                    // even if the probe now fails.
                    internalUser = false;
                    SetDataTable();
                    // The grid is not cleared yet. tmrRefresh waits for the new thread and clears
                    // the grid then, so the placeholders match the reloaded caches.
                    isRefresh = true;
                    this.tmrRefresh.Enabled  = true;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Timer event, which provides the refresh contact information.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tmrRefresh_Tick(object sender, EventArgs e)
        {
            try
            {
                // Refresh the contact grid once the refresh flag is set and the thread has completed.
                if (isRefresh && thrd != null && thrd.IsAlive == false)
                {
                    // ClearContactGridValues rebuilds the table through GetContactTableClone,
                    // which keeps the mode SetDataTable probed before it applies placeholders.
                    ClearContactGridValues();
                    isRefresh = false;
                    // Turning the timer off makes this a one-time check for each refresh.
                    this.tmrRefresh.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
		}
		#endregion
		
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			// The components container owns both timers and the tooltip, so they are disposed
			// here. base.Dispose then raises Disposed, which runs the cache cleanup that Load
			// attached.
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AutoPopulateUserControl));
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
			this.pnlUserInfo = new System.Windows.Forms.Panel();
			this.splitContainer1 = new System.Windows.Forms.SplitContainer();
			this.lnkRefresh = new System.Windows.Forms.LinkLabel();
			this.rdoFirstName = new System.Windows.Forms.RadioButton();
			this.label3 = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.rdoLastName = new System.Windows.Forms.RadioButton();
			this.label1 = new System.Windows.Forms.Label();
			this.dgUserInfo = new System.Windows.Forms.DataGridView();
			this.ttProgress = new System.Windows.Forms.ToolTip(this.components);
			this.timerUC = new System.Windows.Forms.Timer(this.components);
			this.tmrRefresh = new System.Windows.Forms.Timer(this.components);
			this.pnlUserInfo.SuspendLayout();
			this.splitContainer1.Panel1.SuspendLayout();
			this.splitContainer1.Panel2.SuspendLayout();
			this.splitContainer1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.dgUserInfo)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlUserInfo
			// 
			this.pnlUserInfo.Controls.Add(this.splitContainer1);
			this.pnlUserInfo.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlUserInfo.Location = new System.Drawing.Point(0, 0);
			this.pnlUserInfo.Name = "pnlUserInfo";
			this.pnlUserInfo.Size = new System.Drawing.Size(474, 194);
			this.pnlUserInfo.TabIndex = 1;
			// 
			// splitContainer1
			// 
			this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.splitContainer1.IsSplitterFixed = true;
			this.splitContainer1.Location = new System.Drawing.Point(0, 0);
			this.splitContainer1.Name = "splitContainer1";
			this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
			// 
			// splitContainer1.Panel1
			// 
			this.splitContainer1.Panel1.BackColor = System.Drawing.Color.Gainsboro;
			this.splitContainer1.Panel1.Controls.Add(this.lnkRefresh);
			this.splitContainer1.Panel1.Controls.Add(this.rdoFirstName);
			this.splitContainer1.Panel1.Controls.Add(this.label3);
			this.splitContainer1.Panel1.Controls.Add(this.label2);
			this.splitContainer1.Panel1.Controls.Add(this.rdoLastName);
			this.splitContainer1.Panel1.Controls.Add(this.label1);
			this.splitContainer1.Panel1MinSize = 5;
			// 
			// splitContainer1.Panel2
			// 
			this.splitContainer1.Panel2.Controls.Add(this.dgUserInfo);
			this.splitContainer1.Size = new System.Drawing.Size(474, 194);
			this.splitContainer1.SplitterDistance = 16;
			this.splitContainer1.TabIndex = 3;
			// 
			// lnkRefresh
			// 
			this.lnkRefresh.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Right)));
			this.lnkRefresh.AutoSize = true;
			this.lnkRefresh.Image = ((System.Drawing.Image)(resources.GetObject("lnkRefresh.Image")));
			this.lnkRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.lnkRefresh.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline;
			this.lnkRefresh.Location = new System.Drawing.Point(300, 2);
			this.lnkRefresh.Name = "lnkRefresh";
			this.lnkRefresh.Size = new System.Drawing.Size(160, 13);
			this.lnkRefresh.TabIndex = 5;
			this.lnkRefresh.TabStop = true;
			this.lnkRefresh.Text = "       Refresh Contact Information";
			this.lnkRefresh.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkRefresh_LinkClicked);
			// 
			// rdoFirstName
			// 
			this.rdoFirstName.AutoSize = true;
			this.rdoFirstName.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
			this.rdoFirstName.Location = new System.Drawing.Point(96, 3);
			this.rdoFirstName.Name = "rdoFirstName";
			this.rdoFirstName.Size = new System.Drawing.Size(13, 12);
			this.rdoFirstName.TabIndex = 1;
			this.rdoFirstName.TabStop = true;
			this.rdoFirstName.UseVisualStyleBackColor = true;
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Location = new System.Drawing.Point(108, 2);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(57, 13);
			this.label3.TabIndex = 4;
			this.label3.Text = "First Name";
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(207, 2);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(58, 13);
			this.label2.TabIndex = 3;
			this.label2.Text = "Last Name";
			// 
			// rdoLastName
			// 
			this.rdoLastName.AutoSize = true;
			this.rdoLastName.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
			this.rdoLastName.Location = new System.Drawing.Point(194, 3);
			this.rdoLastName.Name = "rdoLastName";
			this.rdoLastName.Size = new System.Drawing.Size(13, 12);
			this.rdoLastName.TabIndex = 2;
			this.rdoLastName.TabStop = true;
			this.rdoLastName.UseVisualStyleBackColor = true;
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(3, 2);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(59, 13);
			this.label1.TabIndex = 0;
			this.label1.Text = "Search By:";
			// 
			// dgUserInfo
			// 
			this.dgUserInfo.AllowUserToAddRows = false;
			this.dgUserInfo.AllowUserToDeleteRows = false;
			this.dgUserInfo.AllowUserToResizeRows = false;
			this.dgUserInfo.BackgroundColor = System.Drawing.SystemColors.Window;
			this.dgUserInfo.BorderStyle = System.Windows.Forms.BorderStyle.None;
			dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue;
			dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText;
			dataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText;
			dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
			dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
			this.dgUserInfo.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle4;
			this.dgUserInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgUserInfo.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dgUserInfo.GridColor = System.Drawing.SystemColors.Control;
			this.dgUserInfo.Location = new System.Drawing.Point(0, 0);
			this.dgUserInfo.Name = "dgUserInfo";
			dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control;
			dataGridViewCellStyle5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText;
			dataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Transparent;
			dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
			dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
			this.dgUserInfo.RowHeadersDefaultCellStyle = dataGridViewCellStyle5;
			this.dgUserInfo.RowHeadersVisible = false;
			this.dgUserInfo.RowHeadersWidth = 25;
			dataGridViewCellStyle6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.dgUserInfo.RowsDefaultCellStyle = dataGridViewCellStyle6;
			this.dgUserInfo.Size = new System.Drawing.Size(474, 174);
			this.dgUserInfo.TabIndex = 2;
			this.dgUserInfo.Tag = "2,3";
			this.dgUserInfo.CellBeginEdit += new System.Windows.Forms.DataGridViewCellCancelEventHandler(this.dgUserInfo_CellBeginEdit);
			this.dgUserInfo.CellFormatting += new System.Windows.Forms.DataGridViewCellFormattingEventHandler(this.dgUserInfo_CellFormatting);
			this.dgUserInfo.CellEndEdit += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgUserInfo_CellEndEdit);
			this.dgUserInfo.EditingControlShowing += new System.Windows.Forms.DataGridViewEditingControlShowingEventHandler(this.dgUserInfo_EditingControlShowing);
			// 
			// ttProgress
			// 
			this.ttProgress.AutoPopDelay = 50000;
			this.ttProgress.InitialDelay = 500;
			this.ttProgress.IsBalloon = true;
			this.ttProgress.ReshowDelay = 100;
			this.ttProgress.ShowAlways = true;
			this.ttProgress.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
			this.ttProgress.ToolTipTitle = "Working...";
			// 
			// timerUC
			// 
			this.timerUC.Enabled = true;
			this.timerUC.Interval = 500;
			this.timerUC.Tick += new System.EventHandler(this.timerUC_Tick);
			// 
			// tmrRefresh
			// 
			this.tmrRefresh.Tick += new System.EventHandler(this.tmrRefresh_Tick);
			// 
			// AutoPopulateUserControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
			this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Controls.Add(this.pnlUserInfo);
			this.Name = "AutoPopulateUserControl";
			this.Size = new System.Drawing.Size(474, 194);
			this.Load += new System.EventHandler(this.AutoPopulateUserControl_Load);
			this.pnlUserInfo.ResumeLayout(false);
			this.splitContainer1.Panel1.ResumeLayout(false);
			this.splitContainer1.Panel1.PerformLayout();
			this.splitContainer1.Panel2.ResumeLayout(false);
			this.splitContainer1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.dgUserInfo)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Panel pnlUserInfo;
		private System.Windows.Forms.ToolTip ttProgress;
		/// <summary>
		/// Enabled from construction with a 500 ms interval, and polls the loader in timerUC_Tick.
		/// </summary>
		private System.Windows.Forms.Timer timerUC;
		/// <summary>
		/// The contact grid. All the logic here addresses its rows by position in the contact-type
		/// order built by GetContactTableClone.
		/// </summary>
		public System.Windows.Forms.DataGridView dgUserInfo;
		private System.Windows.Forms.SplitContainer splitContainer1;
		private System.Windows.Forms.RadioButton rdoLastName;
		/// <summary>
		/// When checked, suggestions and lookups swap the two comma-separated parts of every name.
		/// </summary>
		private System.Windows.Forms.RadioButton rdoFirstName;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		/// <summary>
		/// Enabled only while a finished loader thread exists, as timerUC_Tick keeps it.
		/// </summary>
		private System.Windows.Forms.LinkLabel lnkRefresh;
		/// <summary>
		/// No interval is set in the designer, and only lnkRefresh_LinkClicked enables it.
		/// </summary>
		private System.Windows.Forms.Timer tmrRefresh;
	}
}
