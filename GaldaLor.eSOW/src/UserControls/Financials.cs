/*
 * Binds one shared labour cost table to three Syncfusion grids (cost, list price, margin) and
 * moves the pricing tab's expense and total figures between the screen and the manager's financial
 * record. Loading runs RefreshProjectLabourCostData, which fills the manager's tables, rebinds and
 * styles the grids, then applies the risk mitigation state. SaveFinancialInfo copies text boxes
 * and computed labels into a new Financial object. OpenFinancialInfo writes that object back into
 * the controls. ResetFinancialTab swaps in empty records. All of these need _manager to be set,
 * and the bulk loads raise openFormFlagForSupressTextChangedEvent while they write to the text
 * boxes.
 */
#region Using Directives

using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.ControlLibrary;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Chart;
using System.Collections.Generic;
using Syncfusion.Windows.Forms;
using Syncfusion.Grouping;
using Syncfusion.Drawing;
using Syncfusion.Windows.Forms.Tools;

#endregion

namespace GaldaLor.eSOW.UserControls
{
    public partial class Financials : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Set only by the ManagerClass constructor. Every data method here goes through its
        /// Financial_Manager, so it must be assigned before the control loads or any public method
        /// runs.
        /// </summary>
        public GaldaLor.eSOW.Manager.ManagerClass _manager;

        //for proportional column resizing in Financials tab
        bool proportionalCellSizing = false;

        //for calling GoverningParametersChanged() event on text changed of text boxes for Other Cost parameters in Pricing>Financial tab,
        //in case of opening a saved version. Otherwise the event gets calls twice - for building up the form initially with '0' and 
        //then for populating the saved data.
        bool openFormFlagForSupressTextChangedEvent = false;
        
        bool firstFlag = false;
        bool secondFlag = false;
        bool thirdFlag = false;

        private Syncfusion.Windows.Forms.Chart.ChartControl chartListPrice;
        private Syncfusion.Windows.Forms.PopupControlContainer popup;

        /// <summary>
        /// Used here only to log the exception if the first data refresh fails during Load.
        /// </summary>
        Common common = new Common();

        #region Designer Generated Controls

        private System.ComponentModel.IContainer components;
        private TableLayoutPanel tblLayoutPnlFinancial;
        private GroupBox grpCostOfDelivery;
        private GroupBox groupBox1;
        private Label lblTotalLaborCost;
        private Label lblTotalLabourCostDisp;
        private GroupBox grpOtherCosts;
        private Label lblTotCostOtherExpDelCost;
        private Label lblTotCostTravelExpDelCost;
        private TextBox txtRiskOtherExpDelCost;
        private TextBox txtRiskTravelExpDelCost;
        private TextBox txtCostOtherExpDelCost;
        private TextBox txtCostTravelExpDelCost;
        private Label lblOtherExpDelCost;
        private Label lblTravelExpDelCost;
        private Label lblCostOC;
        private Label lblTotalCostsOC;
        private Label lblRiskOC;
        private GroupBox grpLabor;
        private GridDataBoundGrid grdLabourCost;
        private GroupBox groupBox5;
        private Label lblSubTotalOtherLaborCostDisp;
        private Label lblSubTotalOtherLaborCost;
        private GroupBox grpListPrice;
        private Panel panel5;
        private GroupBox groupBox2;
        private Label lblSubTotalNonLaborRiskDisp;
        private Label lblSubTotalNonLaborAmountDisp;
        private Label lblSubTotalNonLabor;
        private GroupBox groupBox3;
        private Label lblTotalEngagementDisp;
        private Label lblTotalEngagement;
        private Label label22;
        private Panel panel4;
        private TextBox txtOtherExpenseListPrice;
        private Label lblTravelExpenseListPriceDisp;
        private Label lblTravelExpenseListPrice;
        private TextBox txtTravelExpenseListPrice;
        private Label lblOtherExpenseListPrice;
        private Label lblOtherExpenseListPriceDisp;
        private GroupBox groupBox6;
        private Label label6;
        private Label lblTotalLaborListPrice;
        private Label label9;
        private GroupBox grpLaborListPrice;
        private GridDataBoundGrid grdLaborListPrice;
        private GroupBox grpProfitMargin;
        private GroupBox groupBox8;
        private Label lblSubTotalOtherPFAmount;
        private Label lblSubTotalOtherPFPercentage;
        private Label lblSubTotalOtherPF;
        private GroupBox groupBox9;
        private Label lblTotalPMAmount;
        private Label lblTotalPMPercentage;
        private Label lblTotalPM;
        private Panel panel8;
        private Label lblTravelExpenseProfitMarginPercentage;
        private Label label27;
        private Label label28;
        private Label lblOtherExpenseProfitMarginPercentage;
        private GroupBox groupBox4;
        private Label lblTotalMarginAmt;
        private Label lblTotalMarginPercentage;
        private Label label8;
        private GroupBox grpLaborProfitMargin;
        private GridDataBoundGrid grdLaborProfitMargin;
        private GroupBox groupBox7;
        private Label lblTotalDeliveryCost;
        private Label label5;
        private GroupBox groupBox10;
        private Label lblTotalQuoteListPriceDisp;
        private Label lblTotalQuoteListPrice;
        private GroupBox groupBox11;
        private Label lblListPriceMarginAmount;
        private Label lblListPriceMarginPercentage;
        private Label lblListPriceMargin;
        private GroupBox groupBox12;
        private GridDataBoundGrid grdExpense;
        private GroupBox groupBox13;
        private Label lblAntNetQuoteMarginPercentage;
        private Label lblAntNetQuotePriceAmount;
        private Label lblAntNetQuoteMargin;
        private Label lblAntNetQuotePrice;
        private CheckBox chkEnableRiskMitigation;
        private TextBox txtAntSalesDiscount;
        private Label lblAntSalesDiscount;
        private Label lblAntNetQuoteMarginAmount;
        private Label lblOtherExpenseProfitMarginAmount;
        private Label lblTravelExpenseProfitMarginAmount;
        private Label label2;
        private Label label1;
        private Label label3;
        private Button btnGraph;
        private TableLayoutPanel tblRow1Col1;
        private TableLayoutPanel tblRow1Col2;
        private TableLayoutPanel tblRow1Col3;
        private TableLayoutPanel tblLayoutTotalSection;
        private Panel panel3;
        private Panel panel2;
        private Panel panel1;

