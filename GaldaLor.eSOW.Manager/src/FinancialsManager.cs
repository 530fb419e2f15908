/*
 * Prices the labour and expense parts of a proposal. PopulateProjectLabourCost first reloads the
 * labour cost, resource type and zone rate tables. For each labour cost row of the selected geo,
 * it sums subtask effort for that resource type and writes effort, cost and zone rate into the
 * projectlabourcost table of the shared FinancialInfo dataset. GetLaborTable then adds total cost,
 * list price and margin columns to that table. Expense methods keep projectexpense and
 * projecttypeexpense rows in the same dataset, and the Calculate methods turn totals into rounded,
 * formatted amounts and percentages.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Xml;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.DataAccessComponent;

namespace GaldaLor.eSOW.Manager
{
    public class FinancialsManager
    {
        #region "Member Variables"

        //Member variables
        private ManagerClass _manager;
        /// <summary>
        /// Used only to log failures swallowed by SaveExpenseType.
        /// </summary>
        private Common oCommon = new Common();
        private FinancialInfo.projectexpenseDataTable dtPrjExpenses = new FinancialInfo.projectexpenseDataTable();
        private FinancialInfo.projecttypeexpenseDataTable dtPrjTypeExpenses = new FinancialInfo.projecttypeexpenseDataTable();
        /// <summary>
        /// Seed tables are replaced wholesale by each Get...SeedData call;
        /// PopulateProjectLabourCost reloads labourCost, resourceType and zoneResources before
        /// reading them.
        /// </summary>
        private SeedDataSet.laborcostDataTable labourCost = new SeedDataSet.laborcostDataTable();
        private SeedDataSet.resourcetypeDataTable resourceType = new SeedDataSet.resourcetypeDataTable();
        private SeedDataSet.expensetypeDataTable expenseType = new SeedDataSet.expensetypeDataTable();
        private zone.zone_resourcesDataTable zoneResources = new zone.zone_resourcesDataTable();
        /// <summary>
        /// isTruncated is consulted only when isRounded is false. Neither flag changes anywhere in
        /// this class, so GetNonDecimalValue always rounds.
        /// </summary>
        private bool isTruncated = false;
        public Financial financial = new Financial();

        private bool isRounded = true;
        /// <summary>
        /// Working dataset shared by every method here. Rows in projectlabourcost, projectexpense
        /// and projecttypeexpense are edited in place and accepted at once, so their row states
        /// stay Unchanged unless DeleteExpense marks one Deleted.
        /// </summary>
        private FinancialInfo dsFinancial = new FinancialInfo();

        #endregion

        #region "Properties"

        /// <summary>
        /// Assigning a new dataset redirects all later saves, lookups and calculations to it; rows
        /// in the previous dataset are not carried over.
        /// </summary>
        public FinancialInfo FinancialInfo
        {
            get { return dsFinancial; }
            set { dsFinancial = value; }
        }

        /// <summary>
        /// Reads and writes the scope manager's resource table, not the resourceType field filled
        /// by GetResourceTypeSeedData. Name and id lookups and GetResourcesXML go through this
        /// property, while PopulateProjectLabourCost uses the field.
        /// </summary>
        public SeedDataSet.resourcetypeDataTable ResourceType
        {
            get { return _manager.Project_Scope_Manager.ResourceDt; }
            set { _manager.Project_Scope_Manager.ResourceDt = value; }
        }

        /// <summary>
        /// GetExpenses iterates the same backing field, so a table assigned here is the one it
        /// filters.
        /// </summary>
        public SeedDataSet.expensetypeDataTable ExpenseType
        {
            get { return this.expenseType; }
            set { this.expenseType = value; }
        }

        #endregion

        #region "Constructors"

        /// <summary>
        /// Leaves _manager null, so ResourceType, PopulateProjectLabourCost and effort calculation
        /// throw NullReferenceException on an instance built this way.
        /// </summary>
        public FinancialsManager()
        {
        }

        public FinancialsManager(ManagerClass manager)
        {
            _manager = manager;
        }

        #endregion

        #region "File Paths"

        /// <summary>
        /// Each path property joins the application base path with a relative path from the
        /// settings, read on every access.
        /// </summary>
        public string LABOUR_COST_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.LABOUR_COST_FILE_PATH;
            }
        }

        public string RESOURCE_TYPE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.RESOURCE_TYPE_FILE_PATH;
            }
        }

        public string EXPENSE_TYPE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.EXPENSE_TYPE_FILE_PATH;
            }
        }

        public string LIST_PRICE_MARKUP_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.LIST_PRICE_MARKUP_FILE_PATH;
            }
        }

        public string ZONE_RESOURCES_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.ZONE_RESOURCES_FILE_PATH;
            }
        }

        #endregion

        #region "Public Methods"

        /// <summary>
        /// Existing rows are matched by resource_type_id and updated rather than duplicated, so
        /// risk_mitigation entered earlier survives a rerun, while LOE, labour_cost and labour_rate
        /// are overwritten. Rows whose resource type no longer appears for the geo are left
        /// untouched but are still recalculated by GetLaborTable.
        /// </summary>
        public void PopulateProjectLabourCost()
        {
            // Get Labour cost seed data.
            GetLabourSeedData();
            // Get resource type seed data.
            GetResourceTypeSeedData();
            // Get zone resources seed data.
            GetZoneResourcesSeedData();

            // The three seed loads run outside this try, so their own wrapped exceptions reach the
            // caller without the message below.
            try
            {
                // Get the Geo value.
                string strGeoId = _manager.General_Information_Manager.GeoSelectedValue;

                // Get the Zone value.
                string strZone = _manager.Project_Details_Manager.ZoneName;

                // Define Resource Type Row and initialize it with null value.
                SeedDataSet.resourcetypeRow drResourceType = null;

                // If geo value is not found than set its value to 1.
                if (strGeoId == "" || strGeoId == "-1" || strGeoId == "0")
                {
                    // Empty, "-1" and "0" all fall back to geo 1, so a project with no geo still
                    // gets labour rows to price.
                    strGeoId = "1";
                }

                // Retrieve all the labour cost based upon selected geo.
                SeedDataSet.laborcostRow[] rows = (SeedDataSet.laborcostRow[])labourCost.Select("geoid = " + strGeoId);

                // Check if rows fetched has some values, than only proceed.
                if (rows != null && rows.Length > 0)
                {
                    FinancialInfo.projectlabourcostRow drProjectLabourCost = null;
                    FinancialInfo.projectlabourcostRow[] drProjectLabourCosttemp = null;
                    double dblLOE = 0;
                    zone.zone_resourcesRow[] drZoneResources;

                    // Traverse all the records to add it into the project labour cost list.
                    foreach (SeedDataSet.laborcostRow row in rows)
                    {
                        // Find the Row inside the resource table based upon labour cost row resource type id.
                        drResourceType = resourceType.FindByid(row.resource_type_id);

                        // Check if resource type row is not null, than only take an action.
                        if (drResourceType != null)
                        {
                            // Calculate Efforts by resource type.
                            dblLOE = CalulateEffortsByResourceType(drResourceType.id);

                            //Check this resource already exists in the resource list. if it exists take reference else create new.
                            drProjectLabourCosttemp = (FinancialInfo.projectlabourcostRow[])FinancialInfo.projectlabourcost.Select(FinancialInfo.projectlabourcost.resource_type_idColumn.ColumnName + " = '" + drResourceType.id + "'");
                            // Find-or-create keyed on resource type: an empty result means this
                            // type has no project row yet.
                            if (drProjectLabourCosttemp.Length == 0)
                            {
                                // Create a new Resource and append it to the list.
                                drProjectLabourCost = FinancialInfo.projectlabourcost.NewprojectlabourcostRow();
                                drProjectLabourCost.markuppercentage = "0";
                                drProjectLabourCost.risk_mitigation = "0";
                                FinancialInfo.projectlabourcost.Rows.Add(drProjectLabourCost);
                            }
                            else
                            {
                                drProjectLabourCost = drProjectLabourCosttemp[0];
                            }

                            // Set Resource Type Id
                            drProjectLabourCost.resource_type_id = row.resource_type_id;

                            // Set LOE value.
                            drProjectLabourCost.LOE = dblLOE.ToString();

                            // Set Labour cost.
                            if (_manager.General_Information_Manager.GeoSelectedValue != "")
                            {
                                drProjectLabourCost.labour_cost = row.cost;
                            }
                            else
                            {
                                // This test reads the original GeoSelectedValue, not strGeoId. An
                                // empty geo therefore uses geo 1's rows for LOE and rate but
                                // stores a labour cost of "0", giving a total cost of 0.
                                drProjectLabourCost.labour_cost = "0";
                            }
                            // The zone rate must match both the project zone and the resource
                            // type. For example, zone 'A' with resource type '3' takes the first
                            // rate row for that pair.
                            drZoneResources = (zone.zone_resourcesRow[])zoneResources.Select("zone ='" + strZone + "' AND resource_type_id='" + row.resource_type_id + "'");
                            if (drZoneResources.Length > 0)
                            {
                                drProjectLabourCost.labour_rate = drZoneResources[0].rate;
                            }
                            else
                            {
                                // With no zone rate, total_list_price becomes 0 and
                                // CalculateMarginPercentage returns "0%" for the row.
                                drProjectLabourCost.labour_rate = "0";
                            }

                            // Accept the changes.
                            drProjectLabourCost.AcceptChanges();
                        }
                    }

                    // Update labour table
                    GetLaborTable();
                }
            }
            catch (Exception objException)
            {
                // Any failure in the loop or in GetLaborTable, such as a non-numeric LOE or cost
                // string, surfaces under this single message with the original as inner exception.
                throw new Exception("Unable to configure Labor Cost, List Price and Profit Margin list data. Please restart the Synergy or contact System Administrator.", objException);
            }
        }

        /// <summary>
        /// Adds display columns to projectlabourcost on first use and recomputes them for every
        /// row. It is only meaningful after LOE, labour_cost and labour_rate have been filled.
        /// </summary>
        private void GetLaborTable()
        {
            // Column for Resource Name
            DataColumn columnResource = new DataColumn("resource_type", typeof(String));
            // Each column is added only when missing, so repeated calls do not raise a
            // duplicate-column error.
            if (!FinancialInfo.projectlabourcost.Columns.Contains("resource_type"))
                FinancialInfo.projectlabourcost.Columns.Add(columnResource);

            // Column for Total Cost
            DataColumn columnTotalCost = new DataColumn("total_cost", typeof(String));
            if (!FinancialInfo.projectlabourcost.Columns.Contains("total_cost"))
                FinancialInfo.projectlabourcost.Columns.Add(columnTotalCost);

            // Column for Total List Price
            DataColumn columnTotalListPrice = new DataColumn("total_list_price", typeof(String));
            if (!FinancialInfo.projectlabourcost.Columns.Contains("total_list_price"))
                FinancialInfo.projectlabourcost.Columns.Add(columnTotalListPrice);

            // Column for Profit Margin
            DataColumn columnProftMargin = new DataColumn("profit_margin", typeof(String));
            if (!FinancialInfo.projectlabourcost.Columns.Contains("profit_margin"))
                FinancialInfo.projectlabourcost.Columns.Add(columnProftMargin);

            // Column for Total Profit Margin percentage
            DataColumn columnTotalProfitMarginPer = new DataColumn("profit_margin_percentage", typeof(String));
            if (!FinancialInfo.projectlabourcost.Columns.Contains("profit_margin_percentage"))
                FinancialInfo.projectlabourcost.Columns.Add(columnTotalProfitMarginPer);

            foreach (FinancialInfo.projectlabourcostRow objRow in FinancialInfo.projectlabourcost.Rows)
            {
                if (objRow.risk_mitigation == "")
                    objRow.risk_mitigation = "0";
                // Every rebuild overwrites markuppercentage with "NA", including values stored by
                // SaveLaboursData.
                objRow["markuppercentage"] = "NA";
                // The label is the resource abbreviation, or empty when the id is unknown.
                objRow["resource_type"] = GetResourceTypeById(objRow.resource_type_id);
                // Worked example: LOE 10, risk 2, cost 50 and rate 80 give total_cost (10+2)*50 =
                // 600 and total_list_price (10+2)*80 = 960.
                objRow["total_cost"] = Convert.ToString((Convert.ToDouble(objRow.LOE) +
                            Convert.ToDouble(objRow.risk_mitigation)) * Convert.ToDouble(objRow.labour_cost));
                objRow["total_list_price"] = Convert.ToString((Convert.ToDouble(objRow.LOE) +
                            Convert.ToDouble(objRow.risk_mitigation)) * Convert.ToDouble(objRow.labour_rate));
                // Continuing the example, 960 - 600 = 360 is stored as "360.00", which the next
                // statement parses back to a double.
                objRow["profit_margin"] = String.Format("{0:N}",Convert.ToDouble(objRow["total_list_price"]) - Convert.ToDouble(objRow["total_cost"]));
                // 360*100/960 = 37.5, which is rounded to 38 and stored as "38%".
                objRow["profit_margin_percentage"] = CalculateMarginPercentage(
                        Convert.ToDouble(objRow["total_list_price"]),
                        Convert.ToDouble(objRow["profit_margin"]));
            }

            // Leaves the recalculated rows in the Unchanged state.
            FinancialInfo.projectlabourcost.AcceptChanges();
        }

        /// <summary>
        /// Effort for a resource type is the sum of the total values of every scope subtask
        /// assigned to it; a type with no subtasks gets 0.
        /// </summary>
        private double CalulateEffortsByResourceType(string strResourceType)
        {
            // The filter column name comes from the WBS dataset's subtask table, but the rows come
            // from the scope manager's subtask table, so both must share that column.
            wbs.subtaskRow[] scopeParentTaskRows = (wbs.subtaskRow[])_manager.Project_Scope_Manager.ScopeSubTaskDT.Select(_manager.Wbs_Manager.WBSDS.subtask.resource_typeColumn.ColumnName + " = '" + strResourceType + "'");
            double dblTotalTaskEffort = 0;
            foreach (wbs.subtaskRow row in scopeParentTaskRows)
            {
                dblTotalTaskEffort += (double)row.total;
            }
            return dblTotalTaskEffort;
        }

        /// <summary>
        /// Import Labour Cost XML
        /// </summary>
        /// <returns></returns>
        public SeedDataSet.laborcostDataTable GetLabourSeedData()
        {
            // Salesforce projects take the table from the loader's dataset, and Eprm projects read
            // a decrypted file. Any other source leaves the freshly created empty table.
            try
            {
                // A new table is created first, so a source that loads nothing yields an empty
                // table rather than the previous data.
                labourCost = new SeedDataSet.laborcostDataTable();

                // The loader's table is used directly, not copied into the local table.
                if (Common.projectSource == Library.Enumerations.ProjectSource.Salesforce)
                {
                    SeedDataSet ds = ResourceLoader.LoadSeedDataManagerBasics();
                    if (ds != null && ds.Tables.Count > 0)
                    {
                        labourCost = ds.laborcost;
                    }

                }
                else if (Common.projectSource == Library.Enumerations.ProjectSource.Eprm)
                {
                    // The decrypted text is turned into ASCII bytes before ReadXml, so any
                    // non-ASCII character in the file reaches the parser as '?'.
                    string strLabourCost = EncryptDecrypt.DecryptFile(LABOUR_COST_FILE_PATH);
                    byte[] byteArray = Encoding.ASCII.GetBytes(strLabourCost);
                    System.IO.MemoryStream stream = new System.IO.MemoryStream(byteArray);
                    using (stream)
                    {
                        labourCost.ReadXml(stream);
                    }
                }
            }
            catch (System.IO.FileNotFoundException fnfe)
            {
                // Each catch wraps the original exception as the inner one. The specific catches
                // must stay before the general Exception catch, because C# rejects a specific
                // catch placed after a general one.
                throw new Exception("Labor Cost XML file not found on the path " + LABOUR_COST_FILE_PATH, fnfe);
            }
            catch (FormatException fe)
            {
                throw new Exception("Labor Cost XML contains some invalid characters.", fe);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Labor Cost XML file. Please try after some time or contact system administrator.", ex);
            }
            return this.labourCost;
        }

        /// <summary>
        /// Import Zone Resources XML
        /// </summary>
        /// <returns></returns>
        public zone.zone_resourcesDataTable GetZoneResourcesSeedData()
        {
            try
            {
                // Same load pattern as GetLabourSeedData, for the zone rate table used by
                // PopulateProjectLabourCost.
                zoneResources = new zone.zone_resourcesDataTable();

                if (Common.projectSource == Library.Enumerations.ProjectSource.Salesforce)
                {
                    zone ds = ResourceLoader.LoadZoneDataManagerBasics();
                    if (ds != null && ds.Tables.Count > 0)
                    {
                        zoneResources = ds.zone_resources;
                    }

                }
                else if (Common.projectSource == Library.Enumerations.ProjectSource.Eprm)
                {
                    string strZoneResources = EncryptDecrypt.DecryptFile(ZONE_RESOURCES_FILE_PATH);
                    byte[] byteArray = Encoding.ASCII.GetBytes(strZoneResources);
                    System.IO.MemoryStream stream = new System.IO.MemoryStream(byteArray);
                    using (stream)
                    {
                        zoneResources.ReadXml(stream);
                    }
                }
            }
            catch (System.IO.FileNotFoundException fnfe)
            {
                throw new Exception("Zone Resources XML file not found on the path " + ZONE_RESOURCES_FILE_PATH, fnfe);
            }
            catch (FormatException fe)
            {
                throw new Exception("Zone Resources XML contains some invalid characters.", fe);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Zone Resources XML file. Please try after some time or contact system administrator.", ex);
            }
            return this.zoneResources;
        }

        /// <summary>
        /// Import Resource Type XML
        /// </summary>
        /// <returns></returns>
        public SeedDataSet.resourcetypeDataTable GetResourceTypeSeedData()
        {
            try
            {
                // Fills the resourceType field used by PopulateProjectLabourCost, not the
                // ResourceType property.
                resourceType = new SeedDataSet.resourcetypeDataTable();

                if (Common.projectSource == Library.Enumerations.ProjectSource.Salesforce)
                {
                    SeedDataSet ds = ResourceLoader.LoadSeedDataManagerBasics();
                    if (ds != null && ds.Tables.Count > 0)
                    {
                        resourceType = ds.resourcetype;
                    }

                }
                else if (Common.projectSource == Library.Enumerations.ProjectSource.Eprm)
                {
                    string strResourceType = EncryptDecrypt.DecryptFile(RESOURCE_TYPE_FILE_PATH);
                    byte[] byteArray = Encoding.ASCII.GetBytes(strResourceType);
                    System.IO.MemoryStream stream = new System.IO.MemoryStream(byteArray);
                    using (stream)
                    {
                        resourceType.ReadXml(stream);
                    }
                }
            }
            catch (System.IO.FileNotFoundException fnfe)
            {
                throw new Exception("Resource Type XML file not found on the path " + RESOURCE_TYPE_FILE_PATH, fnfe);
            }
            catch (FormatException fe)
            {
                throw new Exception("Resource Type XML contains some invalid characters.", fe);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Resource Type XML file. Please try after some time or contact system administrator.", ex);
            }
            return this.resourceType;
        }

        /// <summary>
        /// Import Expense Type XML
        /// </summary>
        /// <returns></returns>
        public SeedDataSet.expensetypeDataTable GetExpenseTypeSeedData()
        {
            try
            {
                this.expenseType = new SeedDataSet.expensetypeDataTable();

                if (Common.projectSource == Library.Enumerations.ProjectSource.Salesforce)
                {
                    SeedDataSet ds = ResourceLoader.LoadSeedDataManagerBasics();
                    if (ds != null && ds.Tables.Count > 0)
                    {
                        expenseType = ds.expensetype;
                    }

                }
                else
                {
                    // Unlike the other loaders, every non-Salesforce source reads the file here,
                    // not only Eprm.
                    string strExpenseType = EncryptDecrypt.DecryptFile(EXPENSE_TYPE_FILE_PATH);
                    byte[] byteArray = Encoding.ASCII.GetBytes(strExpenseType);
                    System.IO.MemoryStream stream = new System.IO.MemoryStream(byteArray);
                    using (stream)
                    {
                        expenseType.ReadXml(stream);
                    }
                }
            }
            catch (System.IO.FileNotFoundException fnfe)
            {
                throw new Exception("Expense Type XML file not found on the path " + EXPENSE_TYPE_FILE_PATH, fnfe);
            }
            catch (FormatException fe)
            {
                throw new Exception("Expense Type XML contains some invalid characters.", fe);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Expense Type XML file. Please try after some time or contact system administrator.", ex);
            }
            return this.expenseType;
        }

        /// <summary>
        /// Returns the abbreviation for a resource type id. Empty, "-1" and unknown ids all yield
        /// an empty string.
        /// </summary>
        public string GetResourceTypeById(string strResourceTypeId)
        {
            if (strResourceTypeId == "" || strResourceTypeId == "-1")
                return "";

            try
            {
                SeedDataSet.resourcetypeRow resourceRow = ResourceType.FindByid(strResourceTypeId);

                if (resourceRow == null)
                    return "";

                return resourceRow.abrreviation;
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Resource Type XML file. Please try after some time or contact system administrator.", ex);
            }
        }

        /// <summary>
        /// Reverse of GetResourceTypeById. The abbreviation must exist, because an empty match
        /// makes the indexer below throw, and the caller then receives the wrapped exception.
        /// </summary>
        public string GetResourceId(string abbreviation)
        {
            if (abbreviation == "")
                return "";
            try
            {
                DataRow[] expenseRows = ResourceType.Select("abrreviation = '" + abbreviation + "'");
                return expenseRows[0]["id"].ToString();
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Resource Type XML file. Please try after some time or contact system administrator.", ex);
            }
        }

        /// <summary>
        /// Returns the id of the first expense type whose name matches exactly, or an empty string
        /// when none matches.
        /// </summary>
        public string GetExpenseypeId(string expenseType)
        {
            if (expenseType == "")
                return "";

            try
            {
                DataRow[] expenseRows = ExpenseType.Select("type = '" + expenseType + "'");

                if (expenseRows == null || expenseRows.Length == 0)
                    return "";

                return expenseRows[0]["id"].ToString();
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Expense Type XML file. Please try after some time or contact system administrator.", ex);
            }
        }

        /// <summary>
        /// Returns the type name for an expense type id, or an empty string when the id is empty or
        /// unknown.
        /// </summary>
        public string GetExpenseTypeById(string expenseId)
        {
            if (expenseId == "")
                return "";

            try
            {
                DataRow[] expenseRows = ExpenseType.Select("id = '" + expenseId + "'");

                if (expenseRows == null || expenseRows.Length == 0)
                    return "";

                return expenseRows[0]["type"].ToString();
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to get data from Expense Type XML file. Please try after some time or contact system administrator.", ex);
            }
        }

        /// <summary>
        /// Builds a display table of the expense types whose nature matches the argument. Each
        /// shown type is written back into projecttypeexpense through SaveExpenseType, so that
        /// table ends up holding exactly one row per listed type.
        /// </summary>
        public DataTable GetExpenses(string strDirectIndirect)
        {
            DataTable dtExpense = new DataTable();
            dtExpense.Columns.Add("id", typeof(String));
            dtExpense.Columns.Add("expense_type", typeof(String));
            dtExpense.Columns.Add("risk_mitigation", typeof(String));
            dtExpense.Columns.Add("percentage", typeof(String));
            dtExpense.Columns.Add("markup_percentage", typeof(String));
            dtExpense.Columns.Add("total_expenses", typeof(String));

            // The per-type table is rebuilt from scratch on every call.
            FinancialInfo.projecttypeexpenseDataTable dtSavedTypeExpense = (FinancialInfo.projecttypeexpenseDataTable)FinancialInfo.projecttypeexpense.Copy();
            FinancialInfo.projecttypeexpense.Rows.Clear();
            int iCounter = 1;
            DataRow drExpense;
            FinancialInfo.projecttypeexpenseRow[] drPrjTypeExpense;
            foreach (SeedDataSet.expensetypeRow drExpenseType in expenseType)
            {
                // Case-insensitive: "Direct" and "direct" select the same types.
                if (drExpenseType.nature.ToLower() == strDirectIndirect.ToLower())
                {
                    drExpense = dtExpense.NewRow();
                    // Display ids run 1, 2, 3 in seed order and are not expense type ids.
                    drExpense["id"] = iCounter;
                    // The id is compared without quotes, so expense type ids must read as numbers
                    // in a filter expression.
                    drPrjTypeExpense = (FinancialInfo.projecttypeexpenseRow[])dtSavedTypeExpense.Select("expensetype_id = " + drExpenseType.id);
                    drExpense["expense_type"] = drExpenseType.type;
                    drExpense["percentage"] = "%";
                    if (drPrjTypeExpense.Length > 0)
                    {
                        drExpense["risk_mitigation"] = drPrjTypeExpense[0].risk_mitigation;
                        drExpense["total_expenses"] = drPrjTypeExpense[0].expensetype_total;
                        drExpense["markup_percentage"] = drPrjTypeExpense[0].markup_percentage;
                    }
                    else
                    {
                        drExpense["risk_mitigation"] = "0";
                        drExpense["total_expenses"] = "0";
                        drExpense["markup_percentage"] = "0";
                    }
                    dtExpense.Rows.Add(drExpense);
                    // Passing -1 as the id means FindByid finds no row unless one has id -1, so a
                    // new row is added for each listed type.
                    SaveExpenseType(-1, drExpenseType.id, drExpense["risk_mitigation"].ToString(),
                        drExpense["total_expenses"].ToString(), drExpense["markup_percentage"].ToString());
                    iCounter++;
                }
            }

            return dtExpense;
        }

        /// <summary>
        /// Serialises the ResourceType property's table to XML in memory and loads it into a new
        /// document.
        /// </summary>
        public XmlDocument GetResourcesXML()
        {
            System.IO.MemoryStream stream = new System.IO.MemoryStream();
            ResourceType.WriteXml(stream);
            XmlDocument xmlDoc = new XmlDocument();
            // Encoding.ASCII turns any non-ASCII character in resource data into '?'.
            xmlDoc.LoadXml(System.Text.Encoding.ASCII.GetString(stream.ToArray()));
            return xmlDoc;
        }

        /// <summary>
        /// Updates one labour row by its id and returns false when no row has that id. The markup
        /// value stored here is replaced with "NA" the next time GetLaborTable runs.
        /// </summary>
        public bool SaveLaboursData(int intLabourId, string strLOE, string strRiskMitigation,
            string strMarkUpPercentage)
        {
            bool isSaved = false;
            try
            {
                // LET US FIRST FIND ITEM USING KEY AND MODIFY IT
                FinancialInfo.projectlabourcostRow dr = FinancialInfo.projectlabourcost.FindByid(intLabourId);

                // IF IT FOUND THEN UPDATE IT AND ACCEPT THE CHANGES
                if (dr != null)
                {
                    dr.LOE = strLOE;
                    dr.risk_mitigation = strRiskMitigation;
                    dr.markuppercentage = strMarkUpPercentage;
                    dr.AcceptChanges();
                    isSaved = true;
                }

            }
            catch (Exception ex)
            {
                throw new Exception("Unable to Save Labor data.", ex);
            }
            return isSaved;
        }

        /// <summary>
        /// Updates the expense with the given id or adds a new row when none exists. It returns
        /// true whenever no exception occurs.
        /// </summary>
        public bool SaveExpense(int intExpenseId, string strExpenseTypeId, string strExpenseName, string strDescription,
            string strReason, string strExpenseTotal)
        {
            bool isSaved = false;
            try
            {
                FinancialInfo.projectexpenseRow drExpense = FinancialInfo.projectexpense.FindByid(intExpenseId);
                // IF IT HAS NOT BEEN FOUND NEED TO ADD NEW ROW IN TABLE 
                if (drExpense == null)
                {
                    drExpense = FinancialInfo.projectexpense.NewprojectexpenseRow();
                    FinancialInfo.projectexpense.Rows.Add(drExpense);
                }
                drExpense.expensetype_id = strExpenseTypeId;
                drExpense.expense_name = strExpenseName;
                drExpense.description = strDescription;
                drExpense.reason = strReason;
                drExpense.expense_total = strExpenseTotal;
                drExpense.AcceptChanges();
                isSaved = true;
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to save Expense.", ex);
            }
            return isSaved;
        }

        /// <summary>
        /// Rows saved here were already accepted, so Delete marks them Deleted, and they stay in
        /// the table until changes are accepted again.
        /// </summary>
        public bool DeleteExpense(int intExpenseId)
        {
            bool isDeleted = false;
            try
            {
                FinancialInfo.projectexpenseRow dr = FinancialInfo.projectexpense.FindByid(intExpenseId);
                // IF IT FOUND FROM TABLE THEN DELETE IT
                if (dr != null)
                {
                    dr.Delete();
                    isDeleted = true;
                }
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to remove Expense.", ex);
            }
            return isDeleted;
        }

        /// <summary>
        /// Failures are written to the exception log instead of thrown; the caller only sees false.
        /// </summary>
        public bool SaveExpenseType(int intPrjTypeExpenseId, string strExpenseTypeId, string strRiskMitigation,
                string strExpenseTotal, string strMarkUpPercentage)
        {
            bool isSaved = false;
            try
            {
                FinancialInfo.projecttypeexpenseRow drPrjTypeExpense = FinancialInfo.projecttypeexpense.FindByid(intPrjTypeExpenseId);
                // IF IT HAS NOT BEEN FOUND NEED TO ADD NEW ROW IN TABLE 
                if (drPrjTypeExpense == null)
                {
                    drPrjTypeExpense = FinancialInfo.projecttypeexpense.NewprojecttypeexpenseRow();
                    FinancialInfo.projecttypeexpense.Rows.Add(drPrjTypeExpense);
                }
                drPrjTypeExpense.expensetype_id = strExpenseTypeId;
                drPrjTypeExpense.risk_mitigation = strRiskMitigation;
                drPrjTypeExpense.expensetype_total = strExpenseTotal;
                drPrjTypeExpense.markup_percentage = strMarkUpPercentage;
                drPrjTypeExpense.AcceptChanges();
                isSaved = true;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
            return isSaved;
        }

        /// <summary>
        /// Example: LOE 10, risk 2 and cost 50 give "600". The result is unformatted, so fractions
        /// keep all their digits.
        /// </summary>
        public string ProjectTotalCosts(double dblLOE, int intRiskMitigation, double dblLabourCost)
        {
            return ((dblLOE + intRiskMitigation) * dblLabourCost).ToString();
        }

        /// <summary>
        /// Risk is added to the expense amount as a flat value, not applied as a percentage.
        /// </summary>
        public string ProjectTotalExpense(int intRiskMitigation, double dblExpense)
        {
            return (intRiskMitigation + dblExpense).ToString();
        }

        /// <summary>
        /// Same shape as ProjectTotalCosts, with the zone rate in place of cost; LOE 10, risk 2 and
        /// rate 80 give "960".
        /// </summary>
        public string ProjectTotalListPrice(double dblLOE, int intRiskMitigation, double dblLabourRate)
        {
            return ((dblLOE + intRiskMitigation) * dblLabourRate).ToString();
        }

        /// <summary>
        /// A zero price returns "0%" to avoid dividing by zero.
        /// </summary>
        public string CalculateMarginPercentage(double dblTotalPrice, double dblTotalMargin)
        {
            if (dblTotalPrice == 0)
                return "0%";
            double dblMarginPercentage = (dblTotalMargin * 100) / dblTotalPrice;
            return GetFormattedValue(dblMarginPercentage, true);
        }

        /// <summary>
        /// The discount is a percentage: a price of 1000 with 15 gives 1000 - 150 = 850, formatted
        /// "850".
        /// </summary>
        public string CalculateAnticipatedSalesDiscount(double dblTotalPrice, double dblDiscount)
        {
            if (dblDiscount == 0)
                return GetFormattedValue(dblTotalPrice, false);
            double discountresult = dblTotalPrice - ((dblTotalPrice * dblDiscount) / 100);
            return GetFormattedValue(discountresult, false);
        }

        /// <summary>
        /// Grosses cost up so that the margin is the given share of the list price: 900 at 25 gives
        /// 90000/75 = 1200, shown as "1,200".
        /// </summary>
        public string CalculateListPriceExpenseAmount(double dblTotalExpenseCost, double dblMargin)
        {
            if (dblMargin == 0)
                return GetFormattedValue(dblTotalExpenseCost, false);
            double dblListPriceExpenseAmount = (dblTotalExpenseCost * 100) / (100 - dblMargin);
            return GetFormattedValue(dblListPriceExpenseAmount, false);
        }

        /// <summary>
        /// Share of the list price left after delivery cost: list 1200 and cost 900 give
        /// 300*100/1200 = 25, formatted "25%".
        /// </summary>
        public string CalculateListPriceExpensePercentage(double dblTotallistPriceExpenseAmount,
            double dblTotalExpenseDeliveryCost)
        {
            if (dblTotallistPriceExpenseAmount == 0)
                return "0%";
            double dblListPriceExpensePercentage = ((dblTotallistPriceExpenseAmount - dblTotalExpenseDeliveryCost) * 100) /
                        dblTotallistPriceExpenseAmount;
            return GetFormattedValue(dblListPriceExpensePercentage, true);
        }

        /// <summary>
        /// Margin over list price: 300 on 1200 gives "25%". A zero list price returns "0%".
        /// </summary>
        public string CalculateProfitMarginExpensePercentage(double dblTotalExpenseListPrice, double dblExpenseProfitMargin)
        {
            if (dblTotalExpenseListPrice == 0)
                return "0%";
            double dblProfitMarginPercentage = (dblExpenseProfitMargin * 100) / dblTotalExpenseListPrice;
            return GetFormattedValue(dblProfitMarginPercentage, true);
        }

        /// <summary>
        /// For "PM" this yields "(LOE PM + Risk Mitigation) * Labor Cost PM".
        /// </summary>
        public string GetTotalCostFormula(string strResourceType)
        {
            return "(LOE " + strResourceType + " + Risk Mitigation) * Labor Cost " + strResourceType;
        }

        /// <summary>
        /// For ["PM","DEV"], the loop builds "Labor Cost PM + Labor Cost DEV + ", and the last two
        /// characters are then removed, leaving "Labor Cost PM + Labor Cost DEV " with one trailing
        /// space. An empty array gives an empty string.
        /// </summary>
        public string GetTotalLaborCostFormula(string[] strResourceType)
        {
            StringBuilder totalcostformula = new StringBuilder();
            if (strResourceType.Length > 0)
            {
                foreach (var sType in strResourceType)
                {
                    totalcostformula.Append("Labor Cost " + sType + " + ");
                }
                totalcostformula.Remove(totalcostformula.Length - 2, 2);
            }

            return totalcostformula.ToString();
        }

        /// <summary>
        /// Math.Round defaults to rounding halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
        /// </summary>
        public double GetNonDecimalValue(double expression)
        {
            if (isRounded)
                return Math.Round(expression);

            if (isTruncated)
                return Math.Truncate(expression);

            return expression;
        }

        public double GetAbsoluteValue(double expression)
        {
            return Math.Abs(expression);
        }

        /// <summary>
        /// Percentages are rounded and given "%", so 37.5 becomes "38%". Amounts are rounded and
        /// then N-formatted, for example 1200 becomes "1,200.00", and the Replace strips ".00" to
        /// give "1,200".
        /// </summary>
        public string GetFormattedValue(double val, bool isPercentageValue)
        {
            if (isPercentageValue)
                return string.Format("{0:0}%", GetNonDecimalValue(val)).Replace(".00", "");

            return String.Format("{0:N}", GetNonDecimalValue(val)).Replace(".00", "");
        }
        #endregion
    }
}
