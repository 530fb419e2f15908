/*
 * Runs the project-details screen of a statement of work. On Load it builds the site grid, fills
 * the country and zone drop-downs from the manager's seed tables and restores any saved entity
 * into the controls. It then applies the layout for the role and screen height and binds the
 * consulting-solution grid. SaveProjectDetails reads every control into a fresh entity and hands
 * it to manager.Project_Details_Manager.ProjectDetails, which PopulatePageFromFile later reads
 * back. The country and zone ids reach the save only through fields set by the drop-down change
 * handlers, and a zone change also recomputes labour cost and refreshes MainForm's financial data.
 * Grid cells are addressed by hard-coded column indexes, so the column order of both bound tables
 * has to stay as it is.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.ControlLibrary;
using Syncfusion.Windows.Forms.Grid;
using System.Collections.Specialized;
using GaldaLor.eSOW.Manager;
using System.Diagnostics;
using ProjectDetailsEntity = GaldaLor.eSOW.Entity.ProjectDetails;

namespace GaldaLor.eSOW.UserControls
{
    public partial class ProjectDetails : UserControl
    {
        #region ProjectDetails Declarations ...
        /// <summary>
        /// Backing table of the site grid. LoadDataTable replaces it with a new, empty four-column
        /// table on every call, so earlier rows are gone unless they are added again, as
        /// PopulatePageFromFile does.
        /// </summary>
        private DataTable dtSiteOfProfessionalServicePerformance;

        private bool proportionalCellSizing = false;
        /// <summary>
        /// Entity last read by PopulatePageFromFile. While it is non-null, LoadProjectDetails
        /// restores the screen from the manager; ClearAllValues resets it to null.
        /// SaveProjectDetails builds its own local entity of the same name and leaves this field
        /// alone.
        /// </summary>
        private ProjectDetailsEntity objProjectDetailEntity = null;
        
        #endregion

        #region Constants ...
        private const string BILL_CUSTOMER_COUNTRY = "bill_customer_country";
        /// <summary>
        /// Placeholder text inserted as row 0 of the country table with id "0".
        /// PopulateServiceRecipientCountry searches for it so it is inserted only once, and index 0
        /// is then treated as no country chosen.
        /// </summary>
        private const string COUNTRY = "Select Country";
        private const string COUNTRY_REQUIRED = "Country is required.";
        private const string SOW_NO_REQUIRED = "SOW number is required.";
        /// <summary>
        /// Column captions of the site table. Column 0 is the remove-icon column, so these are data
        /// columns 1 to 3, the same indexes the save and restore use to copy customer site,
        /// equipment and site choice.
        /// </summary>
        private const string COLUMN_NO_1 = "Customer Site";
        private const string COLUMN_NO_2 = "Customer Equipment(Serial # or Model #)";
        private const string COLUMN_NO_3 = "OnSite/Remote";
        private const string ID = "id";
        private const string SYSTEM_STRING = "System.String";
        private const string PAST_DATE_ERROR = "Entered a past date.";
        #endregion

        #region Declarations ...
        int Ui;
        /// <summary>
        /// Choices for the exclusive combo in site column 3; the picked string is saved as the
        /// site's Site value.
        /// </summary>
        private string[] siteInfoArray = new string[3] { "Onsite", "Remote", "Both" };
        private Icon errIcon = Properties.Resources.InfoRed;
        /// <summary>
        /// The Validating handlers pass this warning icon to ValidateUserInputs, while
        /// ClearAllValues passes errIcon. The icon is put on the provider only when an error is
        /// actually raised.
        /// </summary>
        private Icon warningIcon = Common.ConvertIntoIconFromImage(Properties.Resources.warning_icon);
        private Common objCommon = new Common();
        /// <summary>
        /// "-1" until a country row is picked. The save writes this field rather than the combo's
        /// value, so a country reaches the entity only through
        /// ddServiceRecipientCountry_SelectedValueChanged.
        /// </summary>
        private string selectedCountryId = "-1";
        /// <summary>
        /// Same rule for the zone, set by ddZone_SelectedIndexChanged. Choosing the zone
        /// placeholder stores its id "0".
        /// </summary>
        private string selectedZoneId = "-1";
        /// <summary>
        /// Grid row currently marked primary in the solution grid, or -1 when none is.
        /// grdSolutionType_CurrentCellChanged uses it to unselect the previous primary row before
        /// it marks a new one.
        /// </summary>
        private int primaryRow = -1;
        /// <summary>
        /// True while PopulatePageFromFile copies saved values in. The date Leave handlers skip
        /// their past-date warning while it is set.
        /// </summary>
        bool isOpening = false;
        /// <summary>
        /// Image list holding the remove icon of the site grid, kept so that the previous one is
        /// released when LoadDataTable builds a new one.
        /// </summary>
        private ImageList siteImageList = null;
        #endregion

        #region Constructor ...
        /// <summary>
        /// Leaves manager null. The Load handler and the save and restore paths all read
        /// manager.Project_Details_Manager, so the public manager field must be assigned before the
        /// control loads.
        /// </summary>
        public ProjectDetails()
        {
            InitializeComponent();
            objCommon.ControlSetting(this, false, false,false);
        }
        #endregion

        /// <summary>
        /// Shared source of the country, zone and solution-type tables and the receiver of the
        /// saved entity. It is also used for the labour-cost recalculation on a zone change.
        /// </summary>
        public ManagerClass manager = null;
        public ProjectDetails(ManagerClass _manager)
        {
            manager = _manager;
            InitializeComponent();
            objCommon.ControlSetting(this, false, false,false);
        }

        #region PageBase Overrides ...
        
        private void ProjectDetails_Final_Load(object sender, EventArgs e)
        {
            // The steps run in a fixed order. LoadProjectDetails builds and restores the fields,
            // SetUpUi sizes the rows for the screen, and ConfigureSolutiontypeGrid binds the
            // solution grid. ConfigureSolutiontypeGrid reads ParentForm.BackColor, so the control
            // has to be on a form by then.
            try
            {
                LoadProjectDetails();
                SetUpUi();
                ConfigureSolutiontypeGrid();
                // For role 1 the purchase choice ends as Direct after every load. Both radio
                // buttons share grpPurchasedFrom, so this also unchecks a restored Channel.
                if (Common.role == 1)
                {
                    rdoDirect.Checked = true;
                }

                // Subscribed in code rather than in the designer. Each time the grid gets focus,
                // the current cell jumps to the first percentage cell.
                grdSolutionType.GotFocus += new EventHandler(grdSolutionType_GotFocus);
            }
            catch (Exception ex)
            {
                // Load failures are only written to the exception log; the user sees no message.
                objCommon.WriteExceptionLog(ex);
            }
        }

        protected void grdSolutionType_GotFocus(object sender, EventArgs e)
        {
            // Row 1, column 4 is the first data row's percentage cell. The activation behaviour
            // opens a clicked cell with its text selected, so typed digits replace the old share.
            grdSolutionType.CurrentCell.MoveTo(1, 4);
            grdSolutionType.ActivateCurrentCellBehavior = Syncfusion.Windows.Forms.Grid.GridCellActivateAction.ClickOnCell | Syncfusion.Windows.Forms.Grid.GridCellActivateAction.SelectAll;
        }

        public void LoadProjectDetails()
        {
            try
            {
                // EnableAllowFocusChange still runs the Validating handlers and shows their error
                // icons, but it lets focus leave a control even when one of them cancels.
                AutoValidate = AutoValidate.EnableAllowFocusChange;
                // The site table and both drop-downs are built before the restore, because
                // PopulatePageFromFile sets SelectedValue on the combos and appends rows to the
                // new site table.
                LoadDataTable();
                PopulateZoneDropDown();
                PopulateServiceRecipientCountry();
                // Both pickers start at the current time. A restore replaces them only with saved
                // dates that are later than the picker's MinDate.
                dateStart.Value = DateTime.Now;
                dateStopDate.Value = DateTime.Now;
                
                // The restore runs when MainForm reports an open from the portfolio, or when an
                // earlier restore left an entity in the field.
                if (MainForm.blnOpenFormByMyPortfolio || objProjectDetailEntity != null)
                {
                    PopulatePageFromFile();
                }
                proportionalCellSizing = true;
                ddServiceRecipientCountry.Focus();
                // PerformShowHide runs last so that, for role 2, it can clear the purchase radio
                // buttons after a restore has set them.
                PerformShowHide();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// updates visiblity and availability of conntrols based on role parameter.
        /// </summary>
        private void PerformShowHide()
        {
            try
            {

                // Role 2 hides and disables the country, purchase-order, URL, zone and terms
                // fields. It unhooks the country Validating and Validated handlers, so the hidden
                // combo never raises a required-field error; removing a handler that is already
                // gone does nothing, so repeated calls are harmless. The percent row styles are
                // then rebalanced so the hidden rows collapse, for example 15/32/28/25 in
                // pnlMainTable, which sums to 100. Every other role keeps the layout it already
                // has.
                switch (Library.Common.role)
                {
                    case 2:
                        ddServiceRecipientCountry.Enabled = false;
                        txtPurchaseOrder.Enabled = false;
                        ddServiceRecipientCountry.Validating -= new CancelEventHandler(ddServiceRecipientCountry_Validating);
                        ddServiceRecipientCountry.Validated -= new EventHandler(ddServiceRecipientCountry_Validated);
                        lblServiceRecipientCountry.Visible = false;
                        ddServiceRecipientCountry.Visible = false;
                        lblPurchaseOrder.Visible = false;
                        txtPurchaseOrder.Visible = false;
                        lblUrl.Visible = false;
                        linkLabel1.Visible = false;
                        lblZone.Visible = false;
                        ddZone.Visible = false;
                        lblApplicable.Visible = false;
                        txtApplicable.Visible = false;
                        pnlEstimatePurchaseTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[0].Height = 15;
                        pnlMainTable.RowStyles[1].Height = 32;
                        pnlMainTable.RowStyles[2].Height = 28;
                        pnlMainTable.RowStyles[3].Height = 25;
                        groupBox1.Visible = false;
                        tableLayoutPanel1.RowStyles[0].Height = 20;
                        tableLayoutPanel1.RowStyles[1].Height = 0;
                        tableLayoutPanel1.RowStyles[2].Height = 80;
                        // With both radio buttons cleared, neither branch in SaveProjectDetails
                        // sets PurchasedFromStr for role 2.
                        rdoChannel.Checked=false;
                        rdoDirect.Checked = false;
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

        /// <summary>
        /// Populates the service recipient country drop down
        /// </summary>
        public void PopulateServiceRecipientCountry()
        {
            try
            {
                // The manager's table is changed in place. The placeholder row with id "0" is
                // inserted at index 0 only if no row already carries the placeholder text, so a
                // second call from PopulatePageFromFile adds no duplicate. A null table leaves the
                // combo unbound.
                SeedDataSet.countryDataTable dt = manager.Project_Details_Manager.CountryDS;

                if (dt != null)
                {
                    bool placeholderMissing = true;

                    foreach (SeedDataSet.countryRow row in dt)
                    {
                        if (row.bill_customer_country == COUNTRY)
                        {
                            placeholderMissing = false;
                            break;
                        }
                    }

                    if (placeholderMissing)
                    {
                        SeedDataSet.countryRow firstRow = dt.NewcountryRow();
                        firstRow.bill_customer_country = COUNTRY;
                        firstRow.id = "0";

                        dt.Rows.InsertAt(firstRow, 0);
                    }

                    // DataSource is set before DisplayMember and ValueMember, and SelectedIndex 0
                    // leaves the placeholder selected. DropDownList keeps Text equal to one of the
                    // country names, which the change handler relies on when it matches by text.
                    ddServiceRecipientCountry.DataSource = dt;
                    ddServiceRecipientCountry.DisplayMember = dt.bill_customer_countryColumn.ToString();
                    ddServiceRecipientCountry.ValueMember = dt.idColumn.ToString();

                    ddServiceRecipientCountry.DropDownStyle = ComboBoxStyle.DropDownList;
                    ddServiceRecipientCountry.SelectedIndex = 0;
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }

        /// <summary>
        /// Finds the selected country by its display text and copies the purchase order, terms and
        /// URL into the read-only fields, remembering the row id for the save. If two countries
        /// share a name, the first one wins. Index 0 is the placeholder and only blanks the three
        /// fields. A null SelectedItem, as happens while the combo is rebinding, leaves everything
        /// as it is.
        /// </summary>
        private void ddServiceRecipientCountry_SelectedValueChanged(object sender, EventArgs e)
        {
            try
            {
                if (ddServiceRecipientCountry.SelectedItem != null)
                {
                    if (ddServiceRecipientCountry.SelectedIndex != 0)
                    {
                        string countryItemText = ddServiceRecipientCountry.Text;
                        foreach (SeedDataSet.countryRow row in manager.Project_Details_Manager.CountryDS)
                        {
                            if (row.bill_customer_country == countryItemText)
                            {
                                txtPurchaseOrder.Text = row.purchase_order_issued_to;
                                txtApplicable.Text = row.applicalbe_term_condition;
                                linkLabel1.Text = row.url;
                                selectedCountryId = row.id;
                                break;
                            }
                        }
                    }
                    else
                    {
                        txtPurchaseOrder.Text = string.Empty;
                        txtApplicable.Text = string.Empty;
                        linkLabel1.Text = string.Empty;
                        selectedCountryId = "-1";
                    }
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void LoadDataTable()
        {
            try
            {
                // Every call starts a new table and rebinds the grid. Load, restore and clear all
                // call this, and in each case the site list is emptied.
                dtSiteOfProfessionalServicePerformance = new DataTable();

                // Type.GetType with the SYSTEM_STRING name resolves to string, so every cell holds
                // text or DBNull.
                DataColumn column = new DataColumn("Remove", System.Type.GetType(SYSTEM_STRING));
                dtSiteOfProfessionalServicePerformance.Columns.Add(column);

                column = new DataColumn(COLUMN_NO_1, System.Type.GetType(SYSTEM_STRING));
                dtSiteOfProfessionalServicePerformance.Columns.Add(column);

                column = new DataColumn(COLUMN_NO_2, System.Type.GetType(SYSTEM_STRING));
                dtSiteOfProfessionalServicePerformance.Columns.Add(column);


                column = new DataColumn(COLUMN_NO_3, System.Type.GetType(SYSTEM_STRING));
                dtSiteOfProfessionalServicePerformance.Columns.Add(column);

                grdSiteOfProffServicePerformance.DataSource = dtSiteOfProfessionalServicePerformance;

                GridStyleInfo styleInfo;
                // Internal column 3 is the OnSite/Remote column. Its exclusive combo only accepts
                // the three siteInfoArray values.
                styleInfo = grdSiteOfProffServicePerformance.Binder.InternalColumns[3].StyleInfo;
                styleInfo.CellType = GridCellTypeName.ComboBox;
                styleInfo.DataSource = siteInfoArray;
                styleInfo.DropDownStyle = Syncfusion.Windows.Forms.Grid.GridDropDownStyle.Exclusive;

                ImageList removeImages = new ImageList();
                Icon img = Properties.Resources.Removeitem;

                removeImages.Images.Add(img);
                img.Dispose();

                // Internal column 0 holds no data. It is drawn as an image cell showing the remove
                // icon, which grdSiteOfProffServicePerformance_CellClick (grid column 1) treats as
                // the delete button.
                GridStyleInfo removeColumnStyle = grdSiteOfProffServicePerformance.Binder.InternalColumns[0].StyleInfo;
                removeColumnStyle.CellType = GridCellTypeName.Image;
                removeColumnStyle.ImageList = removeImages;
                removeColumnStyle.ImageIndex = 0;
                if (siteImageList != null)
                {
                    siteImageList.Dispose();
                }
                siteImageList = removeImages;

                GridStyleInfo styleInfoHeader0 = grdSiteOfProffServicePerformance.Binder.InternalColumns[0].StyleInfo;
                // Limits typed input to 500 characters in the remove column's style and to 100 in
                // Customer Site. The equipment column keeps the grid default.
                styleInfoHeader0.MaxLength = 500;

                GridStyleInfo styleInfoHeader1 = grdSiteOfProffServicePerformance.Binder.InternalColumns[1].StyleInfo;
                styleInfoHeader1.MaxLength = 100;

                // Turns on wrapping in the header cell above grid column 1 and makes the header
                // row 30 pixels high.
                grdSiteOfProffServicePerformance[0, 1].WrapText = true;
                grdSiteOfProffServicePerformance.Model.RowHeights[0] = 30;

                // Column widths are computed by GetColWidth every time the grid asks, so they
                // follow the grid's width instead of staying at fixed pixel sizes.
                grdSiteOfProffServicePerformance.Model.QueryColWidth -= new GridRowColSizeEventHandler(this.GetColWidth);
                grdSiteOfProffServicePerformance.Model.QueryColWidth += new GridRowColSizeEventHandler(this.GetColWidth);
                grdSiteOfProffServicePerformance.Refresh();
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
                // Splits the client width 8/47/30/15 percent across grid columns 1 to 4, with
                // integer division rounding down. For a 533-pixel client width, for example, the
                // columns get 42, 250, 159 and 79 pixels. Column 0 is marked handled with the size
                // the grid passed in.
                if (e.Index > 0)
                {
                    switch (e.Index)
                    {
                        case 1:
                            e.Size = (grdSiteOfProffServicePerformance.ClientRectangle.Width * 8) / 100;
                            break;
                        case 2:
                            e.Size = (grdSiteOfProffServicePerformance.ClientRectangle.Width * 47) / 100;
                            break;
                        case 3:
                            e.Size = (grdSiteOfProffServicePerformance.ClientRectangle.Width * 30) / 100;
                            break;
                        case 4:
                            e.Size = (grdSiteOfProffServicePerformance.ClientRectangle.Width * 15) / 100;
                            break;
                        default:
                            break;
                    }                    
                }
                e.Handled = true;
            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }

        }
        #endregion

        #region Validations ...
        public bool validateProjectDetails()
        {
            try
            {
                // A whole-page check that returns false at the first failure and shows no message.
                // For role 1 it also fails when the string of the combo's selected value equals
                // the placeholder id "0".
                if (Common.role == 1 && ddServiceRecipientCountry.SelectedValue!=null && ddServiceRecipientCountry.SelectedValue.ToString().Equals("0"))
                {
                    return false;
                }

                // Only an exactly empty SOW number fails; a number made of spaces passes.
                if (txtSowNo.Text == string.Empty)
                {
                    return false;
                }

                // The dates are compared through .Date, so the time of day is ignored. A start
                // date of today passes, and an end date of yesterday fails even when the start
                // date is earlier.
                if (dateStart.Value.Date < DateTime.Today)
                {
                    return false;
                }

                if (dateStopDate.Value.Date < dateStart.Value.Date ||
                    dateStopDate.Value.Date < DateTime.Today)
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
              throw ex;   
            }
            return true;
        }

        private void ddServiceRecipientCountry_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // Only role 1 validates the country, since role 2 hides it. The label text is the
                // display name used in the shared error list.
                if (Common.role == 1)
                {
                    ValidateUserInputs((Control)sender, errCountry, warningIcon, lblServiceRecipientCountry.Text.Trim(),e,false);
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void ddServiceRecipientCountry_Validated(object sender, EventArgs e)
        {
            try
            {
                // Validated is raised only when Validating was not cancelled, so this step just
                // removes the icon left from an earlier failure.
                if (Common.role == 1)
                {
                    errCountry.SetError((Control)sender, "");
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void txtSowNo_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // The SOW box has no label of its own, so the group box caption is used as its
                // display name.
                ValidateUserInputs((Control)sender, errSowNumber, warningIcon, grpSowNo.Text.Trim(),e,false);
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void txtSowNo_Validated(object sender, EventArgs e)
        {
            try
            {
                errSowNumber.SetError((Control)sender, "");
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }
        #endregion

        #region Main Functions ...

        /// <summary>
        /// Validates a required control and sets or clears its error.
        /// </summary>
        /// <param name="control"></param>
        /// <param name="errorProvider"></param>
        public void ValidateUserInputs(Control control, ErrorProvider errorProvider, Icon errIcon, string control_display_name,CancelEventArgs e,bool isNewClicked)
        {
            // This separate Common instance is used only to log an exception from the checks
            // below.
            Common common = new Common();
            try
            {
               
                string message = "";

                // A provider's Tag lists the project modes in which it is checked. If the integer
                // value of Common.projectMode does not occur in the Tag text, the error is cleared
                // and nothing else is checked. Every provider here has Tag "2", so a mode whose
                // integer value is 2 validates while 0 or 1 only clears the icon. The test is a
                // substring match, so a Tag of "12" would let both 1 and 2 through.
                if (errorProvider.Tag != null)
                {
                    if (!errorProvider.Tag.ToString().Contains(Convert.ToInt32(Library.Common.projectMode).ToString()))
                    {
                        errorProvider.SetError(control, "");
                        return;
                    }
                }


                // Combos are checked only for role 1, and only when the control's exact type is
                // ComboBox, so a subclass would be skipped. No selected value, or the placeholder
                // text, counts as blank. isNewClicked forces the clearing branch, which is how
                // ClearAllValues wipes errors. Setting e.Cancel marks the control invalid, and the
                // error entry, kept by control name, is added or removed together with the icon.
                if (control.GetType() == typeof(System.Windows.Forms.ComboBox) && Library.Common.role == 1)
                {
                    if ((((ComboBox)control).SelectedValue == null || ((ComboBox)control).Text == COUNTRY) && !isNewClicked)
                    {
                        message = "Value in required field cannot be blank. Please select some value";
                        errorProvider.Icon = errIcon;
                        errorProvider.SetError(control, message);
                        e.Cancel = true;
                        objCommon.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, message, Library.Enumerations.Errortype.Error);
                    }
                    else
                    {
                        errorProvider.SetError(control, "");
                        e.Cancel = false;
                        objCommon.DeleteErrorEntry(control.Name);
                    }
                }

                // Text boxes fail only on an exactly empty string. The same isNewClicked override
                // and the same add or delete of the error entry apply as in the combo branch.
                if (control.GetType() == typeof(System.Windows.Forms.TextBox))
                {
                    if (((TextBox)control).Text == "" && !isNewClicked)
                    {
                        message = "Value in required field cannot be blank. Please enter some value";
                        errorProvider.Icon = errIcon;
                        errorProvider.SetError(control, message);
                        e.Cancel = true;
                        objCommon.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, message, Library.Enumerations.Errortype.Error);
                    }
                    else
                    {
                        objCommon.DeleteErrorEntry(control.Name);
                        errorProvider.SetError(control, "");
                        e.Cancel = false;
                    }
                }
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }
            
        }

        /// <summary>
        /// Save all properties to an element
        /// </summary>
        public bool SaveProjectDetails(bool IsCallForAutoSave)
        {
            // A new entity is built on every call, so the saved state is exactly what the controls
            // hold now. This local hides the field of the same name.
            ProjectDetailsEntity objProjectDetailEntity = new ProjectDetailsEntity();

            try
            {
                MainForm mainForm = (MainForm)this.ParentForm;
                // The mode stored for this MainForm in Common.projectModeCollection is copied into
                // the static Common.projectMode before any check, because the RS test below and
                // both validators read that static.
                if (mainForm != null  && Common.projectModeCollection.Contains(mainForm))
                {
                    Common.projectMode =  (Library.Enumerations.ProjectMode)Common.projectModeCollection[mainForm];
                }
                // In RS mode a solution total above 100 stops a manual save: the main tab control
                // is switched to index 1 and an error box is shown. An auto-save passes true,
                // skips this check and saves whatever has been entered.
                if (Common.projectMode == Library.Enumerations.ProjectMode.RS && !ValidatePercentageCol() && !IsCallForAutoSave)
                {
                    if (mainForm != null) 
                    mainForm.tbMainForm.SelectedIndex = 1; 
                    eSOWMessageBox.Show("Total percentage for consulting solution should not be more than 100."+'\n'+" Please review the percentage", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }

                // CommitChanges writes any edit still open in the site grid into its DataTable
                // before the rows are read; BeginEdit then opens editing on the current cell
                // again.
                grdSiteOfProffServicePerformance.CommitChanges();

                if (grdSiteOfProffServicePerformance.CurrentCell != null)
                {
                    grdSiteOfProffServicePerformance.CurrentCell.BeginEdit();
                }

                // Country and zone come from the ids kept by the change handlers. Purchase order,
                // terms and URL are the texts copied from the country row.
                objProjectDetailEntity.serviceOrderRequirements.Country = selectedCountryId;
                objProjectDetailEntity.serviceOrderRequirements.PurchasedOrderIssuedTo = txtPurchaseOrder.Text;
                objProjectDetailEntity.serviceOrderRequirements.ApplicableTAndC = txtApplicable.Text;
                objProjectDetailEntity.serviceOrderRequirements.UrlLocation = linkLabel1.Text;
                objProjectDetailEntity.serviceOrderRequirements.Zone = selectedZoneId;
                objProjectDetailEntity.serviceOrderRequirements.SowNumber = txtSowNo.Text;

                // Dates are stored as short-date text in the current culture. PopulatePageFromFile
                // parses them with Convert.ToDateTime, also under the current culture.
                objProjectDetailEntity.scheduleOfPerformance.StartDate = dateStart.Value.Date.ToShortDateString();
                objProjectDetailEntity.scheduleOfPerformance.EndDate = dateStopDate.Value.Date.ToShortDateString();

                // The radio button's Name is stored, not its caption, and the restore compares
                // against the same Name. When neither button is checked, nothing is set.
                if (rdoDirect.Checked)
                {
                    objProjectDetailEntity.purchasedFrom.PurchasedFromStr = rdoDirect.Name;
                }
                else if (rdoChannel.Checked)
                {
                    objProjectDetailEntity.purchasedFrom.PurchasedFromStr = rdoChannel.Name;
                }

                solutions.solutionDataTable dtSolution = (solutions.solutionDataTable)grdSolutionType.DataSource;

                if (dtSolution!= null)
                {
                    // Only rows whose select holds the string "True" (the grid's checked value)
                    // are saved. An empty percentage is written back into the shared row as "0"
                    // before it is read.
                    foreach (solutions.solutionRow ro in dtSolution)
                    {
                        if (ro.select == "True")
                        {
                            if (ro.percentage == string.Empty)
                            {
                                ro.percentage = "0";
                            }

                            // The primary flag is encoded: a grid value of "0" marks the primary
                            // row, because CurrentCellChanged writes 0 into the chosen radio cell,
                            // and it is saved as "True". Any other value is saved as it is, and
                            // PopulatePageFromFile turns "True" back into "0".
                            if (ro.primary == "0")
                            {
                                objProjectDetailEntity.consultingSolutionType.Add(new ProjectDetailsEntity.ConsultingSolutionType(ro.id, "True", ro.select,ro.percentage));
                            }
                            else
                            {
                                objProjectDetailEntity.consultingSolutionType.Add(new ProjectDetailsEntity.ConsultingSolutionType(ro.id, ro.primary, ro.select,ro.percentage));
                            }
                        }
                    }
                }

                DataTable dt = (DataTable)grdSiteOfProffServicePerformance.DataSource;

                // Every site row is saved, blank ones included. Indexes 1 to 3 skip the remove
                // column, and DBNull cells become empty strings through ToString.
                if (dt != null && dt.Rows.Count > 0)
                {
                    foreach (DataRow row in dt.Rows)
                    {
                        objProjectDetailEntity.listSite.Add(new ProjectDetailsEntity.SiteOfProfessionalServicePerformance(row[1].ToString(), row[2].ToString(), row[3].ToString()));
                    }
                }

                // Each summary's HTML is wrapped by Common.AddCData, and a null body is saved as
                // an empty string. The restore skips empty text and unwraps the rest with
                // ReplaceCData.
                if (rtbExecutiveSummary.BodyHtml != null)
                {
                    objProjectDetailEntity.executiveSummary.TextExecutiveSummary = Common.AddCData(rtbExecutiveSummary.BodyHtml);
                }
                else
                {
                    objProjectDetailEntity.executiveSummary.TextExecutiveSummary = string.Empty;
                }
                if (rtbBusinessObjectives.BodyHtml != null)
                {
                    objProjectDetailEntity.businessObjectives.TextBusinessObjectives = Common.AddCData(rtbBusinessObjectives.BodyHtml);
                }
                else
                {
                    objProjectDetailEntity.businessObjectives.TextBusinessObjectives = string.Empty;
                }
                if (rtbProjectGoals.BodyHtml != null)
                {
                    objProjectDetailEntity.projectGoals.TextProjectGoals = Common.AddCData(rtbProjectGoals.BodyHtml);
                }
                else
                {
                    objProjectDetailEntity.projectGoals.TextProjectGoals = string.Empty;
                }
                
                // This assignment to the manager is the save's only effect outside the control.
                // The method returns true unless the percentage check failed and rethrows any
                // exception.
                manager.Project_Details_Manager.ProjectDetails = objProjectDetailEntity;
                
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;
        }

        /// <summary>
        /// Popluate all elements from the file
        /// </summary>
        public bool PopulatePageFromFile()
        {
            try
            {
                // Set before any control changes, so the date Leave handlers stay silent while the
                // saved values go in.
                isOpening = true;
                // Keeps the manager's entity in the field, which also makes a later
                // LoadProjectDetails restore from it.
                objProjectDetailEntity = manager.Project_Details_Manager.ProjectDetails;

                // An empty string means the value was never saved and leaves the control alone;
                // "-1" means nothing was picked, so the placeholder stays. Setting SelectedValue
                // fires ddServiceRecipientCountry_SelectedValueChanged, which fills the three
                // read-only fields from the country table and stores selectedCountryId. The saved
                // texts copied just below then overwrite those fields.
                if (objProjectDetailEntity.serviceOrderRequirements.Country != string.Empty)
                {
                    if (ddServiceRecipientCountry.Items.Count == 0)
                    {
                        PopulateServiceRecipientCountry();
                    }

                    if (objProjectDetailEntity.serviceOrderRequirements.Country != "-1")
                    {
                        ddServiceRecipientCountry.SelectedValue = objProjectDetailEntity.serviceOrderRequirements.Country;
                    }
                }

                if (objProjectDetailEntity.serviceOrderRequirements.PurchasedOrderIssuedTo != string.Empty)
                {
                    txtPurchaseOrder.Text = objProjectDetailEntity.serviceOrderRequirements.PurchasedOrderIssuedTo;
                }

                if (objProjectDetailEntity.serviceOrderRequirements.ApplicableTAndC != string.Empty)
                {
                    txtApplicable.Text = objProjectDetailEntity.serviceOrderRequirements.ApplicableTAndC;
                }

                if (objProjectDetailEntity.serviceOrderRequirements.UrlLocation != string.Empty)
                {
                    linkLabel1.Text = objProjectDetailEntity.serviceOrderRequirements.UrlLocation;
                }

                // Setting ddZone.SelectedValue fires ddZone_SelectedIndexChanged, which stores
                // selectedZoneId and refreshes the financial data. SetZoneName then sets ZoneName
                // again from the saved id; for "-1" no row matches and ZoneName ends empty.
                if (objProjectDetailEntity.serviceOrderRequirements.Zone != string.Empty)
                {
                    if (ddZone.Items.Count == 0)
                    {
                        PopulateZoneDropDown();
                    }
                    if (objProjectDetailEntity.serviceOrderRequirements.Zone != "-1")
                    {
                        ddZone.SelectedValue = objProjectDetailEntity.serviceOrderRequirements.Zone;
                    }

                    SetZoneName(objProjectDetailEntity.serviceOrderRequirements.Zone);
                }

                if (objProjectDetailEntity.serviceOrderRequirements.SowNumber != string.Empty)
                {
                    txtSowNo.Text = objProjectDetailEntity.serviceOrderRequirements.SowNumber;
                }

                // A saved date is applied only if it parses to something later than the picker's
                // MinDate. Null keeps the current time set earlier, and unparsable text throws and
                // is rethrown.
                if (objProjectDetailEntity.scheduleOfPerformance.StartDate != null)
                {
                    if (Convert.ToDateTime(objProjectDetailEntity.scheduleOfPerformance.StartDate) > dateStart.MinDate)
                    {
                        dateStart.Value = Convert.ToDateTime(objProjectDetailEntity.scheduleOfPerformance.StartDate);
                    }
                }

                if (objProjectDetailEntity.scheduleOfPerformance.EndDate != null)
                {
                    if (Convert.ToDateTime(objProjectDetailEntity.scheduleOfPerformance.EndDate) > dateStopDate.MinDate)
                    {
                        dateStopDate.Value = Convert.ToDateTime(objProjectDetailEntity.scheduleOfPerformance.EndDate);
                    }
                }

                if (objProjectDetailEntity.purchasedFrom.PurchasedFromStr != string.Empty)
                {
                    if (objProjectDetailEntity.purchasedFrom.PurchasedFromStr == rdoDirect.Name)
                    {
                        rdoDirect.Checked = true;
                    }
                    else if (objProjectDetailEntity.purchasedFrom.PurchasedFromStr == rdoChannel.Name)
                    {
                        rdoChannel.Checked = true;
                    }
                }
                // ClearGrid first rebinds the grid to whatever SolutionTypeDT the manager supplies
                // after the reset. Each saved id is then matched against every row, and "True" for
                // primary becomes the grid's "0" marker again. Ids missing from the table are
                // ignored.
                if (objProjectDetailEntity.consultingSolutionType != null && objProjectDetailEntity.consultingSolutionType.Count > 0)
                {
                    ClearGrid();
                    solutions.solutionDataTable dtSolutions = (solutions.solutionDataTable)grdSolutionType.DataSource;
                    foreach (ProjectDetailsEntity.ConsultingSolutionType entity in objProjectDetailEntity.consultingSolutionType)
                    {
                        foreach (solutions.solutionRow row in dtSolutions)
                        {

                            if (row.id == entity.ID)
                            {
                                if (entity.Primary == "True")
                                {
                                    row.primary = "0";
                                }
                                else
                                {
                                    row.primary = entity.Primary;
                                }
                                row.percentage = entity.Percentage;
                                row.select = entity.Select;
                            }
                        }
                    }
                }
               
                // LoadDataTable starts an empty table, the saved sites are appended in their saved
                // order with the remove column left empty, and the grid is bound to the filled
                // table.
                LoadDataTable();
                if (objProjectDetailEntity != null)
                {
                    foreach (ProjectDetailsEntity.SiteOfProfessionalServicePerformance entity1 in objProjectDetailEntity.listSite)
                    {
                        DataRow row = dtSiteOfProfessionalServicePerformance.NewRow();
                        row[1] = entity1.CustomerSite;
                        row[2] = entity1.CustomerEquipment;
                        row[3] = entity1.Site;

                        dtSiteOfProfessionalServicePerformance.Rows.Add(row);
                    }
                }
                grdSiteOfProffServicePerformance.DataSource = dtSiteOfProfessionalServicePerformance;

                // Only non-empty summaries are loaded into the editors, after ReplaceCData undoes
                // the wrapping added by the save.
                if (objProjectDetailEntity != null)
                {
                    if (objProjectDetailEntity.executiveSummary.TextExecutiveSummary != string.Empty)
                    {
                        rtbExecutiveSummary.BodyHtml = Common.ReplaceCData(objProjectDetailEntity.executiveSummary.TextExecutiveSummary);
                    }

                    if (objProjectDetailEntity.businessObjectives.TextBusinessObjectives != string.Empty)
                    {
                        rtbBusinessObjectives.BodyHtml = Common.ReplaceCData(objProjectDetailEntity.businessObjectives.TextBusinessObjectives);
                    }

                    if (objProjectDetailEntity.projectGoals.TextProjectGoals != string.Empty)
                    {
                        rtbProjectGoals.BodyHtml = Common.ReplaceCData(objProjectDetailEntity.projectGoals.TextProjectGoals);
                    }
                }
                isOpening = false;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return true;

        }

        /// <summary>
        /// This function clears all values
        /// </summary>
        public void ClearAllValues()
        {
            try
            {
                // Resets the screen for a new document and drops the remembered entity, so a later
                // LoadProjectDetails no longer restores it.
                manager.Project_Details_Manager.ZoneName = "";
                objProjectDetailEntity = null;

                // With isNewClicked true, ValidateUserInputs and ValidateDate take their clearing
                // branches, so icons disappear and error entries are deleted; in
                // ValidateUserInputs this happens only when the mode passes the Tag test. The
                // throwaway CancelEventArgs are never read.
                ValidateUserInputs(ddServiceRecipientCountry, errCountry, errIcon, "", new CancelEventArgs(), true);
                ValidateUserInputs(txtSowNo, errSowNumber, errIcon, "", new CancelEventArgs(), true);

                ValidateDate(dateStart, errStartDate, Library.Enumerations.Errortype.Error, lblStartDate.Text.Trim(), new CancelEventArgs(), true);
                ValidateDate(dateStopDate, errEndDate, Library.Enumerations.Errortype.Error, lblStopDate.Text.Trim(), new CancelEventArgs(), true);
               
                if (ddServiceRecipientCountry.Items.Count > 0)
                {
                    ddServiceRecipientCountry.SelectedIndex = 0;
                }
                txtPurchaseOrder.Text = string.Empty;
                txtApplicable.Text = string.Empty;
                linkLabel1.Text = string.Empty;
                if (ddZone.Items.Count > 0)
                {
                    ddZone.SelectedValue = 0;
                }
                txtSowNo.Text = string.Empty;
                dateStart.Value = System.DateTime.Now;
                dateStopDate.Value = System.DateTime.Now;
                // Both buttons are cleared and Direct is then checked, so a cleared screen always
                // starts as Direct for every role.
                rdoDirect.Checked = false;
                rdoChannel.Checked = false;

                rdoDirect.Checked = true;

                // ClearGrid rebinds the solution grid, LoadDataTable empties the site list, and
                // the three editors are blanked through BodyText.
                ClearGrid();
                LoadDataTable();

                rtbExecutiveSummary.BodyText = string.Empty;
                rtbBusinessObjectives.BodyText = string.Empty;
                rtbProjectGoals.BodyText = string.Empty;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion

        #region Private Methods ...
        public void SetUpUi()
        {
            try
            { 
                #region Ui Setting for Primary screen height
                // Picks row and column percentages from the primary screen height: above 864
                // pixels, exactly 864, or 768 and below. Heights from 769 to 863 match no branch
                // and keep the current layout. Row 1 of pnlMainTable is always collapsed to 0, and
                // each role's four rows sum to 100. For example, role 1 on a 1080-pixel screen
                // gets 20/0/55/25 with a 65/35 column split. Roles other than 1 and 2 get only the
                // column split.
                if (Screen.PrimaryScreen.Bounds.Height > 864)
                {
                    Ui = 1;
                    if (Common.role == 1)
                    {
                        pnlMainTable.RowStyles[0].Height = 20;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 55;
                        pnlMainTable.RowStyles[3].Height = 25;
                    }
                    else if (Common.role == 2)
                    {
                        pnlMainTable.RowStyles[0].Height = 20;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 60;
                        pnlMainTable.RowStyles[3].Height = 20;
                    }
                    tableLayoutPanel1.ColumnStyles[0].Width = 65;
                    tableLayoutPanel1.ColumnStyles[1].Width = 35;
                }
                #endregion ...

                #region Ui Setting for a screen height of 864 ...
                else if (Screen.PrimaryScreen.Bounds.Height == 864)
                {
                    Ui = 2;
                    if (Common.role == 1)
                    {
                        pnlMainTable.RowStyles[0].Height = 23;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 57;
                        pnlMainTable.RowStyles[3].Height = 20;
                    }
                    else if (Common.role == 2)
                    {
                        pnlMainTable.RowStyles[0].Height = 20;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 60;
                        pnlMainTable.RowStyles[3].Height = 20;
                    }
                    tableLayoutPanel1.ColumnStyles[0].Width = 60;
                    tableLayoutPanel1.ColumnStyles[1].Width = 40;
                }
                #endregion ...
                #region Ui Setting for a screen height of 768 and Less ...
                else if (Screen.PrimaryScreen.Bounds.Height <= 768)
                {
                    Ui = 2;
                    if (Common.role == 1)
                    {
                        pnlMainTable.RowStyles[0].Height = 23;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 57;
                        pnlMainTable.RowStyles[3].Height = 20;
                    }
                    else if (Common.role == 2)
                    {
                        pnlMainTable.RowStyles[0].Height = 20;
                        pnlMainTable.RowStyles[1].Height = 0;
                        pnlMainTable.RowStyles[2].Height = 60;
                        pnlMainTable.RowStyles[3].Height = 20;
                    }
                    tableLayoutPanel1.ColumnStyles[0].Width = 55;
                    tableLayoutPanel1.ColumnStyles[1].Width = 45;
                }
                #endregion ...
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        public void ValidateDate(Control control, ErrorProvider errorProvider, Library.Enumerations.Errortype errorType, string control_display_name,CancelEventArgs e,bool isNewClicked)
        {
            try
            {
                // Information errors get the red info icon and Error gets the warning icon; any
                // other type leaves the icon null. The message is the same for both.
                Icon icon = null;

                if (errorType == Library.Enumerations.Errortype.Information)
                {
                    icon = Properties.Resources.InfoRed;
                }

                else if (errorType == Library.Enumerations.Errortype.Error)
                {
                    icon = Common.ConvertIntoIconFromImage(Properties.Resources.warning_icon);
                }

                string message = "Selected date must be greater than or equal to today's date";

                // Only exact DateTimePicker instances are checked. A date before today is flagged
                // only in RS mode and only when the call is not from ClearAllValues; otherwise the
                // entry is deleted and the icon cleared. Unlike ValidateUserInputs, there is no
                // Tag test here.
                if (control.GetType() == typeof(System.Windows.Forms.DateTimePicker))
                {
                    DateTimePicker dp = (DateTimePicker)control;
                    if (dp.Value.Date < DateTime.Now.Date && !isNewClicked && Common.projectMode == Library.Enumerations.ProjectMode.RS)
                    {
                        errorProvider.Icon = icon;
                        errorProvider.SetError(control, message);
                        e.Cancel = true;
                        objCommon.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, message, errorType);
                      
                    }
                    else
                    {
                        objCommon.DeleteErrorEntry(control.Name);
                        errorProvider.SetError(control, "");
                        e.Cancel = false;
                    }
                }
            }
            catch (Exception ex)
            {
                 throw ex;
            }
        }
        #endregion ...

        #region Other Functions

        private void linkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            try
            {
                Uri uri;
                // Opens the label text only when it parses as an absolute http or https address. A
                // blank label or any other scheme does nothing, and a failure to start the default
                // handler is only logged.
                if (Uri.TryCreate(linkLabel1.Text.Trim(), UriKind.Absolute, out uri) &&
                    (uri.Scheme == Uri.UriSchemeHttp || uri.Scheme == Uri.UriSchemeHttps))
                {
                    Process.Start(uri.AbsoluteUri);
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex, false);
            }
        }

        #endregion 

        #region PopluateZoneDropDown ...
        /// <summary>
        /// Populates Zone Drodown
        /// </summary>
        private void PopulateZoneDropDown()
        {
            try
            {
                // Works like the country list: a placeholder row with id "0", an empty designation
                // and the exact text "  Select Zone  " is inserted once at index 0. The spaces are
                // part of the name, so the duplicate check and the handler's text match both
                // depend on them.
                zone.countryDataTable countryDataTable = manager.Project_Details_Manager.DtZone;

                bool placeholderMissing = true;

                foreach (zone.countryRow row in countryDataTable)
                {
                    if (row.name == "  Select Zone  ")
                    {
                        placeholderMissing = false;
                        break;
                    }
                }

                if (placeholderMissing)
                {
                    zone.countryRow firstRow = countryDataTable.NewcountryRow();
                    firstRow.name = "  Select Zone  ";
                    firstRow.designation = "";
                    firstRow.id = "0";

                    countryDataTable.Rows.InsertAt(firstRow, 0);
                }

                // The combo binds through the table's DefaultView, so this name sort decides the
                // order in which zones are listed.
                countryDataTable.DefaultView.Sort = "name ASC";
                ddZone.DataSource = countryDataTable;
                ddZone.DisplayMember = countryDataTable.nameColumn.ToString();
                ddZone.ValueMember = countryDataTable.idColumn.ToString();

                // DropDownList keeps Text equal to a row name, which ddZone_SelectedIndexChanged
                // matches against.
                ddZone.DropDownStyle = ComboBoxStyle.DropDownList;
                ddZone.SelectedValue = 0;

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion 

        #region ZoneChanged Event ...
        private void ddZone_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                // Finds the zone row whose name equals the combo text and stores its designation
                // as ZoneName and its id for the save, then refreshes the financial data. Rows
                // that do not match blank ZoneName as the loop passes them, so only the matching
                // row that breaks out leaves a value. The placeholder has an empty designation, so
                // choosing it leaves ZoneName empty and still triggers the refresh.
                if (ddZone.Items.Count > 0)
                {
                    zone.countryDataTable countryDataTable = manager.Project_Details_Manager.DtZone;

                    foreach (zone.countryRow row in countryDataTable)
                    {
                        // While the combo is rebinding, before DisplayMember applies, its Text
                        // shows the row object's type name; this test skips that moment.
                        if (row != null && ddZone.Text != "System.Data.DataRowView")
                        {
                            if (row.name == ddZone.Text)
                            {
                                manager.Project_Details_Manager.ZoneName = row.designation;
                                PerformFinancialOperation();
                                selectedZoneId = row.id;
                                break;
                            }
                            else
                            {
                                manager.Project_Details_Manager.ZoneName = "";
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void PerformFinancialOperation()
        {
            // Labour cost is recomputed from the newly set ZoneName first, then the enclosing
            // MainForm is found by name and its financial data refreshed. If no MainForm encloses
            // the control the call throws, and the zone handler logs the exception.
            manager.Financial_Manager.PopulateProjectLabourCost();
            MainForm mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
            mainForm.RefreshFinancialData(false,true);
        }

        #endregion ...

        #region Set Zone Name ...
        private void SetZoneName(string country)
        {
            try
            {
                // The country argument is compared with zone ids in DtZone. A match sets ZoneName
                // and recomputes labour cost, without the MainForm refresh the combo handler adds;
                // with no match ZoneName ends empty.
                zone.countryDataTable countryDataTable = manager.Project_Details_Manager.DtZone;

                foreach (zone.countryRow row in countryDataTable)
                {
                    if (row.id == country)
                    {
                        manager.Project_Details_Manager.ZoneName = row.designation;

                        manager.Financial_Manager.PopulateProjectLabourCost();

                        break;
                    }
                    else
                    {
                        manager.Project_Details_Manager.ZoneName = "";
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion SetZoneName ...

        /// <summary>
        /// This setting is used to apply help functionality on control.
        /// </summary>
        /// <param name="SESHelpProvider"></param>
        /// <param name="dtHelp"></param>
        public void Sethelp(HelpProvider SESHelpProvider,  HelpContext.project_detailDataTable dtHelp)
        {
            // Rows with an empty control name are skipped. Controls.Find searches all nested
            // children by Name, and the first hit gets the row's keyword as a Topic. Names that
            // are not found are ignored, and a null provider or table does nothing.
            if (SESHelpProvider != null)
            {
                if (dtHelp != null)
                {
                    foreach (HelpContext.project_detailRow row in dtHelp.Rows)
                    {
                        if(row.control!="")
                        {
                            Control[] ctrls = this.Controls.Find(row.control, true);
                            if (ctrls != null && ctrls.Length > 0)
                            {
                                SESHelpProvider.SetHelpKeyword(ctrls[0], row.context_keyword);
                                SESHelpProvider.SetHelpNavigator(ctrls[0], HelpNavigator.Topic);
                            }
                        }
                    }
                }               
            }
        }

        #region Configuring Solutiontype Grid
        private void ConfigureSolutiontypeGrid()
        {
            try
            {
                // Binds the grid to the manager's solution table and hides its id column through
                // ColumnMapping, which changes the shared table itself. Styles are looked up by
                // column name, but the handlers address cells by index: 1 primary radio, 2 select
                // check box, 3 read-only name and 4 percentage.
                solutions.solutionDataTable dtSolutiontype = manager.Project_Details_Manager.SolutionTypeDT;
                dtSolutiontype.Columns[dtSolutiontype.idColumn.ColumnName].ColumnMapping = MappingType.Hidden;

                grdSolutionType.DataSource = dtSolutiontype;

                GridStyleInfo radioColumnstyle = grdSolutionType.Binder.InternalColumns[dtSolutiontype.primaryColumn.ColumnName].StyleInfo;
                radioColumnstyle.CellType = GridCellTypeName.RadioButton;
                // A one-entry empty choice list makes each primary cell show a single radio
                // button. The chosen row holds 0, as written by
                // grdSolutionType_CurrentCellChanged.
                StringCollection columnList = new StringCollection();
                columnList.Add("");
                radioColumnstyle.ChoiceList = columnList;
                radioColumnstyle.TextAlign = GridTextAlign.Left;
                radioColumnstyle.FloatCell = false;
                radioColumnstyle.FloodCell = false;
                radioColumnstyle.BorderMargins.Left = 10;
                radioColumnstyle.BorderMargins.Right = 10;
                grdSolutionType.Binder.InternalColumns[dtSolutiontype.primaryColumn.ColumnName].HeaderText = "Primary";

                GridStyleInfo checkboxSstyle = grdSolutionType.Binder.InternalColumns[dtSolutiontype.selectColumn.ColumnName].StyleInfo;
                checkboxSstyle.CellType = GridCellTypeName.CheckBox;
                checkboxSstyle.HorizontalAlignment = GridHorizontalAlignment.Center;
                checkboxSstyle.Clickable = true;
                grdSolutionType.Binder.InternalColumns[dtSolutiontype.selectColumn.ColumnName].HeaderText = "Select";

                GridStyleInfo textColumnStyle = grdSolutionType.Binder.InternalColumns[dtSolutiontype.percentageColumn.ColumnName].StyleInfo;
                textColumnStyle.CellType = GridCellTypeName.TextBox;
                textColumnStyle.CellAppearance = GridCellAppearance.Sunken;
                textColumnStyle.BorderMargins = GridMarginsInfo.Empty;
                textColumnStyle.BackColor = Color.White;
                // Three characters allow shares up to 999; ValidatePercentageCol enforces the 100
                // total at save time.
                textColumnStyle.MaxLength = 3;
                grdSolutionType.Binder.InternalColumns[dtSolutiontype.percentageColumn.ColumnName].HeaderText = "Percentage";

                GridStyleInfo textColumnStyle1 = grdSolutionType.Binder.InternalColumns[dtSolutiontype.nameColumn.ColumnName].StyleInfo;

                textColumnStyle1.ReadOnly = true;

                grdSolutionType.Binder.InternalColumns[dtSolutiontype.nameColumn.ColumnName].HeaderText = "Name";
                grdSolutionType.BorderStyle = BorderStyle.None;
                grdSolutionType.TableStyle.Borders.All = GridBorder.Empty;
                grdSolutionType.BackColor = this.ParentForm.BackColor;
                grdSolutionType.Model.QueryColWidth -= new GridRowColSizeEventHandler(this.SetColWidth);
                grdSolutionType.Model.QueryColWidth += new GridRowColSizeEventHandler(this.SetColWidth);

            }
            catch (Exception ex)
            {
                throw ex;
            }

            // Percentages are blanked only on the first configuration. Later calls, such as those
            // from ClearGrid, leave the cells as the bound table supplies them.
            if (!oneTimeJob)
            {
                AssignValue();
            }
        }
        /// <summary>
        /// Set by AssignValue once the first blanking pass has run.
        /// </summary>
        private bool oneTimeJob = false;

        private void AssignValue()
        {
            // Writes an empty string into column 4 for row indexes 1 through RowCount, then sets
            // oneTimeJob so this happens only once.
            for (int i = 1; i <= grdSolutionType.Model.RowCount; i++)
            {
                grdSolutionType[i, 4].CellValue = string.Empty;
            }

            oneTimeJob = true;

        }

        private void SetColWidth(object sender, GridRowColSizeEventArgs e)
        {
            try
            {
                // Splits the client width 15/12/55/18 percent across columns 1 to 4, with integer
                // division rounding down. A 432-pixel client width, for example, gives 64, 51, 237
                // and 77 pixels.
                if (e.Index > 0)
                {
                    if (e.Index == 1)
                    {
                        e.Size = (grdSolutionType.ClientRectangle.Width * 15) / 100;
                    }
                    else if (e.Index == 2)
                    {
                        e.Size = (grdSolutionType.ClientRectangle.Width * 12) / 100;
                    }
                    else if (e.Index == 3)
                    {
                        e.Size = (grdSolutionType.ClientRectangle.Width * 55) / 100;
                    }
                    else if (e.Index == 4)
                    {
                        e.Size = (grdSolutionType.ClientRectangle.Width * 18) / 100;
                    }
                }
                e.Handled = true;
            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void GetSelectedSolution()
        {

            try
            {
                solutions.solutionDataTable dt = (solutions.solutionDataTable)grdSolutionType.DataSource;
                List<string> lstStr = new List<string>();

                foreach (solutions.solutionRow row in dt)
                {
                    if (row.select == "true")
                    {
                        lstStr.Add(row.id);
                    }
                }
            }
            catch (Exception ex)
            {

                throw ex;
            }

        }

        private void ClearGrid()
        {
            try
            {
                // Setting SolutionTypeDT to null and reconfiguring rebinds the grid to whatever
                // table the manager then returns. The restore and the clear both start from that
                // table.
                manager.Project_Details_Manager.SolutionTypeDT = null;
                ConfigureSolutiontypeGrid();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region cell value changed events...

        private void grdSolutionType_CheckBoxClick(object sender, GridCellClickEventArgs e)
        {
            try
            {
                // Column ColIndex - 1 is taken as the primary column, so select must sit
                // immediately right of primary. The code treats a current value of "true" as an
                // uncheck. If the row being unchecked was primary (its primary cell holds "0"),
                // its primary cell is set to 1, primaryRow is reset and its percentage is blanked.
                if (grdSolutionType[e.RowIndex, e.ColIndex].CellValue.ToString().ToLower() == "true" && grdSolutionType[e.RowIndex, e.ColIndex - 1].CellValue.ToString() == "0")
                {
                    grdSolutionType[e.RowIndex, e.ColIndex - 1].CellValue = 1;
                    primaryRow = -1;

                    //Clear Percentage if uncheck select
                    grdSolutionType[e.RowIndex, 4].CellValue = string.Empty;
                }

            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }


        private void ProjectDetails_DockChanged(object sender, EventArgs e)
        {
            try
            {
                if (this.Dock == System.Windows.Forms.DockStyle.Top || this.Dock == System.Windows.Forms.DockStyle.None)
                {
                    pnlMainTable.RowStyles[0].Height = 22;
                    pnlMainTable.RowStyles[1].Height = 0;
                    pnlMainTable.RowStyles[2].Height = 58;
                    pnlMainTable.RowStyles[3].Height = 20;
                }
                else
                {
                    SetUpUi();
                }
            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }

        }

        private void grdSolutionType_CurrentCellChanged(object sender, EventArgs e)
        {
            try
            {
                GridCurrentCell CurCell = grdSolutionType.CurrentCell;
                // Keeps a single primary row. When column 1 becomes current, the previous primary
                // row is unselected and loses its percentage, every radio cell is reset to false,
                // the current row gets 0 and is selected in column 2. Moving primary from row 2 to
                // row 5, for example, unselects row 2 and clears its share.
                if (CurCell.ColIndex == 1)
                {
                    if (primaryRow > -1)
                    {
                        grdSolutionType[primaryRow, (CurCell.ColIndex + 1)].CellValue = false;
                        grdSolutionType[primaryRow, 4].CellValue = string.Empty;
                        primaryRow = -1;
                    }

                    for (int i = 1; i <= grdSolutionType.Model.RowCount; i++)
                    {
                        grdSolutionType[i, 1].CellValue = false;
                    }

                    grdSolutionType[CurCell.RowIndex, CurCell.ColIndex].CellValue = 0;
                    primaryRow = CurCell.RowIndex;
                    grdSolutionType[CurCell.RowIndex, (CurCell.ColIndex + 1)].CellValue = true;
                }
                else if (CurCell.ColIndex == 2)
                {
                    if (grdSolutionType[CurCell.RowIndex, CurCell.ColIndex].CellValue.ToString().ToLower() == "true")
                    {
                    }
                    else if (grdSolutionType[CurCell.RowIndex, CurCell.ColIndex].CellValue.ToString().ToLower() == "false")
                    {
                        grdSolutionType[CurCell.RowIndex, 4].CellValue = string.Empty;
                    }
                }
            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void grdSolutionType_CurrentCellKeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                GridCurrentCell CurCell = grdSolutionType.CurrentCell;
                string CellVal = grdSolutionType[CurCell.RowIndex, 2].CellValue.ToString();

                // In the percentage column, keys are accepted only on rows whose select column
                // reads true, and only the digits 0 to 9 (character codes 48 to 57) and backspace
                // (8). Every other key is swallowed.
                if (CurCell.ColIndex == 4)
                {
                    if (CellVal.ToLower() != "true" || ((Convert.ToInt32(e.KeyChar) < 48 || Convert.ToInt32(e.KeyChar) > 57) && Convert.ToInt32(e.KeyChar) != 8))
                    {
                        e.Handled = true;
                    }
                }
            }
            catch (System.Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        private void grdSolutionType_Validated(object sender, EventArgs e)
        {
        }

        private void grdSolutionType_Validating(object sender, CancelEventArgs e)
        {
        }

        private void ValidateCosultingSolution()
        {
        }

        /// <summary>
        /// validating columns
        /// </summary>
        protected bool ValidatePercentageCol()
        {
            bool IsValidate = true;
            int hundred = 100;
            // Subtracts each non-empty percentage from 100 and fails as soon as the remainder goes
            // below zero. For example, 60, 30 and 20 leave 40, then 10, then -10, so the result is
            // false; a total of exactly 100 passes. Empty cells count as zero, and every row is
            // counted, selected or not.
            for (int i = 1; i <= grdSolutionType.Model.RowCount; i++)
            {
                if (grdSolutionType[i, 4].CellValue.ToString() != string.Empty)
                {
                    hundred = hundred - Convert.ToInt32(grdSolutionType[i, 4].CellValue.ToString());
                    if (hundred < 0)
                    {
                        IsValidate = false;
                        break;
                    }
                }
            }
            return IsValidate;
        }


        #endregion

        #region Date Validate Event
        /// <summary>
        /// Validating Date for Past Date value.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dateStart_Leave(object sender, EventArgs e)
        {
            // Warns without blocking when a start date before today is left. Today's date and
            // restores are skipped.
            if (dateStart.Value.Date != DateTime.Now.Date && !isOpening)
            {
                if (dateStart.Value.Date < DateTime.Now.Date)
                {
                    eSOWMessageBox.Show("Selected \"Start Date\" is a past date.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
        }

        /// <summary>
        /// Validating Date for Past Date value.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dateStopDate_Leave(object sender, EventArgs e)
        {
            // Gives the same past-date warning for the end date, skipped during a restore.
            if (dateStopDate.Value.Date != DateTime.Now.Date && !isOpening)
            {
                if (dateStopDate.Value.Date < DateTime.Now.Date)
                {
                    eSOWMessageBox.Show("Selected \"End Date \" is a past date.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }

            // This end-before-start warning does not check isOpening, so it can follow the
            // past-date message when both apply.
            if (dateStopDate.Value.Date < dateStart.Value.Date)
            {
                eSOWMessageBox.Show("End date should not be lesser than start date.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
        #endregion

        
        #region grdSolutionType_KeyDown
              
        private void grdSolutionType_KeyDown(object sender, KeyEventArgs e)
        {
            // Sets the tab order inside the percentage column. Tab moves down one row, and from
            // the last row goes to the executive summary editor. Shift+Tab (key code 9 with Shift)
            // moves up one row, and from row 1 goes to the end-date picker. Tab in any other
            // column does nothing.
            if (e.KeyData == Keys.Tab)
            {                
                GridCurrentCell CurCell = grdSolutionType.CurrentCell;
                int rowIndx = CurCell.RowIndex;
                int colIndx = CurCell.ColIndex;

                if (colIndx == 4)
                {
                    if (rowIndx < grdSolutionType.Model.RowCount)
                    {
                        grdSolutionType.CurrentCell.MoveTo(rowIndx + 1, 4);
                        grdSolutionType.ActivateCurrentCellBehavior = Syncfusion.Windows.Forms.Grid.GridCellActivateAction.ClickOnCell | Syncfusion.Windows.Forms.Grid.GridCellActivateAction.SelectAll;
                    }
                    else
                    {
                        rtbExecutiveSummary.Focus();
                    }
                }
            }
            else if (e.Shift && Convert.ToInt32(e.KeyCode) == 9)
            {
                GridCurrentCell CurCell = grdSolutionType.CurrentCell;
                int rowIndx = CurCell.RowIndex;
                int colIndx = CurCell.ColIndex;

                if (colIndx == 4)
                {
                    if (rowIndx > 1)
                    {
                        grdSolutionType.CurrentCell.MoveTo(rowIndx - 1, 4);
                        grdSolutionType.ActivateCurrentCellBehavior = Syncfusion.Windows.Forms.Grid.GridCellActivateAction.ClickOnCell | Syncfusion.Windows.Forms.Grid.GridCellActivateAction.SelectAll;
                    }
                    else
                    {
                        dateStopDate.Focus();
                    }
                }

            }

            // Marked handled only for Tab and Shift+Tab; other keys keep the grid's behaviour.
            e.Handled = e.KeyCode == Keys.Tab;

        }
        #endregion

        #region grdSiteOfProfession Remove Button Action ...
        /// <summary>
        /// This event removes a site row from the grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void grdSiteOfProffServicePerformance_CellClick(object sender, GridCellClickEventArgs e)
        {
            try
            {
                // Grid column 1 holds the remove icon, so any click there goes to
                // RemoveItemFromProjectDetails with the clicked row. A click on the header row (0)
                // removes nothing.
                if (e.ColIndex == 1)
                {
                    int columnID = e.RowIndex;
                    RemoveItemFromProjectDetails(columnID);
                }
            }
            catch (Exception ex)
            {
                objCommon.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Removes the row at the given index
        /// </summary>
        /// <param name="index"></param>
        private void RemoveItemFromProjectDetails(int index)
        {
            try
            {

                // Rows above 1 are deleted at their own index and row 1 through the second branch;
                // index 0 or below does nothing. DeleteRecordsAtRowIndex removes the record from
                // the bound site table, so the next save leaves it out.
                if (grdSiteOfProffServicePerformance.Model.RowCount > 0)
                {
                    if (index > 1)
                    {
                        grdSiteOfProffServicePerformance.DeleteRecordsAtRowIndex(index, index);
                    }
                    else if (index > 0)
                    {
                        grdSiteOfProffServicePerformance.DeleteRecordsAtRowIndex(1, 1);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion
        
        #region IDisposable Members

        protected override void Dispose(bool disposing)
        {
            // The designer's component container owns the five error providers, so disposing it
            // releases them before the base control is disposed.
            if (disposing && (components != null))
            {
                 components.Dispose();
            }
            if (disposing && siteImageList != null)
            {
                siteImageList.Dispose();
                siteImageList = null;
            }
            base.Dispose(disposing);
        }

        #endregion
    }
}
