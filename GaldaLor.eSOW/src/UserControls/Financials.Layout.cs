/*
 * The rest of the Financials tab: its layout (cost of delivery, list price and profit margin
 * sections above the risk mitigation switch, the itemised expenses and the totals), the risk
 * mitigation switch, the expense totals, the status bar figures, the labour cost graph and its
 * context help.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Chart;
using Syncfusion.Windows.Forms.Grid;

namespace GaldaLor.eSOW.UserControls
{
    public partial class Financials : System.Windows.Forms.UserControl
    {
        #region Risk mitigation, expenses and status bar
        /// <summary>
        /// Risk hours (labour grid) and expense risks count only while risk mitigation is on. Its
        /// boxes are enabled accordingly and every total is worked out again.
        /// </summary>
        private void EnableDisableRiskMitigation(bool blnEnable, bool blnCostCalculationRequired)
        {
            txtRiskTravelExpDelCost.Enabled = blnEnable;
            txtRiskOtherExpDelCost.Enabled = blnEnable;
            if (grdLabourCost.Binder.InternalColumns["risk_mitigation"] != null)
            {
                grdLabourCost.Model.ColStyles["risk_mitigation"].ReadOnly = !blnEnable;
            }
            // The travel and other risk texts go back through their setters before
            // SetProjectCostPriceMargin runs, so the expense figures are refreshed ahead of the
            // project-wide call, which is given the new switch state.
            SetTravelExpenseDelCost(txtRiskTravelExpDelCost.Text.Trim());
            SetOtherExpenseDelCost(txtRiskOtherExpDelCost.Text.Trim());
            SetProjectCostPriceMargin(blnEnable, true);
        }

        private void chkEnableRiskMitigation_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // While openFormFlagForSupressTextChangedEvent is set, a change of the check box
                // does nothing here. Any exception is logged and not rethrown, so a failed
                // recalculation leaves the controls as they were.
                if (!openFormFlagForSupressTextChangedEvent)
                {
                    EnableDisableRiskMitigation(chkEnableRiskMitigation.Checked, true);
                }
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// The itemised expenses' total (column colIndex of the expense grid) becomes the other
        /// expenses' cost of delivery.
        /// </summary>
        private void SetProjectTotalExpenses(int colIndex)
        {
            // The loop runs from row 1 to RowCount and skips row 0. Empty, DBNull or non-numeric
            // cells fail TryParse and add nothing, so cells of "10", "" and "2.5" total 12.5.
            double total = 0;
            for (int row = 1; row <= grdExpense.Model.RowCount; row++)
            {
                double cost;
                if (double.TryParse(Convert.ToString(grdExpense[row, colIndex].CellValue), out cost))
                {
                    total += cost;
                }
            }
            // Commas in the formatted text are removed before it goes into the box. Setting Text
            // raises the txtCostOtherExpDelCost TextChanged handler wired in InitializeComponent.
            txtCostOtherExpDelCost.Text = _manager.Financial_Manager.GetFormattedValue(total, false).Replace(",", "");
        }

        /// <summary>
        /// A click on the Remove column deletes that expense.
        /// </summary>
        private void grdExpense_CellClick(object sender, GridCellClickEventArgs e)
        {
            try
            {
                // Column 1 holds the expense id. Row 0 and clicks outside the data rows are
                // ignored, and a row whose id is null or DBNull is not deleted.
                if (e.ColIndex == 1 && e.RowIndex > 0 && e.RowIndex <= grdExpense.Model.RowCount)
                {
                    object id = grdExpense[e.RowIndex, 1].CellValue;
                    if (!(id is DBNull) && id != null)
                    {
                        _manager.Financial_Manager.DeleteExpense(Convert.ToInt32(id));
                        // The total is worked out again from column 6 right after the delete.
                        SetProjectTotalExpenses(6);
                    }
                }
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// The result is null when no parent form named MainForm is found. Both status bar setters
        /// check for that and then skip the update.
        /// </summary>
        private MainForm FindMainForm()
        {
            return (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
        }

        private void SetStatusBarTotalCosts()
        {
            MainForm mainForm = FindMainForm();
            if (mainForm != null)
            {
                // The label's text is copied as shown, only trimmed and not parsed again.
                mainForm.ProjectCost = lblTotalDeliveryCost.Text.Trim();
            }
        }

        private void SetStatusBarTotalPrice()
        {
            MainForm mainForm = FindMainForm();
            if (mainForm != null)
            {
                mainForm.ProjectEstimatePrice = lblAntNetQuotePriceAmount.Text.Trim();
            }
        }
        #endregion

        #region Graph
        /// <summary>
        /// Shows labour cost and list price per resource type in a popup under the graph button.
        /// </summary>
        public void ShowLabourCostsGraph()
        {
            try
            {
                // Clearing the series first stops repeated clicks from stacking extra series on
                // the chart.
                chartListPrice.Series.Clear();
                ChartSeries cost = new ChartSeries("Labor Cost", ChartSeriesType.Column);
                ChartSeries price = new ChartSeries("List Price", ChartSeriesType.Column);
                DataTable labour = _manager.Financial_Manager.FinancialInfo.projectlabourcost;
                foreach (DataRow row in labour.Rows)
                {
                    string resource = labour.Columns.Contains("resource_type") ? Convert.ToString(row["resource_type"]) : Convert.ToString(row["resource_type_id"]);
                    cost.Points.Add(new ChartPoint(resource, labour.Columns.Contains("total_cost") ? ToDouble(row["total_cost"]) : 0));
                    price.Points.Add(new ChartPoint(resource, labour.Columns.Contains("total_list_price") ? ToDouble(row["total_list_price"]) : 0));
                }
                chartListPrice.Series.Add(cost);
                chartListPrice.Series.Add(price);
                // The point (0, Height) relative to the button is its bottom-left corner.
                // Converted to screen coordinates, it puts the popup just under the button.
                popup.ShowPopup(btnGraph.PointToScreen(new Point(0, btnGraph.Height)));
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }
        }

        private static double ToDouble(object value)
        {
            double result;
            // For example, "12.5" gives 12.5, while DBNull (converted to "") and "abc" both give
            // 0.
            return double.TryParse(Convert.ToString(value), out result) ? result : 0;
        }

        public void CloseGraphPopup()
        {
            // The popup is hidden only when it is showing, so calling this while it is closed does
            // nothing.
            if (popup.IsShowing)
            {
                popup.HidePopup();
            }
        }
        #endregion

        #region Layout and help
        /// <summary>
        /// Below the size the sections need, the tab scrolls.
        /// </summary>
        private void SetUpUi()
        {
            this.AutoScroll = true;
            // The width is always 980. The height is 760 when the primary screen is taller than
            // 864 pixels, otherwise 620. A 1080-pixel screen gets 760, a 768-pixel screen gets
            // 620. Scroll bars appear when the control is smaller than this.
            this.AutoScrollMinSize = new Size(980, Screen.PrimaryScreen.Bounds.Height > 864 ? 760 : 620);
        }

        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.financial_infoDataTable dtHelp)
        {
            if (SESHelpProvider != null && dtHelp != null)
            {
                foreach (HelpContext.financial_infoRow row in dtHelp.Rows)
                {
                    // An empty control name attaches the help to the whole Financials control.
                    // Otherwise all descendants are searched by name and the first match is used.
                    // Rows naming no existing control are skipped.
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

        protected override void Dispose(bool disposing)
        {
            // components is disposed only on an explicit Dispose. The base call then handles the
            // child controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// A label showing a figure (right aligned, starting at 0).
        /// </summary>
        private static Label Figure(string name)
        {
            return new Label { Name = name, Text = "0", AutoSize = false, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleRight };
        }

        private static Label Caption(string name, string text)
        {
            return new Label { Name = name, Text = text, AutoSize = false, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleLeft };
        }

        private static TextBox Amount(string name)
        {
            return new TextBox { Name = name, Text = "0", Dock = DockStyle.Fill, TextAlign = HorizontalAlignment.Right };
        }

        private static GridDataBoundGrid Grid(string name)
        {
            return new GridDataBoundGrid { Name = name, Dock = DockStyle.Fill, EnableAddNew = false };
        }

        /// <summary>
        /// A group box holding one table row of controls.
        /// </summary>
        private static GroupBox Line(GroupBox box, params Control[] controls)
        {
            // Each control gets an equal percentage column, so three controls get 33.3% each. The
            // box is docked to fill the cell it is placed in.
            TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = controls.Length, RowCount = 1 };
            foreach (Control control in controls)
            {
                table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F / controls.Length));
                table.Controls.Add(control);
            }
            box.Controls.Add(table);
            box.Dock = DockStyle.Fill;
            return box;
        }

        /// <summary>
        /// A table of rows of controls, in a container.
        /// </summary>
        private static Control Rows(Control container, int columns, params Control[] controls)
        {
            // Controls fill left to right and wrap every columns cells. With four columns, panel1
            // gets a header row (a blank label, Cost, Risk, Total) followed by the travel row and
            // the other row. RowCount is not set, so rows are added as needed.
            TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = columns, AutoScroll = true };
            for (int i = 0; i < columns; i++)
            {
                table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F / columns));
            }
            table.Controls.AddRange(controls);
            container.Controls.Add(table);
            container.Dock = DockStyle.Fill;
            return container;
        }

        /// <summary>
        /// A section: a grid above its labelled figures.
        /// </summary>
        private static TableLayoutPanel Section(TableLayoutPanel section, Control grid, params Control[] below)
        {
            section.Dock = DockStyle.Fill;
            section.ColumnCount = 1;
            section.RowCount = 1 + below.Length;
            // The first control takes all the height left over. Each control below gets a fixed
            // height: 70 if it is a Panel, 42 otherwise. panel1, panel4 and panel8 get 70, while
            // group boxes, including grpOtherCosts, get 42.
            section.RowStyles.Add(new RowStyle(SizeType.Percent, 100));
            section.Controls.Add(grid);
            foreach (Control control in below)
            {
                section.RowStyles.Add(new RowStyle(SizeType.Absolute, control is Panel ? 70 : 42));
                section.Controls.Add(control);
            }
            return section;
        }

        /// <summary>
        /// The control tree is built bottom-up from the helpers. The three sections sit side by
        /// side in equal columns. Below them come the risk check box and graph button, then the
        /// expense grid (the only grid that allows new rows), then the totals in four 25% columns.
        /// The outer table gives each of these four rows 25% of the height. Handlers are wired only
        /// after every control exists. btnGraph starts disabled. The chart lives in a 420 by 280
        /// popup.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.grdLabourCost = Grid("grdLabourCost");
            this.grdLaborListPrice = Grid("grdLaborListPrice");
            this.grdLaborProfitMargin = Grid("grdLaborProfitMargin");
            this.grdExpense = Grid("grdExpense");
            this.grdExpense.EnableAddNew = true;

            // Cost of delivery: labour, other costs (travel and other expenses with their risk).
            this.lblTotalLabourCostDisp = Caption("lblTotalLabourCostDisp", "Total Labor Cost");
            this.lblTotalLaborCost = Figure("lblTotalLaborCost");
            this.lblCostOC = Caption("lblCostOC", "Cost");
            this.lblRiskOC = Caption("lblRiskOC", "Risk");
            this.lblTotalCostsOC = Caption("lblTotalCostsOC", "Total");
            this.lblTravelExpDelCost = Caption("lblTravelExpDelCost", "Travel Expense");
            this.txtCostTravelExpDelCost = Amount("txtCostTravelExpDelCost");
            this.txtRiskTravelExpDelCost = Amount("txtRiskTravelExpDelCost");
            this.lblTotCostTravelExpDelCost = Figure("lblTotCostTravelExpDelCost");
            this.lblOtherExpDelCost = Caption("lblOtherExpDelCost", "Other Expense");
            this.txtCostOtherExpDelCost = Amount("txtCostOtherExpDelCost");
            this.txtRiskOtherExpDelCost = Amount("txtRiskOtherExpDelCost");
            this.lblTotCostOtherExpDelCost = Figure("lblTotCostOtherExpDelCost");
            this.lblSubTotalOtherLaborCost = Caption("lblSubTotalOtherLaborCost", "Sub Total Other Costs");
            this.lblSubTotalOtherLaborCostDisp = Figure("lblSubTotalOtherLaborCostDisp");
            this.grpLabor = (GroupBox)Rows(new GroupBox { Name = "grpLabor", Text = "Labor" }, 1, this.grdLabourCost);
            this.groupBox1 = Line(new GroupBox { Name = "groupBox1" }, this.lblTotalLabourCostDisp, this.lblTotalLaborCost);
            this.panel1 = (Panel)Rows(new Panel { Name = "panel1" }, 4, new Label(), this.lblCostOC, this.lblRiskOC, this.lblTotalCostsOC,
                this.lblTravelExpDelCost, this.txtCostTravelExpDelCost, this.txtRiskTravelExpDelCost, this.lblTotCostTravelExpDelCost,
                this.lblOtherExpDelCost, this.txtCostOtherExpDelCost, this.txtRiskOtherExpDelCost, this.lblTotCostOtherExpDelCost);
            this.grpOtherCosts = (GroupBox)Rows(new GroupBox { Name = "grpOtherCosts", Text = "Other Costs" }, 1, this.panel1);
            this.groupBox5 = Line(new GroupBox { Name = "groupBox5" }, this.lblSubTotalOtherLaborCost, this.lblSubTotalOtherLaborCostDisp);
            this.tblRow1Col1 = Section(new TableLayoutPanel { Name = "tblRow1Col1" }, this.grpLabor, this.groupBox1, this.grpOtherCosts, this.groupBox5);
            this.grpCostOfDelivery = (GroupBox)Rows(new GroupBox { Name = "grpCostOfDelivery", Text = "Cost of Delivery" }, 1, this.tblRow1Col1);

            // List price: labour list price, expense margins, non-labour subtotal, engagement total.
            this.label6 = Caption("label6", "Total Labor List Price");
            this.lblTotalLaborListPrice = Figure("lblTotalLaborListPrice");
            this.label9 = Caption("label9", "Margin %");
            this.label22 = Caption("label22", "List Price");
            this.lblTravelExpenseListPrice = Caption("lblTravelExpenseListPrice", "Travel Expense");
            this.txtTravelExpenseListPrice = Amount("txtTravelExpenseListPrice");
            this.lblTravelExpenseListPriceDisp = Figure("lblTravelExpenseListPriceDisp");
            this.lblOtherExpenseListPrice = Caption("lblOtherExpenseListPrice", "Other Expense");
            this.txtOtherExpenseListPrice = Amount("txtOtherExpenseListPrice");
            this.lblOtherExpenseListPriceDisp = Figure("lblOtherExpenseListPriceDisp");
            this.lblSubTotalNonLabor = Caption("lblSubTotalNonLabor", "Sub Total Non-Labor");
            this.lblSubTotalNonLaborAmountDisp = Figure("lblSubTotalNonLaborAmountDisp");
            this.lblSubTotalNonLaborRiskDisp = Figure("lblSubTotalNonLaborRiskDisp");
            this.lblTotalEngagement = Caption("lblTotalEngagement", "Total Engagement");
            this.lblTotalEngagementDisp = Figure("lblTotalEngagementDisp");
            this.grpLaborListPrice = (GroupBox)Rows(new GroupBox { Name = "grpLaborListPrice", Text = "Labor" }, 1, this.grdLaborListPrice);
            this.groupBox6 = Line(new GroupBox { Name = "groupBox6" }, this.label6, this.lblTotalLaborListPrice);
            this.panel4 = (Panel)Rows(new Panel { Name = "panel4" }, 3, new Label(), this.label9, this.label22,
                this.lblTravelExpenseListPrice, this.txtTravelExpenseListPrice, this.lblTravelExpenseListPriceDisp,
                this.lblOtherExpenseListPrice, this.txtOtherExpenseListPrice, this.lblOtherExpenseListPriceDisp);
            this.groupBox2 = Line(new GroupBox { Name = "groupBox2" }, this.lblSubTotalNonLabor, this.lblSubTotalNonLaborAmountDisp, this.lblSubTotalNonLaborRiskDisp);
            this.groupBox3 = Line(new GroupBox { Name = "groupBox3" }, this.lblTotalEngagement, this.lblTotalEngagementDisp);
            this.tblRow1Col2 = Section(new TableLayoutPanel { Name = "tblRow1Col2" }, this.grpLaborListPrice, this.groupBox6, this.panel4, this.groupBox2, this.groupBox3);
            this.grpListPrice = (GroupBox)Rows(new GroupBox { Name = "grpListPrice", Text = "List Price" }, 1, this.tblRow1Col2);

            // Profit margin: labour margin, expense margins, other subtotal, total margin.
            this.label8 = Caption("label8", "Total Labor Margin");
            this.lblTotalMarginAmt = Figure("lblTotalMarginAmt");
            this.lblTotalMarginPercentage = Figure("lblTotalMarginPercentage");
            this.label27 = Caption("label27", "Travel Expense");
            this.lblTravelExpenseProfitMarginAmount = Figure("lblTravelExpenseProfitMarginAmount");
            this.lblTravelExpenseProfitMarginPercentage = Figure("lblTravelExpenseProfitMarginPercentage");
            this.label28 = Caption("label28", "Other Expense");
            this.lblOtherExpenseProfitMarginAmount = Figure("lblOtherExpenseProfitMarginAmount");
            this.lblOtherExpenseProfitMarginPercentage = Figure("lblOtherExpenseProfitMarginPercentage");
            this.lblSubTotalOtherPF = Caption("lblSubTotalOtherPF", "Sub Total Other");
            this.lblSubTotalOtherPFAmount = Figure("lblSubTotalOtherPFAmount");
            this.lblSubTotalOtherPFPercentage = Figure("lblSubTotalOtherPFPercentage");
            this.lblTotalPM = Caption("lblTotalPM", "Total Profit Margin");
            this.lblTotalPMAmount = Figure("lblTotalPMAmount");
            this.lblTotalPMPercentage = Figure("lblTotalPMPercentage");
            this.grpLaborProfitMargin = (GroupBox)Rows(new GroupBox { Name = "grpLaborProfitMargin", Text = "Labor" }, 1, this.grdLaborProfitMargin);
            this.groupBox4 = Line(new GroupBox { Name = "groupBox4" }, this.label8, this.lblTotalMarginAmt, this.lblTotalMarginPercentage);
            this.panel8 = (Panel)Rows(new Panel { Name = "panel8" }, 3, this.label27, this.lblTravelExpenseProfitMarginAmount, this.lblTravelExpenseProfitMarginPercentage,
                this.label28, this.lblOtherExpenseProfitMarginAmount, this.lblOtherExpenseProfitMarginPercentage);
            this.groupBox8 = Line(new GroupBox { Name = "groupBox8" }, this.lblSubTotalOtherPF, this.lblSubTotalOtherPFAmount, this.lblSubTotalOtherPFPercentage);
            this.groupBox9 = Line(new GroupBox { Name = "groupBox9" }, this.lblTotalPM, this.lblTotalPMAmount, this.lblTotalPMPercentage);
            this.tblRow1Col3 = Section(new TableLayoutPanel { Name = "tblRow1Col3" }, this.grpLaborProfitMargin, this.groupBox4, this.panel8, this.groupBox8, this.groupBox9);
            this.grpProfitMargin = (GroupBox)Rows(new GroupBox { Name = "grpProfitMargin", Text = "Profit Margin" }, 1, this.tblRow1Col3);

            // Risk mitigation and the graph.
            this.chkEnableRiskMitigation = new CheckBox { Name = "chkEnableRiskMitigation", Text = "Enable Risk Mitigation", AutoSize = true };
            this.btnGraph = new Button { Name = "btnGraph", Text = "Graph", Enabled = false, AutoSize = true };
            this.panel2 = new FlowLayoutPanel { Name = "panel2", Dock = DockStyle.Fill };
            this.panel2.Controls.AddRange(new Control[] { this.chkEnableRiskMitigation, this.btnGraph });

            // Itemised expenses.
            this.groupBox12 = (GroupBox)Rows(new GroupBox { Name = "groupBox12", Text = "Expenses" }, 1, this.grdExpense);

            // Totals.
            this.label5 = Caption("label5", "Total Delivery Cost");
            this.lblTotalDeliveryCost = Figure("lblTotalDeliveryCost");
            this.lblTotalQuoteListPrice = Caption("lblTotalQuoteListPrice", "Total Quote List Price");
            this.lblTotalQuoteListPriceDisp = Figure("lblTotalQuoteListPriceDisp");
            this.lblListPriceMargin = Caption("lblListPriceMargin", "List Price Margin");
            this.lblListPriceMarginAmount = Figure("lblListPriceMarginAmount");
            this.lblListPriceMarginPercentage = Figure("lblListPriceMarginPercentage");
            this.lblAntSalesDiscount = Caption("lblAntSalesDiscount", "Anticipated Sales Discount %");
            this.txtAntSalesDiscount = Amount("txtAntSalesDiscount");
            this.label1 = Caption("label1", "");
            this.lblAntNetQuotePrice = Caption("lblAntNetQuotePrice", "Anticipated Net Quote Price");
            this.lblAntNetQuotePriceAmount = Figure("lblAntNetQuotePriceAmount");
            this.label2 = Caption("label2", "");
            this.lblAntNetQuoteMargin = Caption("lblAntNetQuoteMargin", "Anticipated Net Quote Margin");
            this.lblAntNetQuoteMarginAmount = Figure("lblAntNetQuoteMarginAmount");
            this.lblAntNetQuoteMarginPercentage = Figure("lblAntNetQuoteMarginPercentage");
            this.label3 = Caption("label3", "");
            this.groupBox7 = Line(new GroupBox { Name = "groupBox7" }, this.label5, this.lblTotalDeliveryCost);
            this.groupBox10 = Line(new GroupBox { Name = "groupBox10" }, this.lblTotalQuoteListPrice, this.lblTotalQuoteListPriceDisp);
            this.groupBox11 = Line(new GroupBox { Name = "groupBox11" }, this.lblListPriceMargin, this.lblListPriceMarginAmount, this.lblListPriceMarginPercentage);
            this.panel3 = (Panel)Rows(new Panel { Name = "panel3" }, 3, this.lblAntSalesDiscount, this.txtAntSalesDiscount, this.label1,
                this.lblAntNetQuotePrice, this.lblAntNetQuotePriceAmount, this.label2,
                this.lblAntNetQuoteMargin, this.lblAntNetQuoteMarginAmount, this.lblAntNetQuoteMarginPercentage);
            this.groupBox13 = (GroupBox)Rows(new GroupBox { Name = "groupBox13", Text = "Anticipated Net Quote" }, 1, this.panel3);
            this.tblLayoutTotalSection = new TableLayoutPanel { Name = "tblLayoutTotalSection", Dock = DockStyle.Fill, ColumnCount = 4 };
            for (int i = 0; i < 4; i++)
            {
                this.tblLayoutTotalSection.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25));
            }
            this.tblLayoutTotalSection.Controls.AddRange(new Control[] { this.groupBox7, this.groupBox10, this.groupBox11, this.groupBox13 });

            // The tab: the three sections, risk mitigation, expenses, totals.
            TableLayoutPanel sections = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 3 };
            for (int i = 0; i < 3; i++)
            {
                sections.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 33.3F));
            }
            sections.Controls.AddRange(new Control[] { this.grpCostOfDelivery, this.grpListPrice, this.grpProfitMargin });
            this.tblLayoutPnlFinancial = new TableLayoutPanel { Name = "tblLayoutPnlFinancial", Dock = DockStyle.Fill, ColumnCount = 1, RowCount = 4 };
            for (int i = 0; i < 4; i++)
            {
                this.tblLayoutPnlFinancial.RowStyles.Add(new RowStyle(SizeType.Percent, 25));
            }
            this.tblLayoutPnlFinancial.Controls.Add(sections, 0, 0);
            this.tblLayoutPnlFinancial.Controls.Add(this.panel2, 0, 1);
            this.tblLayoutPnlFinancial.Controls.Add(this.groupBox12, 0, 2);
            this.tblLayoutPnlFinancial.Controls.Add(this.tblLayoutTotalSection, 0, 3);

            // The labour cost graph, shown in a popup.
            this.chartListPrice = new ChartControl { Name = "chartListPrice", Dock = DockStyle.Fill, Title = "Labor Cost and List Price" };
            this.popup = new PopupControlContainer { Name = "popup", Size = new Size(420, 280) };
            this.popup.Controls.Add(this.chartListPrice);

            this.grdLabourCost.CurrentCellChanged += new EventHandler(this.grdLabourCost_CurrentCellChanged);
            this.grdExpense.CurrentCellChanged += new EventHandler(this.grdExpense_CurrentCellChanged);
            this.grdExpense.CellClick += new GridCellClickEventHandler(this.grdExpense_CellClick);
            this.txtCostTravelExpDelCost.TextChanged += new EventHandler(this.txtCostTravelExpDelCost_TextChanged);
            this.txtRiskTravelExpDelCost.TextChanged += new EventHandler(this.txtRiskTravelExpDelCost_TextChanged);
            this.txtCostOtherExpDelCost.TextChanged += new EventHandler(this.txtCostOtherExpDelCost_TextChanged);
            this.txtRiskOtherExpDelCost.TextChanged += new EventHandler(this.txtRiskOtherExpDelCost_TextChanged);
            this.txtTravelExpenseListPrice.TextChanged += new EventHandler(this.txtTravelExpenseListPrice_TextChanged);
            this.txtOtherExpenseListPrice.TextChanged += new EventHandler(this.txtOtherExpenseListPrice_TextChanged);
            this.txtAntSalesDiscount.TextChanged += new EventHandler(this.txtAntSalesDiscount_TextChanged);
            this.chkEnableRiskMitigation.CheckedChanged += new EventHandler(this.chkEnableRiskMitigation_CheckedChanged);
            this.btnGraph.Click += (s, e) => ShowLabourCostsGraph();

            this.Controls.Add(this.tblLayoutPnlFinancial);
            this.Name = "Financials";
            this.Size = new Size(1000, 620);
            this.Load += new EventHandler(this.ucFinancials_Load);
        }
        #endregion
    }
}
