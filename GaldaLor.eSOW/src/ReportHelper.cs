/*
 * Supplies the names and descriptions used in statement-of-work reports. Encrypted XML seed files
 * are decrypted, read into typed DataTables and cached in fields on first use. English
 * descriptions come from tables the manager already holds, and other languages come from junction
 * tables filtered by the current culture. Descriptions edited in scope are taken from the
 * manager's scope tables, serialized to XML and queried by XPath. Every description has its CDATA
 * markers removed and then either goes through getXml and the XSLT in ConvertHTMLToWordMLText to
 * become WordML body markup, or through getPlainText to become plain text, with a culture-named
 * "No data found" message as the fallback.
 */
using System;
using System.IO;
using System.Xml;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.Xml.Xsl;
using Syncfusion.Windows.Forms.Chart;

using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library;
using Enumerations = GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.Entity;
using static GaldaLor.eSOW.Entity.ProjectExceptions;
using static GaldaLor.eSOW.Entity.Financial;

namespace GaldaLor.eSOW
{
	/// <summary>
	/// Compiled XSL for HMTL to WORDML conversion
	///	This class contains all the methods available for reports and also some more utility methods used for data preparation.
	/// </summary>
	public class ReportHelper
	{
		/// <summary>
		/// Set only by the constructor that takes a manager; nearly every lookup dereferences it,
		/// so an instance built with the parameterless constructor can only use getXml,
		/// ConvertHTMLToWordMLText and ConvertExecutiveSummaryDescText.
		/// </summary>
		private ManagerClass _manager;
		/// <summary>
		/// Filled on the first call to GetResourceTypeInLocalCulture and kept for the life of the
		/// instance, so later culture changes do not reload it.
		/// </summary>
		private SeedDataSet.resourcetypeDataTable _resourceDt;
		/// <summary>
		/// One dataset holding the geo, region, area and district tables; the four Get...Data
		/// properties share it and load it on first access.
		/// </summary>
		private SeedDataSet dsGARDDataSet;
		/// <summary>
		/// Cache for GetExpenseTypeInLocalCulture, loaded once per instance like the resource type
		/// table.
		/// </summary>
		SeedDataSet.expensetypeDataTable expenseType;
		/// <summary>
		/// For storing task junction data table. This has to be same for any language as the data is consistent for all. So, once we load the data the 
		/// same table will be used for all the request directly from cache.
		/// </summary>
		private wbs.task_junctionDataTable _taskJunctionDT;
		/// <summary>
		/// For storing data of subtask xml.This has to be same for any language as the data is consistent for all. So, once we load the data the 
		/// same table will be used for all the request directly from cache.
		/// </summary>
		private wbs.subtask_junctionDataTable _junctionDT;
		/// <summary>
		/// For storing data of deliverablers xml and caching it. This has to be same for any language as the data is consistent for all. So, once we load the data the 
		/// same table will be used for all the request directly from cache.
		/// </summary>
		private wbs.deliverable_junctionDataTable _deliverableJunctionDT;
		/// <summary>
		/// For storing exclusions junction data table. This has to be same for any language as the data is consistent for all. So, once we load the data the 
		/// same table will be used for all the request directly from cache.
		/// </summary>
		private exclusions.junctionDataTable _junctionDTexclusions;
		/// <summary>
		/// For storing assumptions junction data table. This has to be same for any language as the data is consistent for all. So, once we load the data the 
		/// same table will be used for all the request directly from cache.
		/// </summary>
		private assumptions.junctionDataTable _junctionDTassumptions;
		private ExclusionInclusionManager exclusionInclusionManager =new ExclusionInclusionManager ();

		/// <summary>
		/// Static, so every instance shares one transform; ConvertHTMLToWordMLText loads the
		/// stylesheet into it again on every call before transforming.
		/// </summary>
		public static XslCompiledTransform xslHTML_to_WordML = new XslCompiledTransform();

		
		/// <summary>
		/// Leaves _manager null; see the note on the _manager field for which members still work.
		/// </summary>
		public ReportHelper()
		{
		}

		/// <summary>
		/// For initializing class with manager object.
		/// </summary>
		/// <param name="manager">manager object</param>
		public ReportHelper(ManagerClass manager)
		{
			_manager=manager;
		}


		#region Private Methods