        #endregion

        #region Constructor

        /// <summary>
        /// Leaves _manager null. Before Load fires, a caller has to assign the public field, or the
        /// refresh in Load throws and the exception is only logged.
        /// </summary>
        public Financials()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Stores the manager before the designer controls are built.
        /// </summary>
        public Financials(ManagerClass manager)
        {
            _manager = manager;
            InitializeComponent();
        }

        #endregion


        #region UserControl Events

        /// <summary>
        /// Fills the data first, then turns on AllowResizeToFit and fixes the row layout, then
        /// calls SetUpUi. A failed refresh is logged and the layout steps still run, so the tab
        /// opens with empty or partly bound grids rather than failing to load.
        /// </summary>
        private void ucFinancials_Load(object sender, System.EventArgs e)
        {
            //fill labor grids
            try
            {
                // From load, with no cost recalculation: the manager rebuilds its labour cost
                // table and the expense grid is filled before the labour grids are bound.
                RefreshProjectLabourCostData(true, false);
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }

            //allow resize of gridcolumns to fit the grid, permants won't work after form loads. 
            //If there are more columns than the visible length of grid, it will display horiz scroall bar
            this.grdLabourCost.AllowResizeToFit = true;
            this.grdLaborListPrice.AllowResizeToFit = true;
            this.grdLaborProfitMargin.AllowResizeToFit = true;
            this.grdExpense.AllowResizeToFit = true;

            // The four row percentages (52, 7, 13, 28) add up to 100. The top row, which holds the
            // three labour grids, gets about half the height.
            tblLayoutPnlFinancial.RowStyles[0].SizeType = SizeType.Percent;
            tblLayoutPnlFinancial.RowStyles[0].Height = 52;

            tblLayoutPnlFinancial.RowStyles[1].SizeType = SizeType.Percent;
            tblLayoutPnlFinancial.RowStyles[1].Height = 7;

            tblLayoutPnlFinancial.RowStyles[2].SizeType = SizeType.Percent;
            tblLayoutPnlFinancial.RowStyles[2].Height = 13;

            tblLayoutPnlFinancial.RowStyles[3].SizeType = SizeType.Percent;
            tblLayoutPnlFinancial.RowStyles[3].Height = 28;

            // Runs last, after the grids are bound and the rows are sized.
            SetUpUi();
        }

