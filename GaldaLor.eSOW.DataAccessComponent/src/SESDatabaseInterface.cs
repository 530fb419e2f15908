/*
 * Loads reference rows from SQL Server views into typed DataTables that the caller supplies, with
 * one adapter class per table. Every adapter follows the same path. It reads the shared connection
 * string and its view name from the static fields of SESDBAccessThread, builds a SELECT with a
 * fixed column list, and lets a SqlDataAdapter open, query and close its own connection while
 * filling the table, then disposes the adapter. Any failure comes out as a generic Exception that
 * carries the original as its inner exception. Adapters hold no state, and each Fill runs on its
 * own connection, so parent and child tables are read by separate queries.
 */
using System;
using System.Linq;
using System.Security.Cryptography;

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Holds the settings every adapter reads. All fields are public, static and writable, and each
    /// Fill reads them when it builds its adapter. Assigning a new connection string or view name
    /// here therefore redirects every later load, but does not affect a Fill already in progress.
    /// </summary>
    public class SESDBAccessThread
    {
        /// <summary>
        /// Copied once from application settings when this class is first used, so a later change
        /// to the configured value is not seen unless this field is reassigned. It takes
        /// SESLocalConnectionString, not SESConnectionString from the same settings class.
        /// </summary>
        public static string SESConnectionString = Properties.Settings.Default.SESLocalConnectionString;

        /// <summary>
        /// Each view name is concatenated straight after FROM. It must be a valid SQL object name,
        /// and the view must expose every column that the matching adapter selects.
        /// </summary>
        public static string WBSCategoryTable = "vw_tmpSES_ServiceCategory";
        public static string WBSServiceTable = "vw_tmpSES_Services";
        public static string WBSTaskTable = "vw_tmpSES_Tasks";
        public static string WBSSubtaskTable = "vw_tmpSES_SubTasks";
        public static string WBSDeliverablesTable = "vw_tmpSES_Deliverables";
        public static string SolutionTypeTable = "vw_tmpSES_Solution";
        public static string ZoneCountryTable = "vw_tmpSES_Country";
        public static string ZoneResourceTable = "vw_tmpSES_ZoneResources";
        public static string GeoTable = "vw_tmpSES_Geo";
        public static string AreaTable = "vw_tmpSES_Area";
        public static string RegionTable = "vw_tmpSES_Region";
        public static string DistrictTable = "vw_tmpSES_District";
        public static string CountryTable = "vw_tmpSES_CountryBillingRules";
        public static string ExpenseTypeTable = "vw_tmpSES_ExpenseType";
        public static string LaborCostTable = "vw_tmpSES_LaborCost";
        public static string ProjectTypeTable = "vw_tmpSES_ProjectType";
        public static string ResourceTypeTable = "vw_tmpSES_ResourceType";
        public static string NoteTypeTable = "vw_tmpSES_NoteType";
        public static string ExclusionTable = "vw_tmpSES_Exclusion";
        public static string AssumptionTable = "vw_tmpSES_Assumption";
        public static string SubtaskJunctionTable = "vw_tmpSES_SubTask_Foreign_Languages";
        public static string TaskJunctionTable = "vw_tmpSES_Task_Foreign_Languages";
        public static string DeliverablesJunctionTable = "vw_tmpSES_Deliverable_Foreign_Languages";
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Fills the wbs category table with every row the view returns, including IsPartnerCategory
    /// and bu; the query applies no filter.
    /// </summary>
    public class categoryTableAdapter
    {
        /// <summary>
        /// Appends rows to the table passed in without clearing it first. Calling Fill twice on a
        /// table with no primary key duplicates rows, while with a primary key defined the second
        /// call refreshes the matching rows. The caller owns the table and must create it, normally
        /// inside a wbs dataset.
        /// </summary>
        public void Fill(GaldaLor.eSOW.Schema.wbs.categoryDataTable datatable)
        {
            // Declared outside the try so the finally block can reach it; it stays null if the
            // constructor throws.
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                // This constructor creates its own SqlConnection from the string. Fill opens it
                // and, because it was closed on entry, closes it again, so no connection stays
                // open after the call. Selected column names must match the typed table's columns,
                // or the adapter adds the unknown column to the table.
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, name, bu, IsPartnerCategory FROM " + SESDBAccessThread.WBSCategoryTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                // Every failure, from a bad connection string or unreachable server to a missing
                // view or column, is replaced by this fixed message. The real cause is only in
                // InnerException, so logging code has to unwrap it.
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                // Runs on success and on failure alike; Fill has already closed the connection it
                // opened.
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads services, where category_id links each service to a category id loaded by
    /// categoryTableAdapter; tasks link back here through service_id.
    /// </summary>
    public class serviceTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.serviceDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, category_id, name, partnumber FROM " + SESDBAccessThread.WBSServiceTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads tasks with their long description; service_id ties each task to a service row.
    /// </summary>
    public class taskTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.taskDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, service_id, name, desc_long FROM " + SESDBAccessThread.WBSTaskTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads the widest rows in this file: subtask text, effort inputs such as loe_constant_hours,
    /// loe_variables and multiplier, and the ordering columns index and task_index, tied to tasks
    /// through task_id.
    /// </summary>
    public class subtaskTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.subtaskDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                // ISNULL replaces a NULL bu with an empty string, so the typed bu column never
                // holds DBNull and its property can be read without a null check. index and group
                // are bracketed because both are reserved words in T-SQL, and task_name comes from
                // the view rather than from a join here.
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, task_id, name, uom, loe_constant_hours, loe_variables, ISNULL(bu,'') as bu, source, [index],task_name, multiplier, [group], desc_short, desc_long, resource_type, task_index, ui_ref, isZeroLevel FROM " + SESDBAccessThread.WBSSubtaskTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads deliverables, each attached to a subtask by subtask_id; desc and index are bracketed
    /// as T-SQL reserved words.
    /// </summary>
    public class deliverablesTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.deliverableDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, name, subtask_id, [desc], source, [index], ui_ref FROM " + SESDBAccessThread.WBSDeliverablesTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads per-language subtask text. Each row pairs a subtaskid and a language with short and
    /// long descriptions, apart from the desc_short and desc_long held on the subtask row itself.
    /// </summary>
    public class subtaskjunctionTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.subtask_junctionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, subtaskid, language, desc_short, desc_long FROM " + SESDBAccessThread.SubtaskJunctionTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads per-language deliverable text keyed by subtaskid, deliverableid and language.
    /// </summary>
    public class deliverablejunctionTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.wbs.deliverable_junctionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("SELECT id, subtaskid, deliverableid, language, [desc] FROM " + SESDBAccessThread.DeliverablesJunctionTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Fills the solution table of the solutions dataset with id and name only.
    /// </summary>
    public class solutiontypeTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.solutions.solutionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, [name] from " + SESDBAccessThread.SolutionTypeTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Fills the country table of the zone dataset; designation is loaded as stored, with no
    /// mapping in this code.
    /// </summary>
    public class zonecountryTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.zone.countryDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, [name], designation from " + SESDBAccessThread.ZoneCountryTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads rates per zone and resource_type_id. isactive is selected but not filtered on, so
    /// inactive rates arrive too and callers must check it.
    /// </summary>
    public class zoneresourceTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.zone.zone_resourcesDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, zone,resource_type_id, rate, isactive from " + SESDBAccessThread.ZoneResourceTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Top of a four-level location chain: areas point to geo rows by geo_id, regions to areas by
    /// area_id, and districts to regions by region_id. Inactive rows are loaded along with active
    /// ones.
    /// </summary>
    public class geoTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.geoDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, location, isactive from " + SESDBAccessThread.GeoTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Second level of the chain; geo_id refers to an id loaded by geoTableAdapter.
    /// </summary>
    public class areaTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.areaDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, geo_id, location, isactive from " + SESDBAccessThread.AreaTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Third level; area_id refers to an area row.
    /// </summary>
    public class regionTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.regionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, area_id, location, isactive from " + SESDBAccessThread.RegionTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Lowest level; region_id refers to a region row.
    /// </summary>
    public class districtTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.districtDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, region_id, location, isactive from " + SESDBAccessThread.DistrictTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Fills SeedDataSet.country from the billing-rules view, a different table from the one
    /// zonecountryTableAdapter fills. Each row combines a bill-to country, a service-recipient
    /// country, the party the purchase order is issued to, the applicable terms and a url.
    /// </summary>
    public class countryTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.countryDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, bill_customer_country, service_recipient_country, purchase_order_issued_to, applicable_term_condition, url from " + SESDBAccessThread.CountryTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads expense types described by nature and type, inactive ones included.
    /// </summary>
    public class expensetypeTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.expensetypeDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, nature, type, isactive from " + SESDBAccessThread.ExpenseTypeTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads labor cost keyed by resource_type_id like the zone rates, but by geoid instead of
    /// zone.
    /// </summary>
    public class laborcostTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.laborcostDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, geoid, resource_type_id, cost, isactive from " + SESDBAccessThread.LaborCostTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads project types with their description, active or not.
    /// </summary>
    public class projecttypeTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.projecttypeDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, [type], description, isactive from " + SESDBAccessThread.ProjectTypeTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads resource types, whose ids are what zone rates and labor costs refer to through
    /// resource_type_id.
    /// </summary>
    public class resourcetypeTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.resourcetypeDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, title, abbreviation, isactive from " + SESDBAccessThread.ResourceTypeTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Loads note types as id, type and isactive only.
    /// </summary>
    public class notetypeTableAdapter
    {
        public void Fill(GaldaLor.eSOW.Schema.SeedDataSet.notetypeDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, type, isactive from " + SESDBAccessThread.NoteTypeTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Fills the exclusions dataset, reached through global:: because it lives in the global
    /// namespace, not in Schema with the other datasets. Each row holds a category and the wording
    /// in text.
    /// </summary>
    public class exclusionTableAdapter
    {
        public void Fill(global::exclusions.exclusionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, category, [text] from " + SESDBAccessThread.ExclusionTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}

namespace GaldaLor.eSOW.DataAccessComponent
{
    /// <summary>
    /// Same shape as exclusionTableAdapter, reading category and text for assumptions from their
    /// own view.
    /// </summary>
    public class assumptionTableAdapter
    {
        public void Fill(global::assumptions.assumptionDataTable datatable)
        {
            System.Data.SqlClient.SqlDataAdapter sesAdapter = null;

            try
            {
                sesAdapter = new System.Data.SqlClient.SqlDataAdapter("select id, category, [text] from " + SESDBAccessThread.AssumptionTable, SESDBAccessThread.SESConnectionString);
                sesAdapter.Fill(datatable);
            }
            catch (Exception dbloadexp)
            {
                throw new System.Exception("There is problem of loading data from database. Please contact System Administrator", dbloadexp);
            }
            finally
            {
                if (sesAdapter != null)
                    sesAdapter.Dispose();
            }
        }
    }
}