		/// <summary>
		/// For loading all resources with the culture sent as specified is CurrentCulture property of library.common class.
		/// </summary>
		/// <returns>dataset object</returns>
		private SeedDataSet.resourcetypeDataTable GetResourceTypeInLocalCulture()
		{
			// Lazy load: once the table exists it is returned as is, even if empty or if the
			// culture has since changed.
			if (_resourceDt == null)
			{
				_resourceDt = new SeedDataSet.resourcetypeDataTable();
				// The decrypted XML text is turned back into bytes so that ReadXml can read it
				// from a stream; the using block disposes the stream once reading ends.
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.RESOURCE_TYPE_FILE_PATH);
				byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_resourceDt.ReadXml(memData);
			}
			return _resourceDt;
		}
	
		
		/// <summary>
		/// For loading all GARD with the culture sent as specified is CurrentCulture property of library.common class.
		/// </summary>
		/// <returns>dataset object</returns>
		private SeedDataSet GetGARDInLocalCulture()
		{
			//Getting all Geo, region, area and district
			if (dsGARDDataSet == null)
			{
				dsGARDDataSet = new SeedDataSet();
				string FileData = EncryptDecrypt.DecryptFile(_manager.General_Information_Manager.GARD_FILE_PATH);
				byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);

				using(memData)
					dsGARDDataSet.ReadXml(memData);
			}
			return dsGARDDataSet;				
		}
		/// <summary>
		/// Each of these four properties forces the GARD load when the dataset is still null, then
		/// returns one table of that shared dataset.
		/// </summary>
		private SeedDataSet.geoDataTable GetGeoData
		{
			get
			{
				if (dsGARDDataSet==null)
					GetGARDInLocalCulture();
				return dsGARDDataSet.geo;
			}
		}
		private SeedDataSet.areaDataTable GetAreaData
		{
			get
			{
				if (dsGARDDataSet==null)
					GetGARDInLocalCulture();
				return dsGARDDataSet.area;
			}
		}
		private SeedDataSet.regionDataTable GetRegionData
		{
			get
			{
				if (dsGARDDataSet==null)
					GetGARDInLocalCulture();
				return dsGARDDataSet.region;
			}
		}
		private SeedDataSet.districtDataTable GetDistrictData
		{
			get
			{
				if (dsGARDDataSet==null)
					GetGARDInLocalCulture();
				return dsGARDDataSet.district;
			}
		}
		private SeedDataSet.expensetypeDataTable GetExpenseTypeInLocalCulture()
		{
			if (expenseType == null)
			{
				expenseType = new SeedDataSet.expensetypeDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Financial_Manager.EXPENSE_TYPE_FILE_PATH);
				byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					expenseType.ReadXml(memData);
			}
			return expenseType;
		}
		#endregion
		#region Get Name from ID

		/// <summary>
		/// These lookups pass straight through to the manager's sub-managers and add no caching or
		/// fallback of their own, so unknown or null ids behave however those managers handle them.
		/// </summary>
		public string GetResourceById(string id)
		{
			return _manager.Financial_Manager.GetResourceTypeById(id);
			
		}
		public string GetResourceIdByAbbreviation(string abbr)
		{
			return _manager.Financial_Manager.GetResourceId(abbr);
		}
		public string GetProjectTypeById(string id)
		{
			return _manager.General_Information_Manager.GetProjectTypeById(id);
		}

		/// <summary>
		/// For getting geo for the provided geo id. Provided data is first converted to the language selected by user.Result will be shown as per user language.This is for CA enhancement.
		/// </summary>
		/// <param name="id">geo Id</param>
		/// <returns>geo name</returns>
		public string GetGeoById(string id)
		{
			return _manager.General_Information_Manager.GetGeoById(id);
			
		}

		/// <summary>
		/// For getting area for the provided area id. Provided data is first converted to the language selected by user.Result will be shown as per user language.This is for CA enhancement.
		/// </summary>
		/// <param name="id">area Id</param>
		/// <returns>area name</returns>
		public string GetAreaById(string id)
		{
			return _manager.General_Information_Manager.GetAreaById(id);			
		}

		/// <summary>
		/// For getting region for the provided region id. Provided data is first converted to the language selected by user.Result will be shown as per user language.This is for CA enhancement.
		/// </summary>
		/// <param name="id">region Id</param>
		/// <returns>region name</returns>
		public string GetRegionById(string id)
		{
			return _manager.General_Information_Manager.GetRegionById(id);			
		}

		/// <summary>
		/// For getting district for the provided district id. Provided data is first converted to the language selected by user.Result will be shown as per user language.This is for CA enhancement.
		/// </summary>
		/// <param name="id">district Id</param>
		/// <returns>district text</returns>
		public string GetDistrictById(string id)
		{
			return _manager.General_Information_Manager.GetDistrictById(id);			
		}


		/// <summary>
		/// Getting resoucrces xml in current language set.
		/// </summary>
		/// <returns></returns>
		public XmlDocument GetResourcesXML()
		{
			return _manager.Financial_Manager.GetResourcesXML();			
		}
		#endregion

		#region Getting expensetype

		/// <summary>
		/// For getting expense id for the provided expense type.Provided data is first converted to the language selected by user.This is for CA enhancement.
		/// </summary>
		/// <param name="expenseType">expenseType Id</param>
		/// <returns>expenseType name</returns>
		public string GetExpenseIdByType(string expenseType)
		{
			return _manager.Financial_Manager.GetExpenseypeId(expenseType);
		}
		#endregion
		#region Getting expense type By Id
		
		/// <summary>
		/// For getting expenseType for the provided expense Id.Provided data is first converted to the language selected by user.This is for CA enhancement.
		/// </summary>
		/// <param name="expenseId">expense Id</param>
		/// <returns>expense type name</returns>
		public string GetExpenseTypeById(string expenseId)
		{
			return _manager.Financial_Manager.GetExpenseTypeById(expenseId);
			
		}
		#endregion

		/// <summary>
		/// Get the solution name  from the provide solution id
		/// </summary>
		/// <param name="solutionId"></param>
		/// <returns></returns>
		public String GetSolutionTypeById(String solutionId)
		{
            return _manager.Project_Details_Manager.GetSolutionTypeById(solutionId);
		}
		#region Getting deliverables

		/// <summary>
		/// Returns the raw deliverable description as stored in the scope table, with no HTML
		/// conversion, or an empty string when no deliverable has this id.
		/// </summary>
		public string GetDeliverableDesc(string id)
		{
			XmlDocument xmlDoc = new XmlDocument();
			StringWriter sw = new StringWriter();			

			// ToTable copies only the rows visible through the default view, and WriteXml without
			// schema names each row element after the table, which the "//deliverable" XPath below
			// depends on.
			_manager.Project_Scope_Manager.scopeDeliverables.DefaultView.ToTable().WriteXml(sw, false);

			xmlDoc.LoadXml(sw.ToString());
            // Only the first matching deliverable is used; a missing desc element also yields the
            // empty string.
            XmlNode myDataXMLNodes = xmlDoc.SelectSingleNode("//deliverable[id='" + id + "']/desc");
            return myDataXMLNodes == null ? "" : myDataXMLNodes.InnerText;
		}
		
		/// <summary>
		/// Get the description of the deliverable from xml specified in language selected by user
		/// </summary>
		/// <param name="id">deliverable id</param>
		/// <returns>deliverable description</returns>
		public string GetDeliverableDescDataFromSeed(string id)
		{
			// Reads and decrypts the culture-specific WBS file on every call, with no caching,
			// then returns the first row's desc or an empty string when the id is absent.
			wbs.deliverableDataTable dt=new wbs.deliverableDataTable();
			string FileData = EncryptDecrypt.DecryptFile(Common.GetCultureSpecificPath(_manager.Project_Scope_Manager.WBS_FILE_PATH));
			byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
			System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
			using(memData)
				dt.ReadXml(memData);
			wbs.deliverableRow[] dr;
			dr=(wbs.deliverableRow[])dt.Select("id = '" + id + "'");
			if(dr == null || dr.Length == 0)
				return "";
			return  dr[0].desc;
		}

		#endregion

		#region Getting group for sub task from subtask.xml

		public string GetGroup(string id)
		{
			wbs.subtaskDataTable dt=new wbs.subtaskDataTable();
			// The freshly created table is replaced at once by the manager's subtask table; when
			// that is null, or no row has this id, the result is an empty string.
			dt=_manager.Project_Scope_Manager.ScopeSubTaskDT;
			if(dt!=null)
			{
				wbs.subtaskRow[] dr;
				dr=(wbs.subtaskRow[])dt.Select("id = '" + id + "'");
				if(dr == null || dr.Length == 0)
					return "";
				return dr[0].group;
			}
			return "";

		}
		#endregion
		#region GetTaskJunctionData
		/// <summary>
		/// For getting data for task junction data table. It gets data from the xml file and then returns the collection with the language selected by user.
		/// This data is same for all the languages so once loaded it won't be loaded again.
		/// </summary>
		/// <returns>task junction table</returns>
		private wbs.task_junctionDataTable GetTaskJunctionData()
		{
			// The file is read only when nothing is cached or the cached table is empty; a
			// non-empty cache skips the decrypt.
			if (_taskJunctionDT == null || _taskJunctionDT.Rows.Count == 0)
			{
				_taskJunctionDT = new wbs.task_junctionDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.TASK_JUNCTION_FILE_PATH);
				// Unlike the seed loaders above, the junction files are re-encoded as UTF-16
				// before ReadXml parses them.
				byte[] data = System.Text.Encoding.Unicode.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_taskJunctionDT.ReadXml(memData);
			}

			//Loading all data in a selected language only
			wbs.task_junctionRow[] dr=(wbs.task_junctionRow[])_taskJunctionDT.Select("country_id='" + Convert.ToInt16(Common.CurrentCulture) + "'");
			if (dr != null && dr.Length > 0)
			{
				// The cache is replaced by the filtered copy, so the narrowing lasts for this
				// instance. Example: a cache holding rows for country_id 1 and 2 with culture
				// value 2 keeps only the country 2 rows; a later call for culture 1 finds no match
				// and returns that country 2 table unchanged.
				_taskJunctionDT = new wbs.task_junctionDataTable();
				//Loading data in same culture as is the current culture set
				foreach (wbs.task_junctionRow rw in dr)
					_taskJunctionDT.LoadDataRow(rw.ItemArray, true);
			}

			return _taskJunctionDT;
		}


		#endregion

		#region Get Task Name from TaskXML

		/// <summary>
		/// Gets the Task Title based on the passed Id
		/// </summary>
		/// <param name="id">id is the task title id</param>
		/// <returns>Name of the Task selected</returns>		
		public string GetTaskName(string id)
		{
			// Returns the task's long description as WordML, not its title. English reads the task
			// table held by the WBS manager; other cultures read the junction table by task_id. An
			// unknown id or an empty description gives an empty string, and there is no try/catch,
			// so conversion errors reach the caller.
			string str = "";
			
			if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
			{
				wbs.taskDataTable dt = new wbs.taskDataTable();
				dt=_manager.Wbs_Manager.WBSDS.task;
				if(dt != null)
				{
					wbs.taskRow[] dr;
					dr=(wbs.taskRow[])dt.Select("id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					// Only the first matching row is used; CDATA markers stored as literal text
					// are stripped so the HTML inside can be parsed as XML.
					string str_desc=dr[0].desc_long;
					str_desc=str_desc.Replace("<![CDATA[", string.Empty);
					str_desc=str_desc.Replace("]]>", string.Empty);
					if (str_desc!="")
					{
						// The DIV wrapper makes the fragment a single element inside getXml's
						// dataroot root.
						str_desc = getXml("<DIV>" + str_desc + "</DIV>");
						str = ConvertHTMLToWordMLText(str_desc);
					}
				}
			}
			else
			{
				wbs.task_junctionDataTable subTaskDataTable=GetTaskJunctionData();
				wbs.task_junctionRow[] dr;
				dr=(wbs.task_junctionRow[])subTaskDataTable.Select("task_id = '" + id + "'");
				if(dr == null || dr.Length == 0)
					return "";
				string desc_long=dr[0].desc_long;
				desc_long=desc_long.Replace("<![CDATA[", string.Empty);
				desc_long=desc_long.Replace("]]>", string.Empty);
				if (desc_long!="")
				{
					desc_long = getXml("<DIV>" + desc_long + "</DIV>");
					str = ConvertHTMLToWordMLText(desc_long);
				}
			}
			return str;
		}

		#endregion

		#region Get Desc for subtask from WBSXML

		#region GetWBSJunctionData
		/// <summary>
		/// Same load-once-then-filter-by-country_id scheme as GetTaskJunctionData, for subtask
		/// descriptions; the filtered copy replaces the cache in the same way.
		/// </summary>
		private wbs.subtask_junctionDataTable GetWBSJunctionData()
		{
			if (_junctionDT == null || _junctionDT.Rows.Count == 0)
			{
				_junctionDT = new wbs.subtask_junctionDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.JUNCTION_FILE_PATH);
				byte[] data = System.Text.Encoding.Unicode.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_junctionDT.ReadXml(memData);
			}

			//Loading all data in a selected language only
			wbs.subtask_junctionRow[] dr=(wbs.subtask_junctionRow[])_junctionDT.Select("country_id='" + Convert.ToInt16(Common.CurrentCulture) + "'");
			if (dr != null && dr.Length > 0)
			{
				_junctionDT = new wbs.subtask_junctionDataTable();
				//Loading data in same culture as is the current culture set
				foreach (wbs.subtask_junctionRow rw in dr)
					_junctionDT.LoadDataRow(rw.ItemArray, true);
			}

			return _junctionDT;
		}


		/// <summary>
		/// Deliverable counterpart of the subtask junction loader, with the same caching and
		/// culture filtering.
		/// </summary>
		private wbs.deliverable_junctionDataTable GetWBSDeliverableJunctionData()
		{
			if (_deliverableJunctionDT == null || _deliverableJunctionDT.Rows.Count == 0)
			{
				_deliverableJunctionDT = new wbs.deliverable_junctionDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.DELIVERABLE_JUNCTION_FILE_PATH);
				byte[] data = System.Text.Encoding.Unicode.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_deliverableJunctionDT.ReadXml(memData);
			}

			//Loading all data in a selected language only
			wbs.deliverable_junctionRow[] dr=(wbs.deliverable_junctionRow[])_deliverableJunctionDT.Select("country_id='" + Convert.ToInt16(Common.CurrentCulture) + "'");
			if (dr != null && dr.Length > 0)
			{
				_deliverableJunctionDT = new wbs.deliverable_junctionDataTable();
				//Loading data in same culture as is the current culture set
				foreach (wbs.deliverable_junctionRow rw in dr)
					_deliverableJunctionDT.LoadDataRow(rw.ItemArray, true);
			}

			return _deliverableJunctionDT;
		}

		/// <summary>
		/// Exclusion counterpart of the junction loaders; the filtered copy replaces the cache in
		/// the same way.
		/// </summary>
		private exclusions.junctionDataTable GetExclusionJunctionData()
		{
			if (_junctionDTexclusions == null || _junctionDTexclusions.Rows.Count == 0)
			{
				_junctionDTexclusions = new exclusions.junctionDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Exceptions_Manager.Exclusion_Xml_File_Path);
				// The exclusion and assumption files are re-encoded as ASCII, while the WBS
				// junction files above use UTF-16.
				byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_junctionDTexclusions.ReadXml(memData);
			}

			//Loading all data in a selected language only
			exclusions.junctionRow[] dr=(exclusions.junctionRow[])_junctionDTexclusions.Select("country_id='" + Convert.ToInt16(Common.CurrentCulture) + "'");
			if (dr != null && dr.Length > 0)
			{
				_junctionDTexclusions = new exclusions.junctionDataTable();
				//Loading data in same culture as is the current culture set
				foreach (exclusions.junctionRow rw in dr)
					_junctionDTexclusions.LoadDataRow(rw.ItemArray, true);
			}

			return _junctionDTexclusions;
		}

		/// <summary>
		/// Assumption counterpart of GetExclusionJunctionData, with the same caching and narrowing
		/// rules.
		/// </summary>
		private assumptions.junctionDataTable GetAssumptionsJunctionData()
		{
			if (_junctionDTassumptions == null || _junctionDTassumptions.Rows.Count == 0)
			{
				_junctionDTassumptions = new assumptions.junctionDataTable();
				string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Exceptions_Manager.Assumption_Xml_File_Path);
				byte[] data = System.Text.Encoding.ASCII.GetBytes(FileData);
				System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
				using(memData)
					_junctionDTassumptions.ReadXml(memData);
			}

			//Loading all data in a selected language only
			assumptions.junctionRow[] dr=(assumptions.junctionRow[])_junctionDTassumptions.Select("country_id='" + Convert.ToInt16(Common.CurrentCulture) + "'");
			if (dr != null && dr.Length > 0)
			{
				_junctionDTassumptions = new assumptions.junctionDataTable();
				//Loading data in same culture as is the current culture set
				foreach (assumptions.junctionRow rw in dr)
					_junctionDTassumptions.LoadDataRow(rw.ItemArray, true);
			}
			return _junctionDTassumptions;
		}



		#endregion

		/// <summary>
		/// WordML for a subtask's long description taken from seed data: English from the manager's
		/// subtask table by id, other cultures from the junction table by subtask_id. An unknown id
		/// returns an empty string; a null English table leaves str empty, so getXml supplies the
		/// no-data message.
		/// </summary>
		public string ConvertLongDescDataFromSeed(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.subtaskDataTable dt = new wbs.subtaskDataTable();
					dt=_manager.Project_Scope_Manager.ScopeSubTaskDT;					
					if(dt != null)
					{
						wbs.subtaskRow[] dr;
						dr=(wbs.subtaskRow[])dt.Select("id = '" + id + "'");
						if(dr == null || dr.Length == 0)
							return "";
						str=dr[0].desc_long;
					}
				}
				else
				{
					wbs.subtask_junctionDataTable subTaskDataTable=GetWBSJunctionData();
					wbs.subtask_junctionRow[] dr;
					dr=(wbs.subtask_junctionRow[])subTaskDataTable.Select("subtask_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					str=dr[0].desc_long;
				}
				// The stored text may be wrapped in literal CDATA markers; removing them leaves
				// bare HTML, which is not wrapped in a DIV here, so several top-level elements can
				// sit directly under dataroot.
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				// Any failure, such as HTML that is not well-formed, still returns WordML:
				// getXml("") yields dataroot holding a red one-item list that says no data exists
				// for the current culture.
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// WordML for a subtask's long description as currently held in the scope table. When no
		/// subtask matches, the node list is empty, its indexer returns null and the InnerText
		/// access throws, which the catch turns into the no-data WordML.
		/// </summary>
		public string ConvertScopeSubTasksLongDesc(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				// Serializes the default view of scopeSubTasks so XPath can select the subtask by
				// its id child element.
				_manager.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());
				
                

				XmlNodeList myDataXMLNodes = xmlDoc.SelectNodes("//subtask[id='" + id + "']/desc_long");
                string str = myDataXMLNodes[0].InnerText;
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// Chooses the source of a subtask's long description. A non-empty strDesc wins and is
		/// converted directly; otherwise "false" reads seed data, and "true" or any other flag
		/// value reads the scope table.
		/// </summary>
		public string getSubTaskLongDesc(string subTaskID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				// A null strDesc does not equal the empty string, so it goes to the else branch,
				// where Replace throws and the catch returns the no-data WordML.
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertLongDescDataFromSeed(subTaskID);
					}
					else if (strEditFalg == "true")
					{
						finalStr = ConvertScopeSubTasksLongDesc(subTaskID);
					}
					else
					{
						finalStr = ConvertScopeSubTasksLongDesc(subTaskID);
					}
				
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
					// Text made up only of CDATA markers, such as "<![CDATA[]]>", is empty after
					// stripping, so finalStr stays an empty string rather than becoming the
					// no-data message.
					if (strDesc!="")
					{
						strDesc = getXml("<DIV>" + strDesc + "</DIV>");
						finalStr = ConvertHTMLToWordMLText(strDesc);
					}
				}

				return finalStr;
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}
		/// <summary>
		/// Plain-text twin of getSubTaskLongDesc with the same routing; its failures give the
		/// no-data sentence as a plain string, not as WordML.
		/// </summary>
		public string getSubTaskLongDescText(string subTaskID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertLongDescDataFromSeedText(subTaskID);
					}
					else if (strEditFalg == "true")
					{
						finalStr = ConvertScopeSubTasksLongDescText(subTaskID);
					}
					else
					{
						finalStr = ConvertScopeSubTasksLongDescText(subTaskID);
					}
				
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
					// Unlike the deliverable text router, an empty plain-text result is returned
					// as is and not replaced by the no-data sentence.
					finalStr =getPlainText(strDesc);
				}

				return finalStr;
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Plain-text version of ConvertLongDescDataFromSeed: an unknown id still returns an empty
		/// string, but a description that is empty after cleaning returns the no-data sentence.
		/// </summary>
		public string ConvertLongDescDataFromSeedText(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.subtaskDataTable dt = new wbs.subtaskDataTable();
					dt=_manager.Project_Scope_Manager.ScopeSubTaskDT;					
					if(dt != null)
					{
						wbs.subtaskRow[] dr;
						dr=(wbs.subtaskRow[])dt.Select("id = '" + id + "'");
						if(dr == null || dr.Length == 0)
							return "";
						str=dr[0].desc_long;
					}
				}
				else
				{
					wbs.subtask_junctionDataTable subTaskDataTable=GetWBSJunctionData();
					wbs.subtask_junctionRow[] dr;
					dr=(wbs.subtask_junctionRow[])subTaskDataTable.Select("subtask_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					str=dr[0].desc_long;
				}
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				// The emptiness check comes after Trim and marker removal, so whitespace-only or
				// marker-only text also counts as no data.
				if(str == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return getPlainText(str); 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Plain-text version of ConvertScopeSubTasksLongDesc; a missing subtask throws on the null
		/// node and lands in the catch, giving the no-data sentence.
		/// </summary>
		public string ConvertScopeSubTasksLongDescText(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				_manager.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());
				
                

				XmlNodeList myDataXMLNodes = xmlDoc.SelectNodes("//subtask[id='" + id + "']/desc_long");
                string str = myDataXMLNodes[0].InnerText;
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				if(str == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return getPlainText(str); 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Same lookup as ConvertLongDescDataFromSeed but reads desc_short; an unknown id returns
		/// an empty string and failures return the no-data WordML.
		/// </summary>
		public string ConvertShortDescDataFromSeed(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.subtaskDataTable dt=new wbs.subtaskDataTable();
					dt=_manager.Project_Scope_Manager.ScopeSubTaskDT;					
					if(dt != null)
					{
						wbs.subtaskRow[] dr;
						dr=(wbs.subtaskRow[])dt.Select("id = '" + id + "'");
						if(dr == null || dr.Length == 0)
							return "";
						str=dr[0].desc_short;
					}
				}
				else
				{
					wbs.subtask_junctionDataTable subTaskDataTable=GetWBSJunctionData();
					wbs.subtask_junctionRow[] dr;
					dr=(wbs.subtask_junctionRow[])subTaskDataTable.Select("subtask_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					str=dr[0].desc_short;
				}
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// Short-description counterpart of ConvertScopeSubTasksLongDesc, selecting desc_short from
		/// the serialized scope subtasks.
		/// </summary>
		public string ConvertScopeSubTasksShortDesc(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				_manager.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());
				
                

				XmlNodeList myDataXMLNodes = xmlDoc.SelectNodes("//subtask[id='" + id + "']/desc_short");
                string str = myDataXMLNodes[0].InnerText;
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// Same routing as getSubTaskLongDesc, applied to short descriptions.
		/// </summary>
		public string getSubTaskShortDesc(string subTaskID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertShortDescDataFromSeed(subTaskID);
					}
					else if (strEditFalg == "true")
					{
						finalStr = ConvertScopeSubTasksShortDesc(subTaskID);
					}
					else
					{
						finalStr = ConvertScopeSubTasksShortDesc(subTaskID);
					}
				
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
					if (strDesc!="")
					{
						strDesc = getXml("<DIV>" + strDesc + "</DIV>");
						finalStr = ConvertHTMLToWordMLText(strDesc);
					}
				}

				return finalStr;
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		
		/// <summary>
		/// WordML for a deliverable from seed data. English decrypts the WBS file on every call,
		/// using the path without culture adjustment and UTF-16 bytes; other cultures use the
		/// cached deliverable junction table.
		/// </summary>
		public string ConvertDeliverableDescDataFromSeed(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.deliverableDataTable dt=new wbs.deliverableDataTable();
					string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.WBS_FILE_PATH);
					byte[] data = System.Text.Encoding.Unicode.GetBytes(FileData);
					System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
					using(memData)
						dt.ReadXml(memData);
					wbs.deliverableRow[] dr;
					dr=(wbs.deliverableRow[])dt.Select("id = '" + id + "'");
					// The English miss returns the no-data sentence as plain text, while the
					// other-culture miss just below returns an empty string.
					if(dr == null || dr.Length == 0)
						return "No data found in language " + Common.CurrentCulture + " for this point";
					string tempStr =dr[0].desc;
					// Matches only when the text opens with a bare <div>, <ul> or <p> tag, in any
					// case. Example: "Plan review" becomes "<div>Plan review</div>", while
					// "<P>Plan</P>" is kept; leading whitespace or a tag with attributes also
					// leads to wrapping.
					Regex obj = new Regex(@"^(\<div\>|\<ul\>|\<p\>)",(RegexOptions.IgnoreCase));
					if (obj.IsMatch(tempStr))
					{
						str=tempStr;
					}
					else
					{
						str="<div>" + tempStr + "</div>" ;
					}
				}
				else
				{
					wbs.deliverable_junctionDataTable deliverableJunctionTable=GetWBSDeliverableJunctionData();
					wbs.deliverable_junctionRow[] dr;
					dr=(wbs.deliverable_junctionRow[])deliverableJunctionTable.Select("deliverable_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					string tempStr =dr[0].desc;
					// An empty junction description leaves str empty, so getXml supplies the
					// no-data message in WordML.
					if (tempStr != "" )
					{

						Regex obj = new Regex(@"^(\<div\>|\<ul\>|\<p\>)",(RegexOptions.IgnoreCase));
						if (obj.IsMatch(tempStr))
						{
							str=tempStr;
						}
						else
						{
							str="<div>" + tempStr + "</div>";
						}
					}
				}
				
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// WordML for a deliverable's description as held in the scope table; a missing deliverable
		/// makes SelectSingleNode return null, and the InnerText access throws into the catch.
		/// </summary>
		public string ConvertDeliverableDesc(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				_manager.Project_Scope_Manager.scopeDeliverables.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());
				

                XmlNode myDataXMLNodes = xmlDoc.SelectSingleNode("//deliverable[id='" + id + "']/desc");
                string str=myDataXMLNodes.InnerText;
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				return ConvertHTMLToWordMLText(getXml(str));
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// Unlike the subtask routers, these are two separate ifs: a flag that is neither "true"
		/// nor "false" leaves finalStr empty.
		/// </summary>
		public string getDeliverableDesc(string deliverableID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertDeliverableDescDataFromSeed(deliverableID);
					}
					if (strEditFalg == "true")
					{
						finalStr = ConvertDeliverableDesc(deliverableID);
					}
				
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
                    if (strDesc != "")
                    {
                        strDesc = getXml("<DIV>" + strDesc + "</DIV>");
                        finalStr = ConvertHTMLToWordMLText(strDesc);
                    }
				}
				return finalStr;
			}
			catch
			{
				return ConvertHTMLToWordMLText(getXml(""));
			}
		}

		/// <summary>
		/// Plain-text version of ConvertDeliverableDescDataFromSeed; it does no div wrapping
		/// because getPlainText strips tags anyway, and an unknown id gives an empty string, which
		/// getDeliverableDescText turns into the no-data sentence.
		/// </summary>
		public string ConvertDeliverableDescDataFromSeedText(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.deliverableDataTable dt=new wbs.deliverableDataTable();
					string FileData = EncryptDecrypt.DecryptFile(_manager.Project_Scope_Manager.WBS_FILE_PATH);
					byte[] data = System.Text.Encoding.Unicode.GetBytes(FileData);
					System.IO.MemoryStream memData = new System.IO.MemoryStream(data);
					using(memData)
						dt.ReadXml(memData);
					wbs.deliverableRow[] dr;
					dr=(wbs.deliverableRow[])dt.Select("id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					string tempStr =dr[0].desc;
					str=tempStr;
				}
				else
				{
					wbs.deliverable_junctionDataTable deliverableJunctionTable=GetWBSDeliverableJunctionData();
					wbs.deliverable_junctionRow[] dr;
					dr=(wbs.deliverable_junctionRow[])deliverableJunctionTable.Select("deliverable_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					string tempStr =dr[0].desc;
					str=tempStr;
				}
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				if(str == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return getPlainText(str); 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Plain-text version of ConvertDeliverableDesc; an empty description or a missing
		/// deliverable gives the no-data sentence.
		/// </summary>
		public string ConvertDeliverableDescText(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				_manager.Project_Scope_Manager.scopeDeliverables.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());
				

                XmlNode myDataXMLNodes = xmlDoc.SelectSingleNode("//deliverable[id='" + id + "']/desc");
				string str=myDataXMLNodes.InnerText;
				str=str.Trim();
				
				if(str != null && str != "")
				{
					str=str.Replace("<![CDATA[", string.Empty);
					str=str.Replace("]]>", string.Empty);
					return getPlainText(str); 
				}
				else
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Plain-text deliverable router; whatever branch runs, an empty result is replaced by the
		/// no-data sentence, so callers never get an empty string.
		/// </summary>
		public string getDeliverableDescText(string deliverableID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertDeliverableDescDataFromSeedText(deliverableID);
					}
					if (strEditFalg == "true")
					{
						finalStr = ConvertDeliverableDescText(deliverableID);
					}
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
					finalStr = getPlainText(strDesc);
				}
				if(finalStr == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return finalStr; 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Short-description counterpart of ConvertLongDescDataFromSeedText, reading desc_short
		/// with the same empty and miss results.
		/// </summary>
		public string ConvertShortDescDataFromSeedText(string id)
		{
			try
			{
				string str="";
				if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
				{
					wbs.subtaskDataTable dt=new wbs.subtaskDataTable();
					dt=_manager.Project_Scope_Manager.ScopeSubTaskDT;					
					if(dt != null)
					{
						wbs.subtaskRow[] dr;
						dr=(wbs.subtaskRow[])dt.Select("id = '" + id + "'");
						if(dr == null || dr.Length == 0)
							return "";
						str=dr[0].desc_short;
					}
				}
				else
				{
					wbs.subtask_junctionDataTable subTaskDataTable=GetWBSJunctionData();
					wbs.subtask_junctionRow[] dr;
					dr=(wbs.subtask_junctionRow[])subTaskDataTable.Select("subtask_id = '" + id + "'");
					if(dr == null || dr.Length == 0)
						return "";
					str=dr[0].desc_short;
				}
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				if(str == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return getPlainText(str); 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Short-description counterpart of ConvertScopeSubTasksLongDescText.
		/// </summary>
		public string ConvertScopeSubTasksShortDescText(string id)
		{
			try
			{
				XmlDocument xmlDoc = new XmlDocument();
				StringWriter sw = new StringWriter();			

				_manager.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable().WriteXml(sw, false);

				xmlDoc.LoadXml(sw.ToString());

                XmlNodeList myDataXMLNodes = xmlDoc.SelectNodes("//subtask[id='" + id + "']/desc_short");
                string str = myDataXMLNodes[0].InnerText;
				str=str.Trim();
				str=str.Replace("<![CDATA[", string.Empty);
				str=str.Replace("]]>", string.Empty);
				if(str == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return getPlainText(str); 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		

		/// <summary>
		/// Routes like the other subtask routers, here to the short-description text methods; the
		/// deliverableID parameter is passed through as the subtask id.
		/// </summary>
		public string getSubTaskShortDescText(string deliverableID, string strEditFalg, string strDesc)
		{
			try
			{
				string finalStr="";
				if(strDesc == "")
				{
					if(strEditFalg == "false")
					{
						finalStr = ConvertShortDescDataFromSeedText(deliverableID);
					}
					else if (strEditFalg == "true")
					{
						finalStr = ConvertScopeSubTasksShortDescText(deliverableID);
					}
					else
					{
						finalStr = ConvertScopeSubTasksShortDescText(deliverableID);
					}
				
                    
				}
				else
				{
					strDesc=strDesc.Replace("<![CDATA[", string.Empty);
					strDesc=strDesc.Replace("]]>", string.Empty);
					finalStr = getPlainText(strDesc);
				}
				if(finalStr == "")
				{
					return "No data found in language " + Common.CurrentCulture + " for this point";
				}
				else
				{
					return finalStr; 
				}
			}
			catch
			{
				return "No data found in language " + Common.CurrentCulture + " for this point";
			}
		}

		/// <summary>
		/// Does not touch _manager: an empty string gives an empty result, and anything else is
		/// trimmed, stripped of CDATA markers and flattened by getPlainText.
		/// </summary>
		public string ConvertExecutiveSummaryDescText(string desc)
		{
			if(desc != "")
			{
                string tempStr = desc; 
                tempStr = tempStr.Trim();
                tempStr = tempStr.Replace("<![CDATA[", string.Empty);
                tempStr = tempStr.Replace("]]>", string.Empty);
				return getPlainText(tempStr); 
			}
			else
			{
                return "";				
			}
		}
		#endregion

		#region Get Assumption and Exclusion.
		/// <summary>
		/// Get the assumption details based on the passed assumption Id
		/// </summary>
		/// <param name="id">id is the assumption Id</param>
		/// <returns>Details of assumption</returns>
		/// 
		
		public string GetAssumptionDetailsDataFromSeed(string id)
		{
			
			// English scans the manager's assumption list and compares ids as strings, returning
			// the first match; no match falls through to the no-data sentence at the end.
			if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
			{
			foreach (ListOfAssumptions k in _manager.Project_Exceptions_Manager.ProjectExceptions.listOfAssumptions)
			{
				if(id == k.Assumption_Id.ToString() )
                    {						
						return  k.AssumptionDetails.ToString();
						
					}
				}
			}
			else
			{
				assumptions.junctionDataTable dt= this.GetAssumptionsJunctionData();
				assumptions.junctionRow[] dr;
				// The junction table is searched by its id column, and only the first row found is
				// used.
				dr=(assumptions.junctionRow[])dt.Select("id = '" + id + "'");
				if(dr == null || dr.Length == 0)
					return "No data found in language " + Common.CurrentCulture + " for this point";
				// An empty text also falls through to the no-data sentence, and the result is raw
				// stored text with no HTML conversion.
				if(dr[0].text != "")
					return dr[0].text;

			}
					
		
			return "No data found in language " + Common.CurrentCulture + " for this point";
		}

		/// <summary>
		/// Same scheme as GetAssumptionDetailsDataFromSeed, using the manager's exclusion list for
		/// English and the exclusion junction table otherwise.
		/// </summary>
		public string GetExclusionDetailsDataFromSeed(string id)
		{
			
			if(Common.CurrentCulture == Enumerations.CurrentLanguage.English)			
			{
				foreach (ListOfExclusions k in _manager.Project_Exceptions_Manager.ProjectExceptions.listOfExclusions)
				{
					if(id == k.Exclusion_Id.ToString() )
					{						
						return  k.ExclusionDetails.ToString();						
					}
				}
			}
			else
			{
				exclusions.junctionDataTable dt= this.GetExclusionJunctionData();
				exclusions.junctionRow[] dr;
				dr=(exclusions.junctionRow[])dt.Select("id = '" + id + "'");
				if(dr == null || dr.Length == 0)
					return "No data found in language " + Common.CurrentCulture + " for this point";
				if(dr[0].text != "")
					return dr[0].text;

			}			
		
			return "No data found in language " + Common.CurrentCulture + " for this point";
		}
		#endregion
		#region Helper functions for HTML to XML conversion
		/// <summary>
		/// The input must be well-formed XML, normally getXml's output; LoadXml throws otherwise,
		/// and the calling methods turn that into their fallback.
		/// </summary>
		public string ConvertHTMLToWordMLText(string input)
		{
			XmlDataDocument inputDoc = new XmlDataDocument();
			// With no resolver, loading does not fetch any external resource the markup refers to.
			inputDoc.XmlResolver = null;
			
			inputDoc.LoadXml(input);
			
            // The stylesheet is loaded from ReportManager's path on every call into the shared
            // static transform.
            xslHTML_to_WordML.Load(ReportManager.HTML_TO_WORDML_FILE_PATH);
			
			MemoryStream ms = new MemoryStream();
			xslHTML_to_WordML.Transform(inputDoc, null, ms);
			XmlDataDocument outputDoc = new XmlDataDocument();
			// The stream must be rewound after the transform has written to it; otherwise Load
			// would start reading at the end and find no root element.
			ms.Seek(0, System.IO.SeekOrigin.Begin);
			outputDoc.Load(ms);
			// Only the inner markup of the first body element in no namespace is returned; if the
			// stylesheet emits none, node is null and the next line throws to the caller.
			XmlNode node = outputDoc.SelectSingleNode("//body");
			string str = node.InnerXml.ToString();

			return str;

		}


		/// <summary>
		/// Cleans Office-style HTML into XML the stylesheet can load and wraps it in a dataroot
		/// element; text that ends up empty after cleaning becomes a red no-data list item for the
		/// current culture.
		/// </summary>
		public string getXml(string strXML)
		{
			string resultXML = "";


			resultXML += "<dataroot>";
			
			// XML predefines only five named entities, so &nbsp; would make LoadXml fail; it
			// becomes a plain space.
			strXML = strXML.Replace("&nbsp;", " ");

			// Unquoted size values gain quotes in two passes. Example: size=3 becomes size="3 and
			// then size="3". An already quoted size="3" first becomes size=""3", which the
			// doubled-quote cleanup at the end turns back into size="3".
			strXML = Regex.Replace(strXML, "size=","$&\"");
			strXML = Regex.Replace(strXML, "size=\\S\\d+","$&\"");

			// Same two-pass quoting for colors, with an optional leading #. Example: color=#FF0000
			// becomes color="#FF0000 and then color="#FF0000".
			strXML = Regex.Replace(strXML, "color=","$&\"");
			strXML = Regex.Replace(strXML, "color=\\S(#)?[a-zA-Z0-9]+","$&\"");
			strXML = strXML.Replace("\"\"#","\"");

			// Fonts follow the same scheme: face=Arial becomes face="Arial", and an already quoted
			// face="Arial" passes through face=""Arial" before the next line collapses the doubled
			// quote.
			strXML = Regex.Replace(strXML, "face=","$&\"");
			strXML = Regex.Replace(strXML, "face=\"[a-zA-Z]+","$&\"");
			strXML = Regex.Replace(strXML, "face=\"\"","face=\"");


			// Removes DIV wrappers directly inside list items, first the opening DIV after an <LI>
			// and a line break, then closing DIVs before </LI>, so that list items hold their text
			// directly.
			strXML = Regex.Replace(strXML, "(\\<LI\\>\\r\\n\\s*)+(\\<DIV\\>)", "<LI>",RegexOptions.IgnoreCase);
			strXML = Regex.Replace(strXML, "((<\\/DIV\\>(\\r\\n)?\\s*)+(\\<\\/LI\\>))","</LI>",RegexOptions.IgnoreCase);

			// Drops span, xml, del and ins tags and any o:, v:, w:, x: or p: prefixed tags, both
			// opening and closing, while keeping the text between them.
			strXML =Regex.Replace(strXML,  @"<[/]?(span|xml|del|ins|[ovwxp]:\w+)[^>]*?>", "",RegexOptions.IgnoreCase);

			// Each pass removes one class, align, lang, style, dir or prefixed attribute per tag,
			// because a match consumes the whole tag, so the two identical passes clear up to two
			// such attributes per tag.
			strXML = Regex.Replace(strXML, @"<([^>]*)(?:class|align|lang|style|dir|[ovwxp]:\w+)=(?:'[^']*'|""[^""]*""|[^\s>]+)([^>]*)>", "<$1$2>",RegexOptions.IgnoreCase);
			strXML = Regex.Replace(strXML, @"<([^>]*)(?:class|align|lang|style|dir|[ovwxp]:\w+)=(?:'[^']*'|""[^""]*""|[^\s>]+)([^>]*)>", "<$1$2>",RegexOptions.IgnoreCase);

			strXML = Regex.Replace(strXML, @"\<\?xml:namespace prefix = o ns = ""urn:schemas-microsoft-com:office:office"" />","",RegexOptions.IgnoreCase);

			// Collapses the doubled quotes left by the quoting steps above when the value was
			// already quoted.
			strXML = strXML.Replace("\"\"","\"");
            // Tested after cleaning, so input made only of removed tags, such as "<span></span>",
            // also gets the no-data message.
            if (strXML == "")
            {
                resultXML += "<P><OL><LI><FONT color=\"red\">No data found in language " + Common.CurrentCulture + " for this point</FONT></LI></OL></P>";
            }
            else
            {
                resultXML += strXML;
            }

            resultXML += "</dataroot>";
			return resultXML;
		}
		/// <summary>
		/// Turns HTML into plain text with \r for line breaks and \t for table cells; any exception
		/// returns the source text unchanged.
		/// </summary>
		private string getPlainText(string source)
		{
			try
			{
				// All existing line breaks become spaces and tabs are dropped, so the only breaks
				// in the result are those made from tags below.
				string result = source.Replace("\r"," ");
				result = result.Replace("\n"," ");
				result = result.Replace("\t", string.Empty);

				result = Regex.Replace(result,"( )+"," ");
                

				result = Regex.Replace(result, @"<( )*head([^>])*>","<head>", RegexOptions.IgnoreCase);
				result = Regex.Replace(result, @"(<( )*(/)( )*head( )*>)", "</head>", RegexOptions.IgnoreCase);
				// Since all newlines are already gone, .* can span the whole string, removing
				// everything from the first <head> to the last </head>; script and style blocks
				// are removed the same way after their tags are normalized.
				result = Regex.Replace(result,"(<head>).*(</head>)",string.Empty, RegexOptions.IgnoreCase);

				result = Regex.Replace(result,@"<( )*script([^>])*>","<script>",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"(<( )*(/)( )*script( )*>)","</script>",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(<script>).*(</script>)",string.Empty,RegexOptions.IgnoreCase);

				result = Regex.Replace(result,@"<( )*style([^>])*>","<style>",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"(<( )*(/)( )*style( )*>)","</style>",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(<style>).*(</style>)",string.Empty,RegexOptions.IgnoreCase);

				// Structural tags become layout characters: a table cell gives a tab, br, li, ol
				// and ul give one break, and div, tr and p give two.
				result = Regex.Replace(result,@"<( )*td([^>])*>","\t",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*br( )*>","\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*li( )*>","\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*ol( )*>","\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*ul( )*>","\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*div([^>])*>","\r\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*tr([^>])*>","\r\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*p([^>])*>","\r\r",RegexOptions.IgnoreCase);

				result = Regex.Replace(result,@"<( )*strong([^>])*>","\r\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*em([^>])*>","\r\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*u([^>])*>","\r\r",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"<( )*blackquote([^>])*>","\r\r",RegexOptions.IgnoreCase);

				// Every tag left after the replacements above is removed, keeping only its text.
				result = Regex.Replace(result,@"<[^>]*>",string.Empty,RegexOptions.IgnoreCase);

				result = Regex.Replace(result, @" ", @" ", RegexOptions.IgnoreCase);
				// Decodes a few named entities into ASCII look-alikes, for example &trade; becomes
				// "(tm)" and &lt; becomes "<".
				result = Regex.Replace(result, @"&bull;", " * ", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&lsaquo;","<",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&rsaquo;",">",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&trade;","(tm)",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&frasl;","/",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&lt;","<",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&gt;",">",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&copy;","(c)",RegexOptions.IgnoreCase);
				result = Regex.Replace(result,@"&reg;","(r)",RegexOptions.IgnoreCase);
				// Any other entity with two to six characters between & and ; is removed, for
				// example &quot; disappears entirely.
				result = Regex.Replace(result,@"&(.{2,6});",string.Empty,RegexOptions.IgnoreCase);

				result = result.Replace("\n","\r");

				// Strips spaces and stray tabs caught between breaks and tabs, so the run
				// shortening below sees pure runs.
				result = Regex.Replace(result,"(\r)( )+(\r)","\r\r", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(\t)( )+(\t)","\t\t", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(\t)( )+(\r)","\t\r", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(\r)( )+(\t)","\r\t", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(\r)(\t)+(\r)","\r\r", RegexOptions.IgnoreCase);
				result = Regex.Replace(result,"(\r)(\t)+","\r\t", RegexOptions.IgnoreCase);
				// Each pass shortens runs of breaks and tabs, starting with runs of three breaks
				// and five tabs and growing the pattern by one character per pass, bounded by the
				// current length. Example: "\r\r\r" becomes "\r\r".
				string breaks = "\r\r\r";
				string tabs = "\t\t\t\t\t";
				for(int index=0;index<result.Length;index++)
				{
					result = result.Replace(breaks,"\r\r");
					result = result.Replace(tabs,"\t\t\t\t");
					breaks = breaks + "\r";
					tabs = tabs + "\t";
				}
				return result;
			}
			catch (Exception)
			{
				// Any exception during the clean-up gives back the original text, markup included.
				return source;
			}
		}
		#endregion



    } //  end of ReportHelper
} //  end of GaldaLor.eSOW namespace