        #endregion


        #region Refresh UI

        /// <summary>
        /// blnFromFormLoad decides whether the manager's labour cost table and the expense grid are
        /// reloaded. The three labour grids are always rebound and restyled, and the risk
        /// mitigation state is always reapplied. blnCostCalculationRequired is only passed on to
        /// EnableDisableRiskMitigation. Load and OpenFinancialInfo both call it with (true, false).
        /// </summary>
        public void RefreshProjectLabourCostData(bool blnFromFormLoad, bool blnCostCalculationRequired)
        {
            if (blnFromFormLoad == true)
            {
                //get labor hr data filling the grid
                _manager.Financial_Manager.PopulateProjectLabourCost();

                //fill expense grids
                PopulateExpenseData();
            }

            // This must be set before PopulateLaborData, because that call attaches the
            // QueryColWidth handlers, and they size columns only while this flag is true.
            proportionalCellSizing = true;
            //fill laborgrids
            PopulateLaborData();
            // Uses the check box's current value. OpenFinancialInfo and ResetStatisFields set the
            // check box before this is reached.
            EnableDisableRiskMitigation(chkEnableRiskMitigation.Checked, blnCostCalculationRequired);
        }

        #endregion


        #region Save and Retreive Data

        /// <summary>
        /// Builds a fresh Financial, so no values carry over from the previous record. Every figure
        /// is stored as a string. Editable text boxes go in trimmed, with blanks turned into "0".
        /// Computed labels are copied as trimmed text without that default. Pending cell edits in
        /// the expense and labour cost grids are committed before the object is handed to the
        /// manager.
        /// </summary>
        public void SaveFinancialInfo()
        {
            Financial financial = new Financial();

            financial.EnableRiskMitigation = chkEnableRiskMitigation.Checked;

            // Whitespace-only input counts as blank. For example, "   " is saved as "0", and "
            // 125.50 " is saved as "125.50".
            if (txtCostTravelExpDelCost.Text.Trim() != "")
                financial.TravelExpenseCost = txtCostTravelExpDelCost.Text.Trim();
            else
                financial.TravelExpenseCost = "0";
            if (txtRiskTravelExpDelCost.Text.Trim() != "")
                financial.TravelExpenseRisk = txtRiskTravelExpDelCost.Text.Trim();
            else
                financial.TravelExpenseRisk = "0";

            if (txtCostOtherExpDelCost.Text.Trim() != "")
                financial.OtherExpenseCost = txtCostOtherExpDelCost.Text.Trim();
            else
                financial.OtherExpenseCost = "0";
            if (txtRiskOtherExpDelCost.Text.Trim() != "")
                financial.OtherExpenseRisk = txtRiskOtherExpDelCost.Text.Trim();
            else
                financial.OtherExpenseRisk = "0";

            if (txtTravelExpenseListPrice.Text.Trim() != "")
                financial.TravelExpenseMargin = txtTravelExpenseListPrice.Text.Trim();
            else
                financial.TravelExpenseMargin = "0";

            if (txtOtherExpenseListPrice.Text.Trim() != "")
                financial.OtherExpenseMargin = txtOtherExpenseListPrice.Text.Trim();
            else
                financial.OtherExpenseMargin = "0";

            if (txtAntSalesDiscount.Text.Trim() != "")
                financial.AnticipatedSalesDiscount = txtAntSalesDiscount.Text.Trim();
            else
                financial.AnticipatedSalesDiscount = "0";

            // Label values are not defaulted, so an empty label is saved as an empty string.
            // OpenFinancialInfo only reads back the editable fields, and it checks those for null,
            // not for empty.
            financial.AnticipatedNetQuotePrice = lblAntNetQuotePriceAmount.Text.Trim();
            financial.AnticipatedNetQuoteMarginAmt = lblAntNetQuoteMarginAmount.Text.Trim();
            financial.AnticipatedNetQuoteMarginPercentage = lblAntNetQuoteMarginPercentage.Text.Trim();

            // The costOfDelivery, listPrice and profitMargin sub-objects are filled straight from
            // their display labels. They keep whatever formatting the labels show.
            financial.costOfDelivery.SubTotalLabor = lblTotalLaborCost.Text.Trim();
            financial.costOfDelivery.TravelExpenseTotalCost = lblTotCostTravelExpDelCost.Text.Trim();
            financial.costOfDelivery.OtherExpenseTotalCost = lblTotCostOtherExpDelCost.Text.Trim();
            financial.costOfDelivery.SubTotalOther = lblSubTotalOtherLaborCostDisp.Text.Trim();
            financial.costOfDelivery.TotalCost = lblTotalDeliveryCost.Text.Trim();

            financial.listPrice.SubTotalLabor = lblTotalLaborListPrice.Text.Trim();
            financial.listPrice.TravelExpenseTotalPrice = lblTravelExpenseListPriceDisp.Text.Trim();
            financial.listPrice.OtherExpenseTotalPrice = lblOtherExpenseListPriceDisp.Text.Trim();
            financial.listPrice.SubTotalNonLaborAmount = lblSubTotalNonLaborAmountDisp.Text.Trim();
            financial.listPrice.SubTotalNonLaborPercentage = lblSubTotalNonLaborRiskDisp.Text.Trim();
            financial.listPrice.TotalEngagement = lblTotalEngagementDisp.Text.Trim();
            financial.listPrice.TotalQuoteListPrice = lblTotalQuoteListPriceDisp.Text.Trim();

            financial.profitMargin.SubTotalLaborAmount = lblTotalMarginAmt.Text.Trim();
            financial.profitMargin.SubTotalLaborPercentage = lblTotalMarginPercentage.Text.Trim();
            financial.profitMargin.TravelExpenseTotalAmount = lblTravelExpenseProfitMarginAmount.Text.Trim();
            financial.profitMargin.TravelExpenseTotalPercentage = lblTravelExpenseProfitMarginPercentage.Text.Trim();
            financial.profitMargin.OtherExpenseTotalAmount = lblOtherExpenseProfitMarginAmount.Text.Trim();
            financial.profitMargin.OtherExpenseTotalPercentage = lblOtherExpenseProfitMarginPercentage.Text.Trim();
            financial.profitMargin.SubTotalOtherAmount = lblSubTotalOtherPFAmount.Text.Trim();
            financial.profitMargin.SubTotalOtherPercentage = lblSubTotalOtherPFPercentage.Text.Trim();
            financial.profitMargin.ProfitMarginTotalAmount = lblTotalPMAmount.Text.Trim();
            financial.profitMargin.ProfitMarginTotalPercentage = lblTotalPMPercentage.Text.Trim();
            financial.profitMargin.ListPriceMarginTotalAmount = lblListPriceMarginAmount.Text.Trim();
            financial.profitMargin.ListPriceMarginTotalPercentage = lblListPriceMarginPercentage.Text.Trim();

            //COnfirm changes of gridcurrentcell
            grdExpense.CurrentCell.ConfirmChanges(false);
            // ConfirmChanges writes the current cell's pending edit into the bound table, the same
            // way as for the expense grid just above. The saved record and the manager's tables
            // then match what the user last typed.
            grdLabourCost.CurrentCell.ConfirmChanges(false);
            //Call BeginEdit
            if (grdExpense.CurrentCell != null)
                grdExpense.CurrentCell.BeginEdit();

            // Puts the current cell back into edit mode after the commit, so the user can keep
            // typing where they were.
            if (grdLabourCost.CurrentCell != null)
                grdLabourCost.CurrentCell.BeginEdit();
            //Assign the financial object to the ManagerClass
            _manager.Financial_Manager.financial = financial;

            

        }

