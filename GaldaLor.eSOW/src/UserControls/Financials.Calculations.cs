/*
 * Recalculates the pricing figures on this screen whenever a labour grid cell, an expense text box
 * or the sales-discount box changes, and writes every result back into labels as formatted text.
 * Per-row labour cost and list price feed a per-row margin, and their column sums fill the labour
 * total labels. Expense cost and risk boxes produce delivery costs, then list prices, then margins
 * and expense subtotals. SetEachSectionTotalAmount then adds labour and expense subtotals into
 * delivery cost, engagement list price, net quote after discount and the margins, and refreshes
 * the status bar. The labels are the shared state, because each step parses the text an earlier
 * step wrote, so the calls must run in the order these methods invoke each other.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using Syncfusion.Drawing;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using System.Collections.Generic;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.ControlLibrary;

namespace GaldaLor.eSOW.UserControls
{
    public partial class Financials : UserControl
    {
        #region Edit Mode of Basic Info Tab
        /// <summary>
        /// QueryColWidth handler for grdLaborProfitMargin. With proportional sizing on, every
        /// column after column 0 gets an equal share of the width left after column 0, divided by
        /// ColCount, and columns 1 and 2 get 12 extra pixels and column 3 gets 8. For example, a
        /// client width of 600, a column 0 width of 40 and a ColCount of 4 give 560 / 4 = 140, so
        /// columns 1 and 2 are 152 and column 3 is 148. Setting Handled makes the grid use e.Size
        /// instead of its stored width.
        /// </summary>
        private void GetLaborProftMarginColWidth(object sender, GridRowColSizeEventArgs e)
        {
            if (proportionalCellSizing && e.Index > 0)
            {
                e.Size = (int)((grdLaborProfitMargin.ClientRectangle.Width - grdLaborProfitMargin.Model.ColWidths[0]) / (float)grdLaborProfitMargin.Model.ColCount);
                if (e.Index == 1)
                {
                    e.Size = e.Size + 12;
                }
                else if (e.Index == 2)
                {
                    e.Size = e.Size + 12;
                }
                else if (e.Index == 3)
                {
                    e.Size = e.Size + 8;
                }
                e.Handled = true;
            }
        }

        /// <summary>
        /// Any change of the current labour cell recalculates using the risk checkbox state,
        /// without recomputing the stored per-resource records. Exceptions, including the wrapped
        /// one from SetProjectCostPriceMargin, are written to the log and not rethrown.
        /// </summary>
        private void grdLabourCost_CurrentCellChanged(object sender, EventArgs e)
        {
            try
            {
                    SetProjectCostPriceMargin(chkEnableRiskMitigation.Checked, false);
            }
            catch (Exception ex)
            {
                common.WriteExceptionLog(ex);
            }
        }

        /// <summary>
        /// Runs in one of two modes. While the current labour cell is being edited, only that row
        /// is recomputed from the grids, with the editor's live value as the risk argument, and
        /// then the three totals are summed over all rows. Otherwise each grid row's record in
        /// projectlabourcost is found by resource type. When blnCalEachResourceCostAgain is set,
        /// that record is recomputed, and the totals are accumulated from the grid cells. Both
        /// modes end with the overall margin percentage and the section-total cascade, and any
        /// failure is rethrown wrapped in a general Exception.
        /// </summary>
        private void SetProjectCostPriceMargin(bool blnRiskMitigation, bool blnCalEachResourceCostAgain)
        {
            bool blEditingCell = grdLabourCost.CurrentCell.IsEditing;
            // The totals start at "0" because the loops below add each row by parsing the label's
            // current text.
            lblTotalLaborCost.Text = "0";
            lblTotalLaborListPrice.Text = "0";
            lblTotalMarginAmt.Text = "0";
            lblTotalMarginPercentage.Text = "0";
            try
            {
                if (blEditingCell)
                {
                    // Value currently in the cell editor. It is passed to the manager as the row's
                    // risk argument, in the same position the record path uses for
                    // risk_mitigation.
                    Object obj = grdLabourCost.CurrentCell.Renderer.ControlValue;
                    int intRow = grdLabourCost.CurrentCell.RowIndex;
                    // An empty editor value counts as no risk, so 0 is passed. The effort comes
                    // from column 2, the cost rate from cost column 4 and the price rate from
                    // list-price column 2, matching LOE, labour_cost and labour_rate in the record
                    // path below.
                    if (obj == null || obj.ToString() == "")
                    {
                        //Project Cost Calculation
                        grdLabourCost[intRow, 5].CellValue=_manager.Financial_Manager.ProjectTotalCosts(Convert.ToDouble(grdLabourCost[intRow, 2].CellValue),0, Convert.ToDouble(grdLabourCost[intRow, 4].CellValue));

                        //Project ListPrice Calculation
                        grdLaborListPrice[intRow, 4].CellValue = _manager.Financial_Manager.ProjectTotalListPrice(Convert.ToDouble(grdLabourCost[intRow, 2].CellValue), 0, Convert.ToDouble(grdLaborListPrice[intRow, 2].CellValue));

                    }
                    else
                    {
                        // With the checkbox off, the typed value is replaced by 0, so the row is
                        // priced without risk. Text that is not an integer makes Convert.ToInt32
                        // throw, which ends in the wrapped exception below.
                        if(!blnRiskMitigation)
                        {
                            obj = 0;
                        }
                        //Project Cost Calculation
                        grdLabourCost[intRow, 5].CellValue=_manager.Financial_Manager.ProjectTotalCosts(Convert.ToDouble(grdLabourCost[intRow, 2].CellValue),Convert.ToInt32(obj), Convert.ToDouble(grdLabourCost[intRow, 4].CellValue));

                        //Project ListPrice Calculation
                        grdLaborListPrice[intRow, 4].CellValue = _manager.Financial_Manager.ProjectTotalListPrice(Convert.ToDouble(grdLabourCost[intRow, 2].CellValue), Convert.ToInt32(obj), Convert.ToDouble(grdLaborListPrice[intRow,2].CellValue));

                    }
                    //Profit Margin Calculation
                    if (grdLabourCost[intRow, 5].CellValue.ToString() != "" && grdLaborListPrice[intRow, 4].CellValue.ToString() != "")
                    {
                        // The row margin is list price minus cost, stored as text in margin column
                        // 2. For example, a list price of 1200 and a cost of 900 give 300.
                        grdLaborProfitMargin[intRow, 2].CellValue = Convert.ToString(Convert.ToDouble(grdLaborListPrice[intRow, 4].CellValue) - Convert.ToDouble(grdLabourCost[intRow, 5].CellValue));
                    }

                    if (grdLaborListPrice[intRow, 4].CellValue.ToString() != "" && grdLaborProfitMargin[intRow, 2].CellValue.ToString() != "")
                    {
                        // The manager derives the row's margin percentage from its list price and
                        // margin amount, and the result goes into margin column 3.
                        grdLaborProfitMargin[intRow, 3].CellValue = _manager.Financial_Manager.CalculateMarginPercentage(Convert.ToDouble(grdLaborListPrice[intRow, 4].CellValue), Convert.ToDouble(grdLaborProfitMargin[intRow, 2].CellValue));
                    }

                    //Cost Total Calculation
                    for (int intIndex = 1; intIndex <= grdLabourCost.Model.RowStyles.Count; intIndex++)
                    {
                        lblTotalLaborCost.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalLaborCost.Text) + Convert.ToDouble(grdLabourCost[intIndex, 5].CellValue)),false);

                    }

                    //Quote List Price Total Calculation
                    for (int intIndex = 1; intIndex <= grdLaborListPrice.Model.RowStyles.Count; intIndex++)
                    {
                        lblTotalLaborListPrice.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalLaborListPrice.Text) + Convert.ToDouble(grdLaborListPrice[intIndex,4].CellValue)),false);


                    }

                    //Profit Margin Amount
                    for (int intIndex = 1; intIndex <= grdLaborProfitMargin.Model.RowStyles.Count; intIndex++)
                    {
                        lblTotalMarginAmt.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalMarginAmt.Text) + Convert.ToDouble(grdLaborProfitMargin[intIndex, 2].CellValue)),false);
                    }

                }
                else
                {
                    // BeginUpdate suspends grid painting while each row's record is looked up and
                    // possibly rewritten.
                    grdLabourCost.BeginUpdate();
                    try
                    {
                    int intRiskmitigation = 0;
                    for (int intIndex = 1; intIndex <= grdLabourCost.Model.RowCount; intIndex++)
                    {
                        // Finds the labour record whose resource_type equals the text in grid
                        // column 1. Single quotes are doubled so that a type containing an
                        // apostrophe does not break the DataTable.Select filter. Only the first
                        // match, dr[0], is used, and an empty result makes that index throw, which
                        // ends in the wrapped exception.
                        DataRow[] dr = _manager.Financial_Manager.FinancialInfo.projectlabourcost.Select("resource_type = '" + Convert.ToString(grdLabourCost[intIndex, 1].CellValue).Replace("'", "''") + "'");

                        dynamic blnCheck = chkEnableRiskMitigation.Checked;
                        if (blnCheck)
                        {
                            // In this mode the risk value comes from the record's risk_mitigation
                            // column, not from the grid.
                            intRiskmitigation = Convert.ToInt32(dr[0]["risk_mitigation"]);
                        }
                        else
                        {
                            intRiskmitigation = 0;
                        }
                        if (blnCalEachResourceCostAgain)
                        {
                            // Recalculation overwrites total_cost, total_list_price, profit_margin
                            // and profit_margin_percentage on the record, using the same manager
                            // formulas as the editing mode but with the record's own LOE,
                            // labour_cost and labour_rate.
                            dr[0]["total_cost"] = _manager.Financial_Manager.ProjectTotalCosts(Convert.ToDouble(dr[0]["LOE"]), intRiskmitigation, Convert.ToDouble(dr[0]["labour_cost"]));

                            dr[0]["total_list_price"] = _manager.Financial_Manager.ProjectTotalListPrice(Convert.ToDouble(dr[0]["LOE"]), intRiskmitigation, Convert.ToDouble(dr[0]["labour_rate"]));

                            if (dr[0]["total_cost"] != null && dr[0]["total_list_price"].ToString() != "")
                            {
                                // Same rule as the row path: margin equals list price minus cost.
                                dr[0]["profit_margin"] = Convert.ToDouble(dr[0]["total_list_price"]) - Convert.ToDouble(dr[0]["total_cost"]);
                            }

                            if (dr[0]["total_list_price"] != null && dr[0]["profit_margin"].ToString() != "")
                            {
                                dr[0]["profit_margin_percentage"] = _manager.Financial_Manager.CalculateMarginPercentage(Convert.ToDouble(dr[0]["total_list_price"]), Convert.ToDouble(dr[0]["profit_margin"]));
                            }
                        }

                        // AcceptChanges marks the table's rows as unchanged, so the recalculated
                        // values no longer count as pending modifications in the DataTable.
                        _manager.Financial_Manager.FinancialInfo.projectlabourcost.AcceptChanges();

                        //cost total
                        lblTotalLaborCost.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalLaborCost.Text) + (grdLabourCost[intIndex, 5].CellValue != (object)"" ? Convert.ToDouble(grdLabourCost[intIndex, 5].CellValue) : 0)),false);

                        //listprice total
                        lblTotalLaborListPrice.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalLaborListPrice.Text) + Convert.ToDouble(grdLaborListPrice[intIndex, 4].CellValue)),false) ;


                        //margin amt
                        lblTotalMarginAmt.Text = _manager.Financial_Manager.GetFormattedValue((Convert.ToDouble(lblTotalMarginAmt.Text) + Convert.ToDouble(grdLaborProfitMargin[intIndex, 2].CellValue)),false);
                    }
                    }
                    finally
                    {
                        grdLabourCost.EndUpdate();
                    }

                }
                // The overall labour margin percentage is taken from the summed list price and
                // margin labels. For example, a list price of 12000 and a margin of 3000 are
                // passed together to CalculateMarginPercentage.
                if (lblTotalLaborListPrice.Text != "" && lblTotalMarginAmt.Text != "")
                {
                    lblTotalMarginPercentage.Text = _manager.Financial_Manager.CalculateMarginPercentage(Convert.ToDouble(lblTotalLaborListPrice.Text), Convert.ToDouble(lblTotalMarginAmt.Text));
                }

                // Passes the labour totals into the combined delivery, engagement and net-quote
                // figures.
                SetEachSectionTotalAmount();

            }
            catch (Exception ex)
            {
                throw new Exception("There is some problems to Calculate Cost, Price and Margin. Please try again after some time", ex);
            }
        }

        /// <summary>
        /// The order matters. Delivery cost must be set first, because the margin step ends by
        /// subtracting lblTotalDeliveryCost from the net quote price, and the list-price step sets
        /// that net price. The status bar updates run last so they read finished labels.
        /// </summary>
        private void SetEachSectionTotalAmount()
        {
            CalculateTotalCostDelivery();
            CalculateTotalQuoteListPriceWithTotalEngagement();
            CalculateProfitMarginAmountWithPercentage();
            SetStatusBarTotalCosts();
            SetStatusBarTotalPrice();
        }

        /// <summary>
        /// Total delivery cost is the labour cost total plus the expense delivery subtotal. For
        /// example, 9000 + 1500 gives 10500. If either label is blank, the previous total is left
        /// as it was.
        /// </summary>
        private void CalculateTotalCostDelivery()
        {
            if (lblTotalLaborCost.Text.Trim() != "" && lblSubTotalOtherLaborCostDisp.Text.Trim() != "")
            {
                lblTotalDeliveryCost.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTotalLaborCost.Text.Trim()) + Convert.ToDouble(lblSubTotalOtherLaborCostDisp.Text.Trim()),false);
            }
        }

        /// <summary>
        /// The engagement list price is the labour list price plus the non-labour list-price
        /// subtotal. The quote list price label then copies it, even when it was not updated, and
        /// the net quote is derived from that copy.
        /// </summary>
        private void CalculateTotalQuoteListPriceWithTotalEngagement()
        {

            if (lblTotalLaborListPrice.Text.Trim() != "" && lblSubTotalNonLaborAmountDisp.Text.Trim() != "")
            {
                lblTotalEngagementDisp.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTotalLaborListPrice.Text.Trim()) + Convert.ToDouble(lblSubTotalNonLaborAmountDisp.Text.Trim()),false);
            }
            lblTotalQuoteListPriceDisp.Text = lblTotalEngagementDisp.Text;

            CalculateAnticipatedNetQuotePrice();

        }

        /// <summary>
        /// The total margin is the labour margin plus the expense margin subtotal, and its
        /// percentage is taken against the engagement list price. Both values are mirrored into the
        /// list-price margin labels before the net-quote margin is recalculated.
        /// </summary>
        private void CalculateProfitMarginAmountWithPercentage()
        {
            if (lblTotalMarginAmt.Text != "" && lblSubTotalOtherPFAmount.Text != "")
            {
                lblTotalPMAmount.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTotalMarginAmt.Text.Trim()) + Convert.ToDouble(lblSubTotalOtherPFAmount.Text.Trim()),false);
            }
            lblListPriceMarginAmount.Text = lblTotalPMAmount.Text;
            if (lblTotalEngagementDisp.Text != "" && lblTotalPMAmount.Text != "")
            {
                lblTotalPMPercentage.Text = _manager.Financial_Manager.CalculateMarginPercentage(Convert.ToDouble(lblTotalEngagementDisp.Text), Convert.ToDouble(lblTotalPMAmount.Text));
            }
            lblListPriceMarginPercentage.Text = lblTotalPMPercentage.Text;

            CalculateAnticpatedNetQuoteMarginAmountWithPercentage();
        }

        /// <summary>
        /// The net quote is the quote list price after the anticipated discount, and a blank
        /// discount box counts as 0 discount. The graph button is enabled only when the resulting
        /// net price parses as greater than zero, so a net price of 0 or less disables it.
        /// </summary>
        private void CalculateAnticipatedNetQuotePrice()
        {
            if (lblTotalQuoteListPriceDisp.Text != "")
            {
                if (txtAntSalesDiscount.Text.Trim() != "")
                {
                    lblAntNetQuotePriceAmount.Text = _manager.Financial_Manager.CalculateAnticipatedSalesDiscount(Convert.ToDouble(lblTotalQuoteListPriceDisp.Text), Convert.ToDouble(txtAntSalesDiscount.Text.Trim()));
                }
                else
                {
                    lblAntNetQuotePriceAmount.Text = _manager.Financial_Manager.CalculateAnticipatedSalesDiscount(Convert.ToDouble(lblTotalQuoteListPriceDisp.Text), 0);
                }
            }
            if (lblAntNetQuotePriceAmount.Text.Trim() != "" && Convert.ToDouble(lblAntNetQuotePriceAmount.Text) > 0)
            {
                btnGraph.Enabled = true;
            }
            else
            {
                btnGraph.Enabled = false;
            }
        }

        /// <summary>
        /// The net-quote margin is the net quote price minus the total delivery cost. For example,
        /// a net price of 11000 and a delivery cost of 10500 give 500. Its percentage is taken
        /// against the net quote price, so the margin label must be filled first.
        /// </summary>
        private void CalculateAnticpatedNetQuoteMarginAmountWithPercentage()
        {
            if (lblTotalDeliveryCost.Text.Trim() != "" && lblAntNetQuotePriceAmount.Text.Trim()!="")
            {
                lblAntNetQuoteMarginAmount.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblAntNetQuotePriceAmount.Text.Trim()) - Convert.ToDouble(lblTotalDeliveryCost.Text.Trim()),false);
            }
            if (lblAntNetQuoteMarginAmount.Text != "" && lblAntNetQuotePriceAmount.Text != "")
            {
                lblAntNetQuoteMarginPercentage.Text = _manager.Financial_Manager.CalculateMarginPercentage(Convert.ToDouble(lblAntNetQuotePriceAmount.Text), Convert.ToDouble(lblAntNetQuoteMarginAmount.Text));
            }
        }

        /// <summary>
        /// A discount change only affects the net quote and its margin. It therefore reruns just
        /// those two steps and the price status bar, and nothing runs while
        /// openFormFlagForSupressTextChangedEvent is set.
        /// </summary>
        private void txtAntSalesDiscount_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                CalculateAnticipatedNetQuotePrice();
                CalculateAnticpatedNetQuoteMarginAmountWithPercentage();
                SetStatusBarTotalPrice();
            }
        }

        #endregion

        #region Edit Mode of Expense Tab

        /// <summary>
        /// The delivery cost of an expense line is its cost plus its risk amount, added as an
        /// amount and not as a rate. The risk is forced to "0" when the risk checkbox is off. Blank
        /// inputs drop out of the sum: cost "1000" with risk "150" gives 1150, cost "1000" with
        /// risk "" gives 1000, and both blank give 0.
        /// </summary>
        private string CalculateExpensesDeliveryCost(string expenseCost, string expenseRisk)
        {
            if(!chkEnableRiskMitigation.Checked)
            {
                expenseRisk="0";
            }


            string strTotal = "";
            if (expenseCost != "" && expenseRisk != "")
            {
                strTotal = Convert.ToString(Convert.ToDouble(expenseCost) + Convert.ToDouble(expenseRisk));
            }
            else if (expenseCost != "")
            {
                strTotal = expenseCost;
            }
            else if (expenseRisk != "")
            {
                strTotal = expenseRisk;
            }
            else
            {
                strTotal = "0";
            }

            return _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(strTotal),false);

        }

        /// <summary>
        /// The expense cost subtotal is travel plus other delivery cost. The expense list prices
        /// are then rebuilt because they are derived from those delivery costs.
        /// </summary>
        private void SetCostExpenseTotal()
        {
            if (lblTotCostTravelExpDelCost.Text.Trim() != "" && lblTotCostOtherExpDelCost.Text.Trim() != "")
            {
                lblSubTotalOtherLaborCostDisp.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTotCostTravelExpDelCost.Text.Trim()) + Convert.ToDouble(lblTotCostOtherExpDelCost.Text.Trim()),false);
            }
            
            SetListPriceExpenses();

        }

        /// <summary>
        /// Used by the risk handler. The risk text comes from the caller and the cost text from the
        /// travel cost box, and then the subtotal chain runs.
        /// </summary>
        private void SetTravelExpenseDelCost(string strExpenseRisk)
        {
            lblTotCostTravelExpDelCost.Text = CalculateExpensesDeliveryCost(txtCostTravelExpDelCost.Text.Trim(), strExpenseRisk);
            SetCostExpenseTotal();
        }

        private void SetOtherExpenseDelCost(string strExpenseRisk)
        {
            lblTotCostOtherExpDelCost.Text = CalculateExpensesDeliveryCost(txtCostOtherExpDelCost.Text.Trim(), strExpenseRisk);
            SetCostExpenseTotal();
        }

        /// <summary>
        /// A cost change reads both the cost and the risk box for travel, so the same delivery cost
        /// results whichever box was edited.
        /// </summary>
        private void txtCostTravelExpDelCost_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                lblTotCostTravelExpDelCost.Text = CalculateExpensesDeliveryCost(txtCostTravelExpDelCost.Text.Trim(), txtRiskTravelExpDelCost.Text.Trim());
                SetCostExpenseTotal();
            }
        }

        private void txtRiskTravelExpDelCost_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                SetTravelExpenseDelCost(txtRiskTravelExpDelCost.Text.Trim());
            }
        }

        private void txtCostOtherExpDelCost_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                lblTotCostOtherExpDelCost.Text = CalculateExpensesDeliveryCost(txtCostOtherExpDelCost.Text.Trim(), txtRiskOtherExpDelCost.Text.Trim());
                SetCostExpenseTotal();
            }
        }

        private void txtRiskOtherExpDelCost_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                SetOtherExpenseDelCost(txtRiskOtherExpDelCost.Text.Trim());
            }
        }

        /// <summary>
        /// The manager derives an expense list price from its delivery cost and the margin value
        /// typed for that expense.
        /// </summary>
        private string GetExpenseListPrice(double dblExpenseCost, double dblExpenseMargin)
        {
            string strExpenseTotal = "";
            strExpenseTotal = _manager.Financial_Manager.CalculateListPriceExpenseAmount(dblExpenseCost, dblExpenseMargin);
            return strExpenseTotal;
        }

        /// <summary>
        /// The non-labour list-price subtotal is travel plus other list price.
        /// lblSubTotalNonLaborRiskDisp is then derived by the manager from that subtotal and the
        /// expense cost subtotal, after which the expense margins and the whole section cascade
        /// rerun.
        /// </summary>
        private void SetListPriceExpenseTotal()
        {
            if (lblTravelExpenseListPriceDisp.Text.Trim() != "" && lblOtherExpenseListPriceDisp.Text.Trim() != "")
            {
                lblSubTotalNonLaborAmountDisp.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTravelExpenseListPriceDisp.Text.Trim()) + Convert.ToDouble(lblOtherExpenseListPriceDisp.Text.Trim()),false);
            }
          
            if (lblSubTotalNonLaborAmountDisp.Text.Trim() != "" && lblSubTotalOtherLaborCostDisp.Text.Trim() != "")
            {
                lblSubTotalNonLaborRiskDisp.Text = _manager.Financial_Manager.CalculateListPriceExpensePercentage(Convert.ToDouble(lblSubTotalNonLaborAmountDisp.Text.Trim()), Convert.ToDouble(lblSubTotalOtherLaborCostDisp.Text.Trim()));
            }
            CalculateProfitMarginExpenses();
            SetEachSectionTotalAmount();
        }

        private void txtTravelExpenseListPrice_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                SetListPriceExpenses();
            }
        }

        private void txtOtherExpenseListPrice_TextChanged(object sender, EventArgs e)
        {
            if (!openFormFlagForSupressTextChangedEvent)
            {
                SetListPriceExpenses();
            }
        }

        /// <summary>
        /// Each expense list price is built from its delivery cost label and its margin box, using
        /// 0 when the box is blank. A blank delivery cost label leaves that list price unchanged.
        /// This starts the chain into SetListPriceExpenseTotal, CalculateProfitMarginExpenses and
        /// SetEachSectionTotalAmount.
        /// </summary>
        private void SetListPriceExpenses()
        {
            if (lblTotCostTravelExpDelCost.Text.Trim() != "" && txtTravelExpenseListPrice.Text.Trim() != "")
            {
                lblTravelExpenseListPriceDisp.Text = GetExpenseListPrice(Convert.ToDouble(lblTotCostTravelExpDelCost.Text.Trim()), Convert.ToDouble(txtTravelExpenseListPrice.Text.Trim()));
            }
            else if (lblTotCostTravelExpDelCost.Text.Trim() != "")
            {
                lblTravelExpenseListPriceDisp.Text = GetExpenseListPrice(Convert.ToDouble(lblTotCostTravelExpDelCost.Text.Trim()), 0);
            }

            if (lblTotCostOtherExpDelCost.Text.Trim() != "" && txtOtherExpenseListPrice.Text.Trim() != "")
            {
                lblOtherExpenseListPriceDisp.Text = GetExpenseListPrice(Convert.ToDouble(lblTotCostOtherExpDelCost.Text.Trim()), Convert.ToDouble(txtOtherExpenseListPrice.Text.Trim()));
            }
            else if (lblTotCostOtherExpDelCost.Text.Trim() != "")
            {
                lblOtherExpenseListPriceDisp.Text = GetExpenseListPrice(Convert.ToDouble(lblTotCostOtherExpDelCost.Text.Trim()), 0);
            }
            SetListPriceExpenseTotal();
        }

        /// <summary>
        /// Each expense margin is its list price minus its delivery cost. For example, 1265 - 1150
        /// gives 115. Per-line percentages are taken against each line's list price, and the
        /// subtotal percentage against the non-labour list-price subtotal.
        /// </summary>
        private void CalculateProfitMarginExpenses()
        {
            lblTravelExpenseProfitMarginAmount.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTravelExpenseListPriceDisp.Text.Trim()) - Convert.ToDouble(lblTotCostTravelExpDelCost.Text.Trim()),false);
            lblOtherExpenseProfitMarginAmount.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblOtherExpenseListPriceDisp.Text.Trim()) - Convert.ToDouble(lblTotCostOtherExpDelCost.Text.Trim()),false);
            if (lblTravelExpenseListPriceDisp.Text.Trim() != "" && lblTravelExpenseProfitMarginAmount.Text.Trim() != "")
            {
                lblTravelExpenseProfitMarginPercentage.Text = _manager.Financial_Manager.CalculateProfitMarginExpensePercentage(Convert.ToDouble(lblTravelExpenseListPriceDisp.Text.Trim()), Convert.ToDouble(lblTravelExpenseProfitMarginAmount.Text.Trim()));
            }
            if (lblOtherExpenseListPriceDisp.Text.Trim() != "" && lblOtherExpenseProfitMarginAmount.Text.Trim() != "")
            {
                lblOtherExpenseProfitMarginPercentage.Text = _manager.Financial_Manager.CalculateProfitMarginExpensePercentage(Convert.ToDouble(lblOtherExpenseListPriceDisp.Text.Trim()), Convert.ToDouble(lblOtherExpenseProfitMarginAmount.Text.Trim()));
            }
            if (lblTravelExpenseProfitMarginAmount.Text.Trim() != "" && lblOtherExpenseProfitMarginAmount.Text.Trim() != "")
            {
                lblSubTotalOtherPFAmount.Text = _manager.Financial_Manager.GetFormattedValue(Convert.ToDouble(lblTravelExpenseProfitMarginAmount.Text.Trim()) + Convert.ToDouble(lblOtherExpenseProfitMarginAmount.Text.Trim()),false);
            }
            if (lblSubTotalOtherPFAmount.Text.Trim() != "" && lblSubTotalNonLaborAmountDisp.Text.Trim() != "")
            {
                lblSubTotalOtherPFPercentage.Text = _manager.Financial_Manager.CalculateProfitMarginExpensePercentage(Convert.ToDouble(lblSubTotalNonLaborAmountDisp.Text.Trim()), Convert.ToDouble(lblSubTotalOtherPFAmount.Text.Trim()));
            }
        }

        /// <summary>
        /// The expense type seed data is loaded before the grid is bound because the expense type
        /// combo column uses Financial_Manager.ExpenseType as its list.
        /// </summary>
        private void PopulateExpenseData()
        {
            _manager.Financial_Manager.GetExpenseTypeSeedData();
            GetExpensesData();
        }

        /// <summary>
        /// The grid is bound directly to the manager's projectexpense table, so the grid shows that
        /// table's rows.
        /// </summary>
        private void GetExpensesData()
        {
            FinancialInfo.projectexpenseDataTable dtbExpense = _manager.Financial_Manager.FinancialInfo.projectexpense;
            grdExpense.DataSource = dtbExpense;
            SetExpenseGridStyle();
        }

        /// <summary>
        /// Each bound column is added only when it is not already present, so repeated calls do not
        /// duplicate columns. The combo settings and hidden columns are reapplied on every call.
        /// </summary>
        private void SetExpenseGridStyle()
        {
            // The id column is rendered as an image cell that shows the remove icon in place of
            // the id value.
            if (!grdExpense.GridBoundColumns.Contains("id"))
            {
                ImageList images = new ImageList();
                Icon removeIcon = Properties.Resources.Removeitem;
                images.Images.Add(removeIcon);
                GridBoundColumn col1 = new GridBoundColumn();
                col1.MappingName = "id";
                col1.HeaderText = "Remove";
                grdExpense.GridBoundColumns.Add(col1);

                GridStyleInfo removeColumnStyle = grdExpense.Binder.InternalColumns["id"].StyleInfo;
                removeColumnStyle.CellType = GridCellTypeName.Image;
                removeColumnStyle.ImageList = images;
                removeColumnStyle.ImageIndex = 0;
            }

            //Expense Type Combo Bind
            if (!grdExpense.GridBoundColumns.Contains("expense_name"))
            {
                GridBoundColumn col2 = new GridBoundColumn();
                col2.MappingName = "expense_name";
                col2.HeaderText = "Expense Type";
                grdExpense.GridBoundColumns.Add(col2);
            }
            // The expense type cell lists the type names but stores the id, and exclusive choice
            // restricts input to entries in that list.
            if (grdExpense.Binder.InternalColumns["expense_name"] != null)
            {
                GridStyleInfo combocellstyleinfocolumn = grdExpense.Binder.InternalColumns["expense_name"].StyleInfo;

                combocellstyleinfocolumn.CellType = GridCellTypeName.ComboBox;
                combocellstyleinfocolumn.DropDownStyle = GridDropDownStyle.Exclusive;
                combocellstyleinfocolumn.ExclusiveChoiceList = true;
                combocellstyleinfocolumn.DataSource = _manager.Financial_Manager.ExpenseType;
                combocellstyleinfocolumn.DisplayMember = "type";
                combocellstyleinfocolumn.ValueMember = "id";
            }

            //Item Text
            if (!grdExpense.GridBoundColumns.Contains("description"))
            {
                GridBoundColumn col3 = new GridBoundColumn();
                col3.MappingName = "description";
                col3.HeaderText = "Item";
                grdExpense.GridBoundColumns.Add(col3);

                GridStyleInfo gsi = grdExpense.Binder.InternalColumns["description"].StyleInfo;
                gsi.CellType = GridCellTypeName.RichText;
                gsi.Font = new GridFontInfo(new Font("Microsoft Sans Serif", 8.25f));
                firstFlag = true;
            }

            //Purchased From Text
            if (!grdExpense.GridBoundColumns.Contains("purchased_from"))
            {
                GridBoundColumn col4 = new GridBoundColumn();
                col4.MappingName = "purchased_from";
                col4.HeaderText = "Purchased From";
                grdExpense.GridBoundColumns.Add(col4);

                GridStyleInfo gsi = grdExpense.Binder.InternalColumns["purchased_from"].StyleInfo;
                gsi.CellType = GridCellTypeName.RichText;
                gsi.Font = new GridFontInfo(new Font("Microsoft Sans Serif", 8.25f));
                secondFlag = true;
            }

            //Reason Text
            if (!grdExpense.GridBoundColumns.Contains("reason"))
            {
                GridBoundColumn col6 = new GridBoundColumn();
                col6.MappingName = "reason";
                col6.HeaderText = "Reason";
                grdExpense.GridBoundColumns.Add(col6);

                GridStyleInfo gsi = grdExpense.Binder.InternalColumns["reason"].StyleInfo;
                gsi.CellType = GridCellTypeName.RichText;
                gsi.Font = new GridFontInfo(new Font("Microsoft Sans Serif", 8.25f));
                thirdFlag = true;
            }

            //Cost Text
            if (!grdExpense.GridBoundColumns.Contains("expense_total"))
            {
                GridBoundColumn col7 = new GridBoundColumn();
                col7.MappingName = "expense_total";
                col7.HeaderText = "Cost";
                col7.StyleInfo.RightToLeft = RightToLeft.Yes;
                col7.StyleInfo.ApplyText("0");
                grdExpense.GridBoundColumns.Add(col7);

                GridStyleInfo gsi = grdExpense.Binder.InternalColumns["expense_total"].StyleInfo;
                gsi.CellType = GridCellTypeName.TextBox;
                gsi.RightToLeft = RightToLeft.Yes;
            }

            // The type id columns are hidden and then the binder's columns are rebuilt, so the
            // columns added above take effect.
            grdExpense.Model.HideCols["expensetype_id"] = true;
            grdExpense.Model.HideCols["projecttypeexpense_id"] = true;
            grdExpense.Binder.InitializeColumns();
            grdExpense.Model.QueryColWidth -= new GridRowColSizeEventHandler(GetExpColWidth);
            grdExpense.Model.QueryColWidth += new GridRowColSizeEventHandler(GetExpColWidth);
        }

        /// <summary>
        /// QueryColWidth handler that sizes the expense columns as percentages of the client width:
        /// 7, 18, 18, 19, 19 and 19. For example, 800 pixels give 56, 144, 144, 152, 152 and 152.
        /// Integer division can leave the sum a few pixels short of the full width.
        /// </summary>
        private void GetExpColWidth(object sender, GridRowColSizeEventArgs e)
        {
            if (proportionalCellSizing && e.Index > 0)
            {
                int totalWidth = 0;
                totalWidth = grdExpense.ClientRectangle.Width;
                if (e.Index == 1)
                {
                    e.Size = (totalWidth * 7) / 100;
                }
                else if (e.Index == 2)
                {
                    e.Size = (totalWidth * 18) / 100;
                }
                else if (e.Index == 3)
                {
                    e.Size = (totalWidth * 18) / 100;
                }
                else if (e.Index == 4)
                {
                    e.Size = (totalWidth * 19) / 100;
                }
                else if (e.Index == 5)
                {
                    e.Size = (totalWidth * 19) / 100;
                }
                else if (e.Index == 6)
                {
                    e.Size = (totalWidth * 19) / 100;
                }
                e.Handled = true;
            }
        }

        /// <summary>
        /// Moving the current cell while it is in column 6 or column 2 of the expense grid triggers
        /// the expense total recalculation. Changes in other columns do not.
        /// </summary>
        private void grdExpense_CurrentCellChanged(object sender, EventArgs e)
        {
            if ((grdExpense.CurrentCell.ColIndex == 6) || (grdExpense.CurrentCell.ColIndex == 2))
            {
                SetProjectTotalExpenses(6);
            }
        }

        #endregion

    }
}
