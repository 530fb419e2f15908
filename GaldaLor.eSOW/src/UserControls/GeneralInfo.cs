/*
 * The General Information tab: the customer (from the user's list of companies, kept by the
 * general information manager), the project, the sales team (geo, area, region and district, each
 * narrowing the next) and the contact grid. SaveGeneralInfo writes the screen into the manager's
 * GeneralInformation and PopulatePageData writes it back. The company and project names are
 * required: their Validating handlers record empty values in the error list.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW.UserControls
{
    public class GeneralInfo : UserControl
    {
        /// <summary>
        /// The manager that holds the shared general information and the company list. It must be
        /// set before Load or any save, because InfoManager reads through it.
        /// </summary>
        public ManagerClass _manager;
        private Common oCommon = new Common();

        /// <summary>
        /// Set while the screen is filled from data, so the change handlers do not write back.
        /// </summary>
        private bool isPopulating;

        public GeneralInfo()
        {
            InitializeComponent();
        }

        public GeneralInfo(ManagerClass manager)
        {
            _manager = manager;
            InitializeComponent();
        }

        /// <summary>
        /// Every use of the general information manager goes through this property, so it needs
        /// _manager to be non-null. With the parameterless constructor, _manager stays null until a
        /// caller assigns it.
        /// </summary>
        private GeneralInformationManager InfoManager => _manager.General_Information_Manager;

        #region Load
        /// <summary>
        /// Runs when the control first loads. isPopulating is held for the whole method because
        /// binding cmbGeo and setting its SelectedIndex can raise cmbGeo_SelectedIndexChanged,
        /// which would otherwise fill Area and overwrite the manager's GeoSelectedValue during
        /// setup. Failures are logged and not rethrown, and finally always clears the flag.
        /// </summary>
        private void GeneralInfo_Load(object sender, EventArgs e)
        {
            try
            {
                isPopulating = true;
                LoadCompanyNames();
                cmbProjectType.DataSource = InfoManager.GetProjectTypeData;
                cmbProjectType.DisplayMember = "type";
                cmbProjectType.ValueMember = "id";
                // Index -1 leaves the combo blank, so a new document starts with no project type
                // chosen.
                cmbProjectType.SelectedIndex = -1;
                cmbGeo.DataSource = InfoManager.GetGeoData;
                cmbGeo.DisplayMember = "location";
                cmbGeo.ValueMember = "id";
                cmbGeo.SelectedIndex = -1;
                oCommon.ControlSetting(this, false, false, false);
                ucCustomerContact.SetDataTable();
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
            finally
            {
                isPopulating = false;
            }
        }

        private void LoadCompanyNames()
        {
            AutoCompleteStringCollection names = new AutoCompleteStringCollection();
            // Rebuilds the auto-complete suggestions from the name column of every company row.
            // Callers run it again after each add, update or delete so the suggestions match the
            // list.
            names.AddRange(InfoManager.GetCompanyInfoData.Select(r => r.name).ToArray());
            txtCompanyName.AutoCompleteCustomSource = names;
        }
        #endregion

        #region Customer
        /// <summary>
        /// A company of the user's list fills in its address.
        /// </summary>
        private void txtCompanyName_Leave(object sender, EventArgs e)
        {
            try
            {
                // An empty name skips the lookup. A name that is not in the list leaves the
                // address fields as the user typed them.
                UserData.companyinfoRow company = txtCompanyName.Text.Trim() == "" ? null : InfoManager.GetCompanyinfoRowByCompanyName(txtCompanyName.Text.Trim());
                if (company != null)
                {
                    txtStreet.Text = company.street;
                    txtCity.Text = company.city;
                    txtState.Text = company.state;
                    txtZip.Text = company.zip;
                    txtCountry.Text = company.country;
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        private void txtCompanyName_TextChanged(object sender, EventArgs e)
        {
            // The parent form is looked up by name on every keystroke. When the control is not
            // hosted in that form, the caption is not updated.
            MainForm mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
            if (mainForm != null)
            {
                mainForm.CompanyName = "Company Name: " + txtCompanyName.Text.Trim();
            }
        }

        private void txtProjectName_TextChanged(object sender, EventArgs e)
        {
            MainForm mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
            if (mainForm != null)
            {
                mainForm.ProjectName = "Project Name: " + txtProjectName.Text.Trim();
            }
        }

        /// <summary>
        /// Keeps the customer in the user's list of companies: a new name is added, a known one
        /// takes the address shown.
        /// </summary>
        private void btnSaveCompany_Click(object sender, EventArgs e)
        {
            try
            {
                SaveCompany();
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        private void SaveCompany()
        {
            string name = txtCompanyName.Text.Trim();
            // A blank company name adds or changes nothing in the list, and the auto-complete is
            // not rebuilt.
            if (name == "")
            {
                return;
            }
            // Matching is by the trimmed name. A match is updated under its existing id with the
            // shown address; otherwise a new entry is created from the same fields.
            UserData.companyinfoRow company = InfoManager.GetCompanyinfoRowByCompanyName(name);
            if (company == null)
            {
                InfoManager.AddCompanyInformation(name, txtStreet.Text.Trim(), txtCity.Text.Trim(), txtState.Text.Trim(), txtZip.Text.Trim(), txtCountry.Text.Trim());
            }
            else
            {
                InfoManager.UpdateCompanyInformation(company.id, name, txtStreet.Text.Trim(), txtCity.Text.Trim(), txtState.Text.Trim(), txtZip.Text.Trim(), txtCountry.Text.Trim(), true);
            }
            LoadCompanyNames();
        }

        private void btnDeleteCompany_Click(object sender, EventArgs e)
        {
            try
            {
                UserData.companyinfoRow company = InfoManager.GetCompanyinfoRowByCompanyName(txtCompanyName.Text.Trim());
                // The && stops early, so no question is asked when the name is not in the list.
                if (company != null && eSOWMessageBox.Show("Remove '" + company.name + "' from your list of companies?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    InfoManager.DeleteCompanyInformation(company.id);
                    LoadCompanyNames();
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        private void Required_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            Control control = (Control)sender;
            // Only the company and project fields are wired to this handler, so any sender that is
            // not the company field is treated as the project field. For example, "Company Name:
            // *" trimmed of ':', '*' and spaces becomes "Company Name" in the error list.
            string displayName = control == txtCompanyName ? lblCompanyName.Text : lblProjectName.Text;
            oCommon.ValidateUserInputs(control, errGeneralInfo, Library.Enumerations.Errortype.ErrorIcon, displayName.TrimEnd(':', '*', ' '), e);
            // Focus may leave the field; the error list keeps the entry.
            e.Cancel = false;
        }
        #endregion

        #region Sales team
        private void cmbGeo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Programmatic fills set isPopulating so the cascade does not refill child lists while
            // stored ids are being restored.
            if (isPopulating) return;
            // A null selection (SelectedIndex -1) empties Area instead of querying by an empty id.
            // Each level's list is rebuilt only from its parent's current selection.
            FillCombo(cmbArea, cmbGeo.SelectedValue == null ? null : InfoManager.GetAreasByGeoId(Convert.ToString(cmbGeo.SelectedValue)));
            // Convert.ToString turns a null selection into "", so the manager's GeoSelectedValue
            // is empty when no geo is chosen.
            InfoManager.GeoSelectedValue = Convert.ToString(cmbGeo.SelectedValue);
        }

        private void cmbArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (isPopulating) return;
            FillCombo(cmbRegion, cmbArea.SelectedValue == null ? null : InfoManager.GetRegionsByAreaId(Convert.ToString(cmbArea.SelectedValue)));
        }

        private void cmbRegion_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (isPopulating) return;
            FillCombo(cmbDistrict, cmbRegion.SelectedValue == null ? null : InfoManager.GetDistrictsByRegionId(Convert.ToString(cmbRegion.SelectedValue)));
        }

        /// <summary>
        /// Lists the rows' locations (values: ids) in combo, with nothing selected.
        /// </summary>
        private void FillCombo(ComboBox combo, DataRow[] rows)
        {
            // The columns are untyped, so they hold strings. For that reason SelectId compares ids
            // as text.
            DataTable items = new DataTable();
            items.Columns.Add("id");
            items.Columns.Add("location");
            if (rows != null)
            {
                foreach (DataRow row in rows)
                {
                    // Each source row must have "id" and "location" columns. Only those two are
                    // copied into the new table.
                    items.Rows.Add(row["id"], row["location"]);
                }
            }
            combo.DataSource = items;
            combo.DisplayMember = "location";
            combo.ValueMember = "id";
            combo.SelectedIndex = -1;
        }

        private static int SelectedId(ComboBox combo)
        {
            int id;
            // Returns 0 when nothing is selected or the value is not numeric, so 0 means "none" in
            // the saved SalesTeamInfo. For example, "12" becomes 12 and null becomes 0.
            return combo.SelectedValue != null && int.TryParse(Convert.ToString(combo.SelectedValue), out id) ? id : 0;
        }

        private void SelectId(ComboBox combo, int id)
        {
            // The id is matched as a string. If no item carries it (for example, id 0), the check
            // below blanks the combo so that no earlier item stays shown.
            combo.SelectedValue = id.ToString();
            if (combo.SelectedValue == null || Convert.ToString(combo.SelectedValue) != id.ToString())
            {
                combo.SelectedIndex = -1;
            }
        }
        #endregion

        #region Save and populate
        /// <summary>
        /// Commits the contact grid before SaveGeneralInfo reads it.
        /// </summary>
        public void ValidateGridCellsValues()
        {
            ucCustomerContact.ValidateGridCells();
        }

        /// <summary>
        /// Writes the screen into the manager's GeneralInformation. A save by the user also keeps
        /// the customer in the list of companies; an autosave (isAutoSave) only records the data.
        /// </summary>
        public bool SaveGeneralInfo(bool isAutoSave)
        {
            try
            {
                // Builds a fresh object and then swaps it in whole at the end. Any field not
                // copied here is lost on save, which is why WorkflowStatus is carried over from
                // the current value.
                GeneralInformation info = new GeneralInformation();
                UserData.companyinfoRow company = txtCompanyName.Text.Trim() == "" ? null : InfoManager.GetCompanyinfoRowByCompanyName(txtCompanyName.Text.Trim());
                // CompanyId is "" for a name not yet in the list. The lookup runs before
                // SaveCompany below, so a company added by this same save is stored here without
                // an id.
                info.CustomerInfo.CompanyId = company == null ? "" : company.id.ToString();
                info.CustomerInfo.CompanyName = txtCompanyName.Text.Trim();
                info.CustomerInfo.Street = txtStreet.Text.Trim();
                info.CustomerInfo.City = txtCity.Text.Trim();
                info.CustomerInfo.State = txtState.Text.Trim();
                info.CustomerInfo.Zip = txtZip.Text.Trim();
                info.CustomerInfo.Country = txtCountry.Text.Trim();

                info.ProjectInfo.ProjectName = txtProjectName.Text.Trim();
                info.ProjectInfo.typeOfProject = cmbProjectType.SelectedValue == null ? "" : Convert.ToString(cmbProjectType.SelectedValue);
                info.ProjectInfo.SalesOrderNumber = txtSalesOrderNumber.Text.Trim();
                info.ProjectInfo.PSAProjectNumber = txtPSAProjectNumber.Text.Trim();
                info.ProjectInfo.opportunityID = txtOpportunityID.Text.Trim();
                info.ProjectInfo.QuoteNumber = txtQuoteNumber.Text.Trim();
                // WorkflowStatus is not shown on this screen, so it is copied from the manager's
                // current information.
                info.ProjectInfo.WorkflowStatus = InfoManager.GeneralInformation.ProjectInfo.WorkflowStatus;

                info.SalesTeamInfo.Geo = SelectedId(cmbGeo);
                info.SalesTeamInfo.Area = SelectedId(cmbArea);
                info.SalesTeamInfo.Region = SelectedId(cmbRegion);
                info.SalesTeamInfo.District = SelectedId(cmbDistrict);

                DataTable contacts = ucCustomerContact.CustomerContact;
                // A null grid table saves an empty contact list.
                if (contacts != null)
                {
                    foreach (DataRow row in contacts.Rows)
                    {
                        string name = Convert.ToString(row["Name"]);
                        // The check ignores case: any name containing this phrase is saved as an
                        // empty name.
                        if (name.ToLower().Contains("lookup information from"))
                        {
                            name = "";
                        }
                        info.ContactsList.Add(new GeneralInformation.ContactInformation(name, Convert.ToString(row["Job Title"]), Convert.ToString(row["Email"]), Convert.ToString(row["Phone No"]), Convert.ToString(row["Contact Type"])));
                    }
                }
                InfoManager.GeneralInformation = info;
                // The geo id is mirrored as text, for example 7 becomes "7", and 0 becomes "".
                InfoManager.GeoSelectedValue = info.SalesTeamInfo.Geo == 0 ? "" : info.SalesTeamInfo.Geo.ToString();
                // An autosave leaves the company list untouched. Only a user save runs
                // SaveCompany, which adds or updates the customer and rebuilds the suggestions.
                if (!isAutoSave)
                {
                    SaveCompany();
                }
                return true;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
                return false;
            }
        }

        /// <summary>
        /// Shows the manager's GeneralInformation.
        /// </summary>
        public void PopulatePageData()
        {
            GeneralInformation info = InfoManager.GeneralInformation;
            // The flag stops the sales-team handlers from cascading while fields are set. The
            // method fills each child list itself from the stored ids.
            isPopulating = true;
            try
            {
                txtCompanyName.Text = info.CustomerInfo.CompanyName;
                txtStreet.Text = info.CustomerInfo.Street;
                txtCity.Text = info.CustomerInfo.City;
                txtState.Text = info.CustomerInfo.State;
                txtZip.Text = info.CustomerInfo.Zip;
                txtCountry.Text = info.CustomerInfo.Country;

                txtProjectName.Text = info.ProjectInfo.ProjectName;
                // The null guard supplies a non-null value to SelectedValue. An empty or null type
                // is then cleared explicitly on the next line.
                cmbProjectType.SelectedValue = info.ProjectInfo.typeOfProject ?? "";
                if (string.IsNullOrEmpty(info.ProjectInfo.typeOfProject)) cmbProjectType.SelectedIndex = -1;
                txtSalesOrderNumber.Text = info.ProjectInfo.SalesOrderNumber;
                txtPSAProjectNumber.Text = info.ProjectInfo.PSAProjectNumber;
                txtOpportunityID.Text = info.ProjectInfo.opportunityID;
                txtQuoteNumber.Text = info.ProjectInfo.QuoteNumber;

                // Each level is selected before its child list is loaded from the stored parent
                // id, not from the combo. A stored id of 0 gives an empty child list.
                SelectId(cmbGeo, info.SalesTeamInfo.Geo);
                FillCombo(cmbArea, info.SalesTeamInfo.Geo == 0 ? null : InfoManager.GetAreasByGeoId(info.SalesTeamInfo.Geo.ToString()));
                SelectId(cmbArea, info.SalesTeamInfo.Area);
                FillCombo(cmbRegion, info.SalesTeamInfo.Area == 0 ? null : InfoManager.GetRegionsByAreaId(info.SalesTeamInfo.Area.ToString()));
                SelectId(cmbRegion, info.SalesTeamInfo.Region);
                FillCombo(cmbDistrict, info.SalesTeamInfo.Region == 0 ? null : InfoManager.GetDistrictsByRegionId(info.SalesTeamInfo.Region.ToString()));
                SelectId(cmbDistrict, info.SalesTeamInfo.District);
                InfoManager.GeoSelectedValue = info.SalesTeamInfo.Geo == 0 ? "" : info.SalesTeamInfo.Geo.ToString();

                // The contact table is a clone from the grid, so its rows define which contact
                // types can be shown.
                DataTable contacts = ucCustomerContact.GetContactTableClone();
                foreach (GeneralInformation.ContactInformation contact in info.ContactsList)
                {
                    // Each stored contact fills the row whose Contact Type matches exactly. A
                    // contact with no matching row is dropped, and if two contacts share a type,
                    // the later one overwrites the earlier.
                    DataRow row = contacts.Rows.Cast<DataRow>().FirstOrDefault(r => Convert.ToString(r["Contact Type"]) == contact.ContactType);
                    if (row != null)
                    {
                        row["Name"] = contact.Name;
                        row["Email"] = contact.Email;
                        row["Phone No"] = contact.Phone;
                        row["Job Title"] = contact.JobTitle;
                    }
                }
                ucCustomerContact.CustomerContact = contacts;
            }
            finally
            {
                isPopulating = false;
            }
            // Called explicitly because setting Text to its current value raises no TextChanged.
            // Without this call, the form captions could keep the previous document's names.
            txtCompanyName_TextChanged(this, EventArgs.Empty);
            txtProjectName_TextChanged(this, EventArgs.Empty);
        }

        /// <summary>
        /// Empties the screen and the manager's GeneralInformation (New).
        /// </summary>
        public void ClearAllControls()
        {
            // With the parameterless constructor _manager can be null. In that case only the
            // screen is cleared.
            if (_manager != null)
            {
                InfoManager.GeneralInformation = new GeneralInformation();
            }
            // Clearing can change the geo selection. The flag keeps that change from cascading,
            // and the child lists are emptied directly below.
            isPopulating = true;
            oCommon.ClearAllControls(this);
            foreach (ComboBox combo in new[] { cmbArea, cmbRegion, cmbDistrict })
            {
                // A null row set leaves each child combo with an empty list and nothing selected.
                FillCombo(combo, null);
            }
            isPopulating = false;
            // Removes the icons left by the required-field checks.
            errGeneralInfo.Clear();
            ucCustomerContact.ClearContactGridValues();
            if (_manager != null)
            {
                InfoManager.GeoSelectedValue = "";
            }
        }

        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.general_informationDataTable dtHelp)
        {
            if (SESHelpProvider != null && dtHelp != null)
            {
                foreach (HelpContext.general_informationRow row in dtHelp.Rows)
                {
                    // An empty control name attaches the help to this control itself. Otherwise
                    // the search covers nested children and uses the first match, and a name that
                    // is not found is skipped.
                    Control[] controls = row.control != "" ? this.Controls.Find(row.control, true) : new Control[] { this };
                    if (controls.Length > 0)
                    {
                        SESHelpProvider.SetHelpKeyword(controls[0], row.context_keyword);
                        SESHelpProvider.SetHelpNavigator(controls[0], HelpNavigator.TableOfContents);
                        SESHelpProvider.SetShowHelp(controls[0], true);
                    }
                }
            }
        }
        #endregion

        #region Designer
        private System.ComponentModel.IContainer components;
        private TableLayoutPanel tblMain;
        private GroupBox grpCustomer, grpProject, grpSalesTeam, grpContacts;
        private Label lblCompanyName, lblProjectName;
        private TextBox txtCompanyName, txtStreet, txtCity, txtState, txtZip, txtCountry;
        private TextBox txtProjectName, txtSalesOrderNumber, txtPSAProjectNumber, txtOpportunityID, txtQuoteNumber;
        private ComboBox cmbProjectType, cmbGeo, cmbArea, cmbRegion, cmbDistrict;
        private Button btnSaveCompany, btnDeleteCompany;
        private ErrorProvider errGeneralInfo;
        public AutoPopulateUserControl ucCustomerContact;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// One labelled field per row of a group's table.
        /// </summary>
        private static void AddField(TableLayoutPanel table, Label label, Control field)
        {
            // Adding the label and then the field fills the two columns in order, so each call
            // produces one new row.
            label.AutoSize = true;
            label.Anchor = AnchorStyles.Left;
            field.Dock = DockStyle.Fill;
            table.Controls.Add(label);
            table.Controls.Add(field);
        }

        private static TableLayoutPanel FieldTable()
        {
            // The first column is fixed at 130 pixels for labels. The second takes the rest of the
            // width for the fields.
            TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, AutoScroll = true };
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 130));
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            return table;
        }

        /// <summary>
        /// Builds a three-column layout. The customer, project and sales team groups share a
        /// 230-pixel top row, and the contacts grid spans all three columns below. An empty label
        /// fills the label column so the company buttons line up under the fields. Event handlers
        /// are attached only after every control exists, and the Validating handlers are wired to
        /// the two fields marked "*".
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.errGeneralInfo = new ErrorProvider(this.components) { ContainerControl = this, Tag = "2" };
            this.tblMain = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 3, RowCount = 2 };
            this.tblMain.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 34));
            this.tblMain.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 33));
            this.tblMain.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 33));
            this.tblMain.RowStyles.Add(new RowStyle(SizeType.Absolute, 230));
            this.tblMain.RowStyles.Add(new RowStyle(SizeType.Percent, 100));

            this.grpCustomer = new GroupBox { Text = "Customer Information", Dock = DockStyle.Fill, Name = "grpCustomer" };
            TableLayoutPanel customer = FieldTable();
            this.lblCompanyName = new Label { Text = "Company Name: *", Name = "lblCompanyName" };
            this.txtCompanyName = new TextBox { Name = "txtCompanyName", Tag = "required", AutoCompleteMode = AutoCompleteMode.SuggestAppend, AutoCompleteSource = AutoCompleteSource.CustomSource };
            this.txtStreet = new TextBox { Name = "txtStreet" };
            this.txtCity = new TextBox { Name = "txtCity" };
            this.txtState = new TextBox { Name = "txtState" };
            this.txtZip = new TextBox { Name = "txtZip" };
            this.txtCountry = new TextBox { Name = "txtCountry" };
            this.btnSaveCompany = new Button { Text = "Save Company", Name = "btnSaveCompany", AutoSize = true };
            this.btnDeleteCompany = new Button { Text = "Remove Company", Name = "btnDeleteCompany", AutoSize = true };
            AddField(customer, this.lblCompanyName, this.txtCompanyName);
            AddField(customer, new Label { Text = "Street:" }, this.txtStreet);
            AddField(customer, new Label { Text = "City:" }, this.txtCity);
            AddField(customer, new Label { Text = "State:" }, this.txtState);
            AddField(customer, new Label { Text = "Zip:" }, this.txtZip);
            AddField(customer, new Label { Text = "Country:" }, this.txtCountry);
            FlowLayoutPanel companyButtons = new FlowLayoutPanel { AutoSize = true, Dock = DockStyle.Fill };
            companyButtons.Controls.AddRange(new Control[] { this.btnSaveCompany, this.btnDeleteCompany });
            customer.Controls.Add(new Label());
            customer.Controls.Add(companyButtons);
            this.grpCustomer.Controls.Add(customer);

            this.grpProject = new GroupBox { Text = "Project Information", Dock = DockStyle.Fill, Name = "grpProject" };
            TableLayoutPanel project = FieldTable();
            this.lblProjectName = new Label { Text = "Project Name: *", Name = "lblProjectName" };
            this.txtProjectName = new TextBox { Name = "txtProjectName", Tag = "required" };
            this.cmbProjectType = new ComboBox { Name = "cmbProjectType", DropDownStyle = ComboBoxStyle.DropDownList };
            this.txtSalesOrderNumber = new TextBox { Name = "txtSalesOrderNumber" };
            this.txtPSAProjectNumber = new TextBox { Name = "txtPSAProjectNumber" };
            this.txtOpportunityID = new TextBox { Name = "txtOpportunityID" };
            this.txtQuoteNumber = new TextBox { Name = "txtQuoteNumber" };
            AddField(project, this.lblProjectName, this.txtProjectName);
            AddField(project, new Label { Text = "Project Type:" }, this.cmbProjectType);
            AddField(project, new Label { Text = "Sales Order Number:" }, this.txtSalesOrderNumber);
            AddField(project, new Label { Text = "PSA Project Number:" }, this.txtPSAProjectNumber);
            AddField(project, new Label { Text = "Opportunity ID:" }, this.txtOpportunityID);
            AddField(project, new Label { Text = "Quote Number:" }, this.txtQuoteNumber);
            this.grpProject.Controls.Add(project);

            this.grpSalesTeam = new GroupBox { Text = "Sales Team", Dock = DockStyle.Fill, Name = "grpSalesTeam" };
            TableLayoutPanel salesTeam = FieldTable();
            this.cmbGeo = new ComboBox { Name = "cmbGeo", DropDownStyle = ComboBoxStyle.DropDownList };
            this.cmbArea = new ComboBox { Name = "cmbArea", DropDownStyle = ComboBoxStyle.DropDownList };
            this.cmbRegion = new ComboBox { Name = "cmbRegion", DropDownStyle = ComboBoxStyle.DropDownList };
            this.cmbDistrict = new ComboBox { Name = "cmbDistrict", DropDownStyle = ComboBoxStyle.DropDownList };
            AddField(salesTeam, new Label { Text = "Geo:" }, this.cmbGeo);
            AddField(salesTeam, new Label { Text = "Area:" }, this.cmbArea);
            AddField(salesTeam, new Label { Text = "Region:" }, this.cmbRegion);
            AddField(salesTeam, new Label { Text = "District:" }, this.cmbDistrict);
            this.grpSalesTeam.Controls.Add(salesTeam);

            this.grpContacts = new GroupBox { Text = "Contacts", Dock = DockStyle.Fill, Name = "grpContacts" };
            this.ucCustomerContact = new AutoPopulateUserControl { Dock = DockStyle.Fill, Name = "ucCustomerContact" };
            this.grpContacts.Controls.Add(this.ucCustomerContact);

            this.tblMain.Controls.Add(this.grpCustomer, 0, 0);
            this.tblMain.Controls.Add(this.grpProject, 1, 0);
            this.tblMain.Controls.Add(this.grpSalesTeam, 2, 0);
            this.tblMain.Controls.Add(this.grpContacts, 0, 1);
            this.tblMain.SetColumnSpan(this.grpContacts, 3);

            this.txtCompanyName.Validating += new System.ComponentModel.CancelEventHandler(this.Required_Validating);
            this.txtProjectName.Validating += new System.ComponentModel.CancelEventHandler(this.Required_Validating);
            this.txtCompanyName.Leave += new EventHandler(this.txtCompanyName_Leave);
            this.txtCompanyName.TextChanged += new EventHandler(this.txtCompanyName_TextChanged);
            this.txtProjectName.TextChanged += new EventHandler(this.txtProjectName_TextChanged);
            this.btnSaveCompany.Click += new EventHandler(this.btnSaveCompany_Click);
            this.btnDeleteCompany.Click += new EventHandler(this.btnDeleteCompany_Click);
            this.cmbGeo.SelectedIndexChanged += new EventHandler(this.cmbGeo_SelectedIndexChanged);
            this.cmbArea.SelectedIndexChanged += new EventHandler(this.cmbArea_SelectedIndexChanged);
            this.cmbRegion.SelectedIndexChanged += new EventHandler(this.cmbRegion_SelectedIndexChanged);

            this.Controls.Add(this.tblMain);
            this.Name = "GeneralInfo";
            this.Size = new Size(1000, 600);
            this.Load += new EventHandler(this.GeneralInfo_Load);
        }
        #endregion
    }
}