        /// <summary>
        /// Does nothing when the manager holds no Financial. Otherwise it writes the saved inputs
        /// into the text boxes while suppression is on, then runs one full refresh with those
        /// values in place. After that it rebinds the saved expense table and decides whether the
        /// graph button is enabled.
        /// </summary>
        public void OpenFinancialInfo()
        {
            Financial fin = _manager.Financial_Manager.financial;
            if (fin != null)
            {
                openFormFlagForSupressTextChangedEvent = true;

                // The check box is set first, while suppression is still on, so that
                // RefreshProjectLabourCostData later reads the saved value.
                chkEnableRiskMitigation.Checked = fin.EnableRiskMitigation;

                // A null field means the value was never set, so it is shown as "0". An empty
                // string is written as it is.
                if (fin.TravelExpenseCost != null)
                    txtCostTravelExpDelCost.Text = fin.TravelExpenseCost;
                else
                    txtCostTravelExpDelCost.Text = "0";
                if (fin.TravelExpenseRisk != null)
                    txtRiskTravelExpDelCost.Text = fin.TravelExpenseRisk;
                else
                    txtRiskTravelExpDelCost.Text = "0";

                if (fin.OtherExpenseCost != null)
                    txtCostOtherExpDelCost.Text = fin.OtherExpenseCost;
                else
                    txtCostOtherExpDelCost.Text = "0";
                if (fin.OtherExpenseRisk != null)
                    txtRiskOtherExpDelCost.Text = fin.OtherExpenseRisk;
                else
                    txtRiskOtherExpDelCost.Text = "0";

                if (fin.TravelExpenseMargin != null)
                    txtTravelExpenseListPrice.Text = fin.TravelExpenseMargin;
                else
                    txtTravelExpenseListPrice.Text = "0";
                if (fin.OtherExpenseMargin != null)
                    txtOtherExpenseListPrice.Text = fin.OtherExpenseMargin;
                else
                    txtOtherExpenseListPrice.Text = "0";

                if (fin.AnticipatedSalesDiscount != null)
                    txtAntSalesDiscount.Text = fin.AnticipatedSalesDiscount;
                else
                    txtAntSalesDiscount.Text = "0";

                // Lowered before the refresh so later user edits in these boxes are handled
                // normally.
                openFormFlagForSupressTextChangedEvent = false;

                // The refresh reloads the labour cost table and fills the expense grid. The saved
                // expense table below then takes over that grid's binding.
                RefreshProjectLabourCostData(true, false);

                // When the manager has no saved expense table, the grid keeps the data
                // PopulateExpenseData bound during the refresh.
                if (_manager.Financial_Manager.FinancialInfo.projectexpense != null)
                {
                    grdExpense.DataSource = _manager.Financial_Manager.FinancialInfo.projectexpense;

                    //This doesnt repainting the colors on grid change
                    SetExpenseGridStyle();
                }

                if (lblAntNetQuotePriceAmount.Text.Trim() != "" &&
                    System.Convert.ToDouble(lblAntNetQuotePriceAmount.Text) > 0)
                    btnGraph.Enabled = true;
                else
                    btnGraph.Enabled = false;
            }
        }

        #endregion


        #region Reset

        //function to clear all fields
        public void ResetFinancialTab()
        {
            // Clears the inputs and unchecks risk mitigation first. It then replaces both the
            // Financial record and the FinancialInfo dataset. The expense grid is bound to the
            // new, empty expense table, and the manager repopulates the labour cost data, to
            // which the labour grids are then rebound.
            ResetStatisFields();
            _manager.Financial_Manager.financial = new Financial();

            // AcceptChanges marks every row of the outgoing labour cost table as unchanged before
            // FinancialInfo is replaced.
            _manager.Financial_Manager.FinancialInfo.projectlabourcost.AcceptChanges();
            _manager.Financial_Manager.FinancialInfo = new FinancialInfo();
            // Needs the cast because the grid is bound to the typed table as a plain DataTable,
            // the same way OpenFinancialInfo binds it.
            grdExpense.DataSource = _manager.Financial_Manager.FinancialInfo.projectexpense;
            //This doesnt repainting the colors on grid change
            SetExpenseGridStyle();
            _manager.Financial_Manager.PopulateProjectLabourCost();
            PopulateLaborData();
        }

        //function to clear fields prsent in this tabpage, when New button is pressed
        private void ResetStatisFields()
        {
            // Suppression is on only while the seven text boxes are set to "0".
            openFormFlagForSupressTextChangedEvent = true;

            txtCostTravelExpDelCost.Text = "0";
            txtRiskTravelExpDelCost.Text = "0";
            txtCostOtherExpDelCost.Text = "0";
            txtRiskOtherExpDelCost.Text = "0";
            txtTravelExpenseListPrice.Text = "0";
            txtOtherExpenseListPrice.Text = "0";
            txtAntSalesDiscount.Text = "0";

            //check the check box only after resetting all the text boxes
            openFormFlagForSupressTextChangedEvent = false;
            // The check box always ends up unchecked here, so a new quote starts without risk
            // mitigation whatever the previous quote had.
            chkEnableRiskMitigation.Checked = false;
        }

        #endregion



        #region Labor Grid

        //function for populating All labor grid data
        private void PopulateLaborData()
        {
            // All three grids are bound to the same table instance, so an edit made through one
            // grid shows in the other two. Each grid then gets its own columns in
            // SetLaborGridStyle.
            FinancialInfo.projectlabourcostDataTable tblLaborCost = _manager.Financial_Manager.FinancialInfo.projectlabourcost;

            grdLabourCost.DataSource = tblLaborCost;
            SetLaborGridStyle(grdLabourCost);

            grdLaborListPrice.DataSource = tblLaborCost;
            SetLaborGridStyle(grdLaborListPrice);

            grdLaborProfitMargin.DataSource = tblLaborCost;
            SetLaborGridStyle(grdLaborProfitMargin);
        }

        //function for setting grid style of labor cost grid and select the background color colors for the cells
        private void SetLaborGridStyle(GridDataBoundGrid grd)
        {
            // Chooses columns by matching lowercase substrings of the grid's Name, so a renamed
            // control silently loses its grid-specific columns. Each Contains check keeps repeated
            // refreshes from adding the same column twice. Every grid gets a right-aligned
            // resource_type column first, and its header is a single space.
            if (!grd.GridBoundColumns.Contains("resource_type"))
            {
                GridBoundColumn col0 = new GridBoundColumn();
                col0.MappingName = "resource_type";
                col0.HeaderText = @" ";
                grd.GridBoundColumns.Add(col0);
                GridStyleInfo styleresource = grd.Binder.InternalColumns["resource_type"].StyleInfo;
                styleresource.HorizontalAlignment = GridHorizontalAlignment.Right;
            }

            // Only this grid gets LOE and risk_mitigation. Note the "labour" spelling here against
            // "labor" in the other two names; the match depends on those exact control names.
            if (grd.Name.ToLower().Contains("grdlabourcost"))
            {
                if (!grd.GridBoundColumns.Contains("LOE"))
                {
                    GridBoundColumn col1 = new GridBoundColumn();
                    col1.MappingName = "LOE";
                    col1.HeaderText = @"LOE";
                    grd.GridBoundColumns.Add(col1);
                    GridStyleInfo styleloe = grd.Binder.InternalColumns["LOE"].StyleInfo;
                    styleloe.CellType = GridCellTypeName.TextBox;
                    styleloe.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }

                if (!grd.GridBoundColumns.Contains("risk_mitigation"))
                {
                    GridBoundColumn col2 = new GridBoundColumn();
                    col2.MappingName = "risk_mitigation";
                    col2.HeaderText = @"Risk (hrs)";
                    grd.GridBoundColumns.Add(col2);
                    GridStyleInfo stylerisk = grd.Binder.InternalColumns["risk_mitigation"].StyleInfo;
                    stylerisk.CellType = GridCellTypeName.TextBox;
                    stylerisk.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }
            }

            // This grid shows the labour rate, markup percentage and list price columns, in that
            // order after resource_type.
            if (grd.Name.ToLower().Contains("grdlaborlistprice"))
            {
                if (!grd.GridBoundColumns.Contains("labour_rate"))
                {
                    GridBoundColumn colRate = new GridBoundColumn();
                    colRate.MappingName = "labour_rate";
                    colRate.HeaderText = @"Rate Zone";
                    grd.GridBoundColumns.Add(colRate);
                    GridStyleInfo stylerisk = grd.Binder.InternalColumns["labour_rate"].StyleInfo;
                    stylerisk.CellType = GridCellTypeName.TextBox;
                }
                // Runs on every refresh, even when the column already exists, so the header
                // follows the current zone. For example, ZoneName "B" gives "Rate Zone B".
                grd.GridBoundColumns["labour_rate"].HeaderText = @"Rate Zone " + _manager.Project_Details_Manager.ZoneName;

                if (!grd.GridBoundColumns.Contains("markuppercentage"))
                {
                    GridBoundColumn col3 = new GridBoundColumn();
                    col3.MappingName = "markuppercentage";
                    col3.HeaderText = @"Margin Target %";
                    grd.GridBoundColumns.Add(col3);
                    GridStyleInfo styleprofitmargin = grd.Binder.InternalColumns["markuppercentage"].StyleInfo;
                    styleprofitmargin.CellType = GridCellTypeName.TextBox;
                    // The markup column is shaded light gray to set it apart from the computed
                    // columns.
                    styleprofitmargin.BackColor = Color.LightGray;
                    styleprofitmargin.HorizontalAlignment = GridHorizontalAlignment.Right;
                }

                if (!grd.GridBoundColumns.Contains("total_list_price"))
                {
                    GridBoundColumn col4 = new GridBoundColumn();
                    col4.MappingName = "total_list_price";
                    col4.HeaderText = @"List Price";
                    grd.GridBoundColumns.Add(col4);
                    GridStyleInfo stylewhite = grd.Binder.InternalColumns["total_list_price"].StyleInfo;
                    stylewhite.CellType = GridCellTypeName.TextBox;
                    stylewhite.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }
            }

            // Labour cost and total cost go after LOE and risk_mitigation in the cost grid, so its
            // columns run resource_type, LOE, risk_mitigation, labour_cost, total_cost.
            if (grd.Name.ToLower().Contains("grdlabourcost"))
            {
                if (!grd.GridBoundColumns.Contains("labour_cost"))
                {
                    GridBoundColumn col5 = new GridBoundColumn();
                    col5.MappingName = "labour_cost";
                    col5.HeaderText = @"Labor Cost";
                    grd.GridBoundColumns.Add(col5);
                    GridStyleInfo stylelaborcost = grd.Binder.InternalColumns["labour_cost"].StyleInfo;
                    stylelaborcost.CellType = GridCellTypeName.TextBox;
                    stylelaborcost.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }
            }

            if (grd.Name.ToLower().Contains("grdlabourcost"))
            {
                if (!grd.GridBoundColumns.Contains("total_cost"))
                {
                    GridBoundColumn col6 = new GridBoundColumn();
                    col6.MappingName = "total_cost";
                    col6.HeaderText = @"Costs";
                    grd.GridBoundColumns.Add(col6);
                    GridStyleInfo stylecost = grd.Binder.InternalColumns["total_cost"].StyleInfo;
                    stylecost.CellType = GridCellTypeName.TextBox;
                    stylecost.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }
            }
            // This grid shows only resource_type and the margin amount and percentage.
            if (grd.Name.ToLower().Contains("grdlaborprofitmargin"))
            {
                if (!grd.GridBoundColumns.Contains("profit_margin"))
                {
                    GridBoundColumn col7 = new GridBoundColumn();
                    col7.MappingName = "profit_margin";
                    col7.HeaderText = @"Margin $";
                    grd.GridBoundColumns.Add(col7);
                    GridStyleInfo stylewhite2 = grd.Binder.InternalColumns["profit_margin"].StyleInfo;
                    stylewhite2.CellType = GridCellTypeName.TextBox;
                    stylewhite2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                }

                if (!grd.GridBoundColumns.Contains("profit_margin_percentage"))
                {
                    GridBoundColumn col8 = new GridBoundColumn();
                    col8.MappingName = "profit_margin_percentage";
                    col8.HeaderText = @"Margin %";
                    grd.GridBoundColumns.Add(col8);
                    GridStyleInfo stylewhite3 = grd.Binder.InternalColumns["profit_margin_percentage"].StyleInfo;
                    stylewhite3.CellType = GridCellTypeName.TextBox;
                    stylewhite3.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                } 
            }
            // Builds the internal columns from GridBoundColumns, so the ColStyles lookups by
            // mapping name below can find the columns just added.
            grd.Binder.InitializeColumns();

            // Each grid gets its own width handler, chosen by the same name matching. The profit
            // margin grid's handler is attached here but defined elsewhere.
            if (grd.Name.ToLower().Contains("grdlabourcost"))
            {
                grd.Model.QueryColWidth -= new GridRowColSizeEventHandler(GetLaborCostColWidth);
                grd.Model.QueryColWidth += new GridRowColSizeEventHandler(GetLaborCostColWidth);
            }
            else if (grd.Name.ToLower().Contains("grdlaborlistprice"))
            {
                grd.Model.QueryColWidth -= new GridRowColSizeEventHandler(GetLaborListPriceColWidth);
                grd.Model.QueryColWidth += new GridRowColSizeEventHandler(GetLaborListPriceColWidth);
            }
            else if (grd.Name.ToLower().Contains("grdlaborprofitmargin"))
            {
                grd.Model.QueryColWidth -= new GridRowColSizeEventHandler(GetLaborProftMarginColWidth);
                grd.Model.QueryColWidth += new GridRowColSizeEventHandler(GetLaborProftMarginColWidth);
            }

            // With the read-only settings below, risk_mitigation in the labour cost grid is the
            // only labour column a user can edit. Every column in the list price and profit margin
            // grids is read-only.
            grd.Model.ColStyles["resource_type"].ReadOnly = true;

            if (grd.Name.ToLower().Contains("grdlaborlistprice"))
            {
                // Right-to-left is set again at model level for labour_rate and total_list_price,
                // because labour_rate got no RightToLeft setting when it was added.
                grd.Model.ColStyles["labour_rate"].RightToLeft = System.Windows.Forms.RightToLeft.Yes;
                grd.Model.ColStyles["total_list_price"].RightToLeft = System.Windows.Forms.RightToLeft.Yes;

                grd.Model.ColStyles["labour_rate"].ReadOnly = true;
                grd.Model.ColStyles["markuppercentage"].ReadOnly = true;
                grd.Model.ColStyles["total_list_price"].ReadOnly = true;
            }
            else
                if (grd.Name.ToLower().Contains("grdlabourcost"))
                {
                    grd.Model.ColStyles["LOE"].ReadOnly = true;
                    grd.Model.ColStyles["labour_cost"].ReadOnly = true;
                    grd.Model.ColStyles["total_cost"].ReadOnly = true;
                }
                else if (grd.Name.ToLower().Contains("grdlaborprofitmargin"))
                {
                    grd.Model.ColStyles["profit_margin"].ReadOnly = true;
                    grd.Model.ColStyles["profit_margin_percentage"].ReadOnly = true;
                }
        }

        /// <summary>
        /// Handles column indexes above 0 only, so column 0 keeps its own width. Width = (client
        /// width − column 0 width) / ColCount, using integer division, and the last column gets 36
        /// more. Example: width 700, column 0 is 40, 5 columns gives 660 / 5 = 132 for each, with
        /// column 5 at 168. Setting Handled makes the grid use this size instead of its stored
        /// width.
        /// </summary>
        private void GetLaborCostColWidth(object sender, GridRowColSizeEventArgs e)
        {
            if (proportionalCellSizing == true)
            {
                if (e.Index > 0)
                {
                    // ColCount is read on every query, so the widths change when columns are added
                    // or the control is resized.
                    e.Size = (grdLabourCost.ClientRectangle.Width - grdLabourCost.Model.ColWidths[0]) / grdLabourCost.Model.ColCount;

                    //mandatory resize alocation
                    if (grdLabourCost.Model.ColCount == e.Index)
                        e.Size = e.Size + 36;

                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// Uses the same base width as the labour cost grid, then applies fixed offsets: column 1
        /// −22, column 2 +3, column 3 +25, and the last column +29. Because of the else-if order, a
        /// last column numbered 3 or less gets only its index offset. Example: width 600, column 0
        /// is 20, 4 columns gives a base of 145, so the widths are 123, 148, 170 and 174.
        /// </summary>
        private void GetLaborListPriceColWidth(object sender, GridRowColSizeEventArgs e)
        {
            if (proportionalCellSizing == true)
            {
                if (e.Index > 0)
                {
                    e.Size = (grdLaborListPrice.ClientRectangle.Width - grdLaborListPrice.Model.ColWidths[0]) / grdLaborListPrice.Model.ColCount;

                    //mandatory resize alocation
                    if (e.Index == 1)
                        e.Size = e.Size - 22;
                    else if (e.Index == 2)
                        e.Size = e.Size + 3;
                    else if (e.Index == 3)
                        e.Size = e.Size + 25;
                    else if (grdLaborListPrice.Model.ColCount == e.Index)
                        e.Size = e.Size + 29;

                    // Without Handled, the grid would ignore e.Size and keep its stored width for
                    // the column.
                    e.Handled = true;
                }
            }
        }

        #endregion

    }
}
