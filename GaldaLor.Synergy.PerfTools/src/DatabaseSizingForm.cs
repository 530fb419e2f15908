/*
 * Runs a database sizing page inside a browser control and copies what it shows into portfolio
 * nodes under two branches, user selections and results. The constructor fills SizerInputTable
 * with the page's input names, each tagged with a group key, and builds header nodes whose
 * HeaderTable and ResultsNodeTable keys match those groups. After a run, PrepareResults cuts three
 * XML blocks from one page element, then rebuilds the results branch from the configurations
 * parsed into SizerOutputList. Input capture adds one node per database table on the page.
 * Rehdyrate wraps the stored global value into an XML request.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin.Interfaces;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Common;

namespace GaldaLor.Synergy.PerfTools
{
	/// <summary>
	/// Works through tables and lists it shares with its base: SizerInputTable, HeaderTable,
	/// ResultsNodeTable, SizerOutputList and RehydrateStringBuilder are all filled or read by the
	/// overrides below.
	/// </summary>
	public class DatabaseSizingForm : GenericSizingMainForm
	{
		/// <summary>
		/// The base constructor runs first. The input definitions and the header node tree are then
		/// built, so both tables are filled once construction returns.
		/// </summary>
		public DatabaseSizingForm(SizingPluginBase plugin, ScenarioModel scenarioModel, IPluginContext owner)
            : base(plugin, scenarioModel, owner)
		{
			InitializeConstantTable();
			InitializeRootNodeTable();
		}

		/// <summary>
		/// Acts only when the sender's type name contains ExtendedWebBrowser. For any other sender,
		/// e.Cancel is left as it came in.
		/// </summary>
		protected override void WebBrowser1_NewWindow(object sender, CancelEventArgs e)
		{
            string name = sender.GetType().ToString();
            if (name.Contains("ExtendedWebBrowser"))
            {
                //This is the main sizer and  need to process these requests
                WebBrowser wbInstance = (WebBrowser)sender;
                //This keeps track of the URL followed when you click a hyperlink
                string statusText = wbInstance.StatusText;
                // StatusText holds the link last pointed at. A match on any listed fragment marks
                // a help, documentation, demo, FAQ or feedback link, and that request is allowed
                // to open as its own window.
                if (statusText.Contains("openHelpWindow") ||
                    statusText.Contains("ParamDefs.jsp") ||
                    statusText.Contains("DBSizerV3UserDoc") ||
                    statusText.Contains("Demo.jsp") ||
                    statusText.Contains("DBSizerV3Faq.jsp")  ||
                    statusText.Contains("IBM_NSeries_Ref_Doc") ||
                    statusText.Contains("SizerFeedback"))
                {
                    e.Cancel = false;
                    return;
                }
                else
                {
                    // Every other new window the page asks for is cancelled and DoFormSubmit is
                    // called in its place. Example: a link whose status text contains Demo.jsp
                    // opens, while a request whose status text has none of the fragments is
                    // cancelled.
                    e.Cancel = true;
                    DoFormSubmit();
                }
            }
		}

        /// <summary>
        /// Turns the DB_SUGGESTED_CONFIG block into one DatabaseSuggestedConfig per
        /// DB_SUGGESTED_CONFIG_INFO element and appends each one to SizerOutputList. The caller
        /// turns the list into nodes and empties it afterwards. Config number, platform, heads,
        /// drive type and system utilization come from the nested SUGGESTED_CONFIG element; the
        /// other values come from the INFO element itself.
        /// </summary>
        private void PrepareResults(string sizerResultsXml)
        {
            XmlDocument sizerResultXmlDoc = new XmlDocument();
            // With no resolver set, the parser fetches nothing outside the string, such as a DTD
            // the markup refers to.
            sizerResultXmlDoc.XmlResolver = null;

            // If the string is not well-formed XML, Load throws an XmlException, which is caught
            // below, and nothing is added to the list.
            try
            {
                //Load the DB results XML in to an XmlDocument object
                sizerResultXmlDoc.Load(new StringReader(sizerResultsXml));
                // This is an absolute path from the document root, so a root element with any
                // other name yields an empty list and adds no configurations.
                XmlNodeList outputDbStorages = sizerResultXmlDoc.SelectNodes("/DB_SUGGESTED_CONFIG/DB_SUGGESTED_CONFIG_INFO");
                foreach(XmlNode dbStorage in outputDbStorages)
                {
                    DatabaseSuggestedConfig dbSuggestedConfig = new DatabaseSuggestedConfig();

                    //Retrieve the SUGGESTED_CONFIG element values from the results
                    XmlNode dbSuggestedConfigNode = dbStorage.SelectSingleNode("SUGGESTED_CONFIG");
                    // Values stay as text. Later code only tests the optional ones for null and
                    // shows all of them unchanged.
                    dbSuggestedConfig.ConfigId = XmlUtil.GetChildElementTextValue(dbSuggestedConfigNode, "CONFIG_NUM", true);
                    dbSuggestedConfig.PlatformName = XmlUtil.GetChildElementTextValue(dbSuggestedConfigNode, "PLATFORM_NAME", true);
                    dbSuggestedConfig.NumberOfHeads = XmlUtil.GetChildElementTextValue(dbSuggestedConfigNode, "NUM_HEADS", true);
                    dbSuggestedConfig.DriverType = XmlUtil.GetChildElementTextValue(dbSuggestedConfigNode, "DRIVE_TYPE", true);
                    dbSuggestedConfig.SystemUtilization = XmlUtil.GetChildElementTextValue(dbSuggestedConfigNode, "SYSTEM_UTILIZATION", true);

                    //Retrieve the TOTAL_DISK_NEEDED from the dbStorage element
                    dbSuggestedConfig.TotalDisksNeeded = XmlUtil.GetChildElementTextValue(dbStorage, "TOTAL_DISK_NEEDED", true);

                    // Retrieves the DISK_OPS_PER_HOST_OPS from the dbStorage element
                    dbSuggestedConfig.DiskOpsPerHostOps = XmlUtil.GetChildElementTextValue(dbStorage, "DISK_OPS_PER_HOST_OPS", true);

                    //Retrieve the NUM_ACCELERATOR_MODULES from the dbStorage element
                    dbSuggestedConfig.NumAcceleratorModules = XmlUtil.GetChildElementTextValue(dbStorage, "NUM_ACCELERATOR_MODULES", true);

                    //Retrieve the CAPACITY_UTILIZATION from the dbStorage element
                    dbSuggestedConfig.CapacityUtilization = XmlUtil.GetChildElementTextValue(dbStorage, "CAPACITY_UTILIZATION", true);

                    //Retrieve the DISK_DETERMINED_BY from the dbStorage element
                    dbSuggestedConfig.DisksDeterminedBy = XmlUtil.GetChildElementTextValue(dbStorage, "DISK_DETERMINED_BY", true);

                    //Retrieve the PAM_TWO_CARD_CAPACITY from the dbStorage element
                    dbSuggestedConfig.PamCardCapacity = XmlUtil.GetChildElementTextValue(dbStorage, "PAM_TWO_CARD_CAPACITY", true);

                    //Retrieve the NUM_CLUSTERS from the dbStorage element
                    dbSuggestedConfig.NumClusters = XmlUtil.GetChildElementTextValue(dbStorage, "NUM_CLUSTERS", true);

                    //Add the DatabaseSuggestedConfig to the list
                    SizerOutputList.Add(dbSuggestedConfig);
                }                
            }
            catch (System.Xml.XmlException)
            {
                //DB plugin uses exceptions to provide their own output messages
                //No special output needed
            }
        }

		/// <summary>
		/// Reads the run's output from the page element with id synergy_xml and rebuilds the
		/// results branch. If the browser has no document yet, or the element is missing, nothing
		/// happens and the tree keeps its earlier results. The input block is handled first because
		/// PrepareInput writes under user selections, while the steps after it clear and refill
		/// only the results headers.
		/// </summary>
		protected override void PrepareResults()
		{
			HtmlDocument htmlDoc = browser.Document;
			if (htmlDoc == null)
			{
				return;
			}
			HtmlElement element = htmlDoc.GetElementById("synergy_xml");
			if (element == null)
			{
				return;
			}
			string innerHtml = string.Empty;
			// Browsers insert a TBODY between a table and its rows. When one is present, the node
			// whose inner HTML carries the XML text is one level deeper than without it.
			if (element.FirstChild.TagName == "TBODY")
			{
				innerHtml = element.FirstChild.FirstChild.FirstChild.InnerHtml;
			}
			else
			{
				innerHtml = element.FirstChild.FirstChild.InnerHtml;
			}
			// Each block is cut from the same inner HTML with a pattern that runs from its opening
			// tag to its closing tag. The .* lets the match take in everything between the two
			// tags.
			string pattern = "<SIZING_INPUT>.*</SIZING_INPUT>";
			this.PrepareInput(GetMatchingXMLTag(pattern, innerHtml));
			string pattern2 = "<DB_SUGGESTED_CONFIG>.*</DB_SUGGESTED_CONFIG>";
			this.PrepareResults(GetMatchingXMLTag(pattern2, innerHtml));

			// Clearing the children of every results header keeps a second run from stacking new
			// nodes on the old ones. It happens before SaveXMLInputsForUnifiedSizer and the loop
			// below, so nothing they add is wiped by the clear.
			foreach (DictionaryEntry dictionaryEntry in this.ResultsNodeTable)
			{
				MyPortfolioNode myPortfolioNode = (MyPortfolioNode)dictionaryEntry.Value;
				myPortfolioNode.Children.Clear();
			}
			string pattern3 = "<DB_XML_INPUTS_FOR_UNIFIED_SIZER>.*</DB_XML_INPUTS_FOR_UNIFIED_SIZER>";
			this.SaveXMLInputsForUnifiedSizer(GetMatchingXMLTag(pattern3, innerHtml), "<methodCall>.*</methodCall>", "<?xml version=\"1.0\"?> ");
			foreach (DatabaseSuggestedConfig databaseSuggestedConfig in this.SizerOutputList)
			{
				// Each configuration gets its own Recommended Configurations node under results
				// header 1, with value rows added in a fixed order. Example: three configurations
				// in the list give three sibling nodes, each with Config #, Platform, # Heads, Drv
				// Type, # Disks and so on.
				MyPortfolioNode node = MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)this.ResultsNodeTable["1"], "nodeRecommendedConfiguration", GetCogIndex(), null, "Recommended Configurations", string.Empty);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Config # ", databaseSuggestedConfig.ConfigId, databaseSuggestedConfig.ConfigId);

				MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Platform", databaseSuggestedConfig.PlatformName, databaseSuggestedConfig.PlatformName);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "# Heads", databaseSuggestedConfig.NumberOfHeads, databaseSuggestedConfig.NumberOfHeads);

				MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Drv Type", databaseSuggestedConfig.DriverType, databaseSuggestedConfig.DriverType);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "# Disks", databaseSuggestedConfig.TotalDisksNeeded, databaseSuggestedConfig.TotalDisksNeeded);

				// The accelerator, capacity and cluster rows are optional. Each is added only when
				// its value is not null; the remaining rows appear either way.
				string numAcceleratorModules = databaseSuggestedConfig.NumAcceleratorModules;
				if (numAcceleratorModules != null)
				{
                    MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "# of Accltr Modules/Cluster", numAcceleratorModules, numAcceleratorModules);
				}               

				string pamCardCapacity = databaseSuggestedConfig.PamCardCapacity;
				if (pamCardCapacity != null)
				{
                    MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeSuggestedConfigurationValue", GetCogIndex(), "PAM II Capacity (GB)", pamCardCapacity, pamCardCapacity);
				}
				string numClusters = databaseSuggestedConfig.NumClusters;
				if (numClusters != null)
				{
                    MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeSuggestedConfigurationValue", GetCogIndex(), "# Clusters", numClusters, numClusters);
				}
                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Disk Read Ops/Host Read Ops", databaseSuggestedConfig.DiskOpsPerHostOps, databaseSuggestedConfig.DiskOpsPerHostOps);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Sys Util (%)", databaseSuggestedConfig.SystemUtilization, databaseSuggestedConfig.SystemUtilization);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Capacity Util (%)", databaseSuggestedConfig.CapacityUtilization, databaseSuggestedConfig.CapacityUtilization);

                MyPortfolioNodeFactory.Instance.createDataNode(node, "nodeRecommendedConfigurationValue", GetCogIndex(), "Determining Factor", databaseSuggestedConfig.DisksDeterminedBy, databaseSuggestedConfig.DisksDeterminedBy);
			}
			// Emptying the list after the nodes are built means the next run shows only the
			// configurations the page then returns, because PrepareResults(string) only ever
			// appends.
			this.SizerOutputList.Clear();
		}

        /// <summary>
        /// Scans the PARAM entries of the SIZING_INPUT block and keeps only the one named
        /// dbSizerGlobals, storing its VALUE text in a hidden node under user selections. Every
        /// other parameter is ignored. If the string is not well-formed XML, Load throws, the
        /// exception is caught, and no node is added.
        /// </summary>
        private void PrepareInput(string inputStr)
        {
            XmlDocument sizerInputXmlDoc = new XmlDocument();
            sizerInputXmlDoc.XmlResolver = null;

            try
            {
                //Load the DB input XML in to an XmlDocument object
                sizerInputXmlDoc.Load(new StringReader(inputStr));
                // The PARAM entries are found by absolute path, so a root element with a different
                // name yields no nodes.
                XmlNodeList dbSetups = sizerInputXmlDoc.SelectNodes("/SIZING_INPUT/PARAMS/PARAM");
                foreach(XmlNode dbSetup in dbSetups)
                {
                    //Retrieve the NAME&VALUE element values 
                    string elementName = XmlUtil.GetChildElementTextValue(dbSetup, "NAME", true);
                    string elementTextValue = XmlUtil.GetChildElementTextValue(dbSetup, "VALUE", true);

                    // Each matching PARAM adds a new node. Nothing here removes an earlier one, so
                    // repeated runs or duplicate entries leave several such nodes side by side.
                    if(elementName == "dbSizerGlobals")
                    {
                        MyPortfolioNode dbInput = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "dbSizerInputNode", GetCogIndex(), elementName, elementTextValue, elementTextValue);
                        // Hidden so the raw global value stays in the tree without being shown in
                        // it.
                        dbInput.HideNode = true;                   
                    }                                     
                }
            }
            catch (System.Xml.XmlException)
            {
                //DB plugin uses exceptions to provide their own output messages
                //No special output needed
            }
        }

		/// <summary>
		/// Builds the request that restores a saved scenario: a single dbSizerGlobals param whose
		/// value is the TextData of every user-selection child whose label starts with the
		/// dbSizerGlobals: prefix, appended in child order. With no such child the value element is
		/// empty. With two, their texts are joined with nothing between them.
		/// </summary>
		protected override void Rehdyrate(MyPortfolioDataRootNode data)
		{
			MyPortfolioNodeList children = data.UserSelections.Children;
			// The builder is appended to rather than replaced, so this opening text follows
			// whatever it already holds.
			this.RehydrateStringBuilder.Append("<xmlapi><sizing><sizing_data><sizing_input><params><param><name>dbSizerGlobals</name><value>");
			//Update the recomde XML to rehydrade the scenario
			foreach (MyPortfolioNode myPortfolioNode in children)
			{
				string label = myPortfolioNode.Label;
				// Only direct children of UserSelections are checked, so nodes nested under the
				// header nodes never reach the request.
				if(label.StartsWith("dbSizerGlobals:"))
				{
					this.RehydrateStringBuilder.Append(System.Security.SecurityElement.Escape(myPortfolioNode.TextData));
				}
			}
			this.RehydrateStringBuilder.Append("</value></param></params></sizing_input></sizing_data></sizing></xmlapi>");
		}

        /// <summary>
        /// The base collection runs first, then the per-database tables on the page are read into
        /// the Database Details header.
        /// </summary>
        protected override void GetValuesOfAllVisibleInputElements()
        {
            base.GetValuesOfAllVisibleInputElements();
            this.ParseAllDOMInputDBTables();
        }

        /// <summary>
        /// Walks every TABLE on the page from index 5 onward and turns each database entry table
        /// into a numbered Database Detail node under header 5. Each such node gets a DB Id child
        /// and one child per remaining row. Example: if tables 7 and 9 qualify, they become
        /// Database Detail 1 and Database Detail 2, because dbCount rises only for tables that
        /// qualify. Nothing here removes nodes left by an earlier call.
        /// </summary>
        private void ParseAllDOMInputDBTables()
        {
            HtmlDocument htmlDoc = browser.Document;
            HtmlElementCollection tables = htmlDoc.GetElementsByTagName("TABLE");
            int tableCount = tables.Count;
            MyPortfolioNode myPortfolioNode = (MyPortfolioNode)this.HeaderTable["5"];
            //We don't have to count from zeroth table as we know that our tables starts only from 5
            //First we will accumulate all the DB's information and then we add those information in nodes
            int dbCount = 1;            
            // Tables before index 5 are never read, so a page with five or fewer tables adds
            // nothing.
            for (int i = 5; i < tableCount; i++)
            {
                HtmlElement tableElement = tables[i];
                HtmlElement tableFirstChildTopElement = tableElement.FirstChild.FirstChild;

                if (tableFirstChildTopElement != null)
                {
                    HtmlElement tableFirstChildFirstSubElement = tableFirstChildTopElement.FirstChild;
                    string firstSubElementInnerHTML = tableFirstChildFirstSubElement.InnerHtml;
                    // A table counts as a database entry when the lowercased markup of its first
                    // cell contains the text update this database entry and does not contain a
                    // nested table with the listed cellspacing, cellpadding and width. Lowercasing
                    // makes both checks ignore the case the browser gives to tags and attributes.
                    if(!firstSubElementInnerHTML.ToLower().Contains("cellspacing=1 cellpadding=1 width=\"100%\"") && firstSubElementInnerHTML.ToLower().Contains("update this database entry"))
                    { 
                        //Name the each DB node with a number
                        MyPortfolioNode dbNode = MyPortfolioNodeFactory.Instance.createDataNode(myPortfolioNode, "synergyUserProfilesNode", GetCogIndex(), null, "Database Detail " + dbCount, "Database Detail " + dbCount);

                        //This first entry is always DB id
                        HtmlElementCollection rows = tableElement.FirstChild.Children;

                        //First row will always have DB_Id and Value
                        HtmlElement firstRow = rows[0];
                        // The id is read from the first child of the second cell in the first row,
                        // not from the cell's own text.
                        HtmlElement cellIndex1 = firstRow.Children[1];

                        string dbId = cellIndex1.FirstChild.InnerHtml;
                        MyPortfolioNodeFactory.Instance.createDataNode(dbNode, "DB_Id", GetCogIndex(), "DB Id", dbId, dbId);

                        //We start with 1 as we already collected the first entry above
                        for (int k = 1; k < rows.Count; k++)
                        {
                            HtmlElement row = rows[k];
                            // Each later row is read as a label from its first cell and a value
                            // from its second, both as raw inner HTML. The label also serves as
                            // the node's class argument.
                            string labelToBeRetrived = row.FirstChild.InnerHtml;
                            string valueToBeRetrived = row.Children[1].InnerHtml;

                            // Replacing null with an empty string lets the Replace below always
                            // work on a string and stores an empty value on the node.
                            if (valueToBeRetrived == null)
                            {
                                //Can be NULL because this DOM element will be empty even in DOM when no selection was made
                                valueToBeRetrived = string.Empty;
                            }

                            // Non-breaking space entities are removed outright rather than turned
                            // into spaces. Example: Size&nbsp;GB becomes SizeGB.
                            labelToBeRetrived = labelToBeRetrived.Replace("&nbsp;", string.Empty);

                            //For some DB there is a trailing space, trim it
                            if (labelToBeRetrived.StartsWith("Seperate data"))
                            {
                                // Every label beginning with Seperate data maps to this one fixed
                                // label, so each database gets the same node name for that row.
                                labelToBeRetrived = "Seperate data and Logs";
                            }

                            valueToBeRetrived = valueToBeRetrived.Replace("&nbsp;", string.Empty); ;

                            //Place the values in MyPortfolioNode inside the DB node
                            MyPortfolioNodeFactory.Instance.createDataNode(dbNode, labelToBeRetrived, GetCogIndex(), labelToBeRetrived, valueToBeRetrived, valueToBeRetrived);
                            
                        }
                        dbCount++;
                    }                    
                }
            }
        }

        /// <summary>
        /// Defines each input the sizer page can carry, keyed by input name. Slot 0 is a group key
        /// matching a HeaderTable key, slot 1 is the display label, and slots 2 to 4 start empty.
        /// Slot 2 holds the current value: AddSubHeaderNodes reads it for numDstVols and
        /// ClearSelections resets it. Group 5 has no entries here, because that header is filled
        /// from the page tables instead.
        /// </summary>
        protected void InitializeConstantTable()
        {
            //Static entries used for rehydration. Should mactch the HTML inputs of the sizer	
            this.SizerInputTable.Add("customerName", new string[]
            {
                "1",
                "Customer Name",
                string.Empty,
                string.Empty,
                string.Empty
            });
            // Group 1 is the key of the General Information header.
            this.SizerInputTable.Add("customerLocation", new string[]
            {
                "1",
                "Location",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("customerRegion", new string[]
            {
                "1",
                "Region",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("customerSe", new string[]
            {
                "1",
                "SE/CSE/PSE(s)",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("customerSpecialist", new string[]
            {
                "1",
                "Field Specialist",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("customerRequesterEmail", new string[]
            {
                "1",
                "Requester E-Mail",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("customerProjectName", new string[]
            {
                "1",
                "Project Name",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("projLife", new string[]
            {
                "1",
                "Life of Project (years)",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("customerVantive", new string[]
            {
                "1",
                "Vantive # (if exists)",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("customerNotes", new string[]
            {
                "1",
                "Notes",
                string.Empty,
                string.Empty,
                string.Empty
            });
            // Group 2 is the key of the General Controller Specifications header.
            this.SizerInputTable.Add("onTapVersion", new string[]
            {
                "2",
                "DOT Version",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("filerPlatform", new string[]
            {
                "2",
                "Controller Platform",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("filerMaxHeads", new string[]
            {
                "2",
                "Max # of Heads",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("cpuHeadRoom", new string[]
            {
                "2",
                "CPU Head room(%)",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("shelfType", new string[]
		    {
			    "2",
			    "Disk Shelf Type",
			    string.Empty,
			    string.Empty,
			    string.Empty
		    });
            this.SizerInputTable.Add("dbDriveType", new string[]
            {
                "2",
                "Drive Type",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("dbRaidType", new string[]
            {
                "2",
                "Raid Type",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("dbRGSize", new string[]
            {
                "2",
                "RG Size",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("numSpares", new string[]
            {
                "2",
                "#Spares",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("mapToFullShelf", new string[]
            {
                "2",
                "Full Shelf?",
                string.Empty,
                string.Empty,
                string.Empty
            });
            
            this.SizerInputTable.Add("diskHeadRoom", new string[]
            {
                "2",
                "Disk Head room(%)",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("filerCluster", new string[]
            {
                "2",
                "HA Pair",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("clusterFailedPerf", new string[]
            {
                "2",
                "Failed-Over Performance",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("mapToAggr", new string[]
            {
                "2",
                "Map to Different Aggregates",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("acclCardType", new string[]
            {
                "2",
                "Accelerator Module Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("numAcclCards", new string[]
            {
                "2",
                "# of Accelerator Modules per Head",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("acclMemSizeID", new string[]
            {
                "2",
                "Accelerator Module Memory Size",
                string.Empty,
                string.Empty,
                string.Empty
            });

            // Group 3 is the key of the global mirror specifications header, which
            // AddSubHeaderNodes also uses as the parent for the per-database sub-headers.
            this.SizerInputTable.Add("globalEnableSM", new string[]
            {
                "3",
                "Enable SnapMirror",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("smRole", new string[]
            {
                "3",
                "SnapMirror Role",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("maxBandwidth", new string[]
            {
                "3",
                "Max Bandwidth (MB/s)",
                string.Empty,
                string.Empty,
                string.Empty
            });

            // Its slot 2 value is the count AddSubHeaderNodes reads; an empty slot counts as zero.
            this.SizerInputTable.Add("numDstVols", new string[]
            {
                "3",
                "# of DBs Mirrored on Destination",
                string.Empty,
                string.Empty,
                string.Empty
            });

            // The type, rate and capacity triple repeats for each destination, and the suffix
            // number N matches group 3.N. Groups 3.1 to 3.10 line up with the keys
            // AddSubHeaderNodes adds, so only the first ten sub-headers have entries here.
            this.SizerInputTable.Add("smDstType1", new string[]
            {
                "3.1",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate1", new string[]
            {
                "3.1",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap1", new string[]
            {
                "3.1",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("smDstType2", new string[]
            {
                "3.2",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate2", new string[]
            {
                "3.2",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap2", new string[]
            {
                "3.2",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType3", new string[]
            {
                "3.3",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate3", new string[]
            {
                "3.3",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap3", new string[]
            {
                "3.3",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType4", new string[]
            {
                "3.4",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate4", new string[]
            {
                "3.4",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap4", new string[]
            {
                "3.4",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType5", new string[]
            {
                "3.5",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate5", new string[]
            {
                "3.5",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap5", new string[]
            {
                "3.5",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType6", new string[]
            {
                "3.6",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate6", new string[]
            {
                "3.6",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap6", new string[]
            {
                "3.6",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType7", new string[]
            {
                "3.7",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate7", new string[]
            {
                "3.7",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap7", new string[]
            {
                "3.7",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType8", new string[]
            {
                "3.8",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate8", new string[]
            {
                "3.8",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap8", new string[]
            {
                "3.8",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType9", new string[]
            {
                "3.9",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate9", new string[]
            {
                "3.9",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap9", new string[]
            {
                "3.9",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstType10", new string[]
            {
                "3.10",
                "SM Type",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstRate10", new string[]
            {
                "3.10",
                "SM Rate",
                string.Empty,
                string.Empty,
                string.Empty
            });

            this.SizerInputTable.Add("smDstCap10", new string[]
            {
                "3.10",
                "Capacity",
                string.Empty,
                string.Empty,
                string.Empty
            });

            // Group 4 is the key of the Application Specifications header.
            this.SizerInputTable.Add("rblMigration", new string[]
            {
                "4",
                "Application Type",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("perfstatAvailable", new string[]
            {
                "4",
                "Perfstat?",
                string.Empty,
                string.Empty,
                string.Empty
            });
            this.SizerInputTable.Add("dbstatAvailable", new string[]
            {
                "4",
                "DB stats?",
                string.Empty,
                string.Empty,
                string.Empty
            });

            // Group 6 is the key of the Others header.
            this.SizerInputTable.Add("emailMeRecommendations", new string[]
		    {
			    "6",
			    "Email me the Recommendations",
			    string.Empty,
			    string.Empty,
			    string.Empty
		    });
            this.SizerInputTable.Add("swat", new string[]
            {
                "6",
                "SWAT",
                string.Empty,
                string.Empty,
                string.Empty
            });
        }

        /// <summary>
        /// Creates the data root, then six user-selection headers keyed 1 to 6 in HeaderTable and
        /// two results headers keyed 1 and 2 in ResultsNodeTable. These keys tie the headers to the
        /// rest of the class: input groups in SizerInputTable, header 5 for the parsed database
        /// tables, header 3 for the per-database sub-headers, and results 1 for recommended
        /// configurations.
        /// </summary>
        protected void InitializeRootNodeTable()
		{
			// Created first because every header below hangs off its UserSelections or Results
			// branch.
			this.PortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(this.MyPlugin);

            //Add cog class that will be shared among all root nodes
            MyPortfolioNode cog1 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "General Information", string.Empty);
            MyPortfolioNode cog2 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "General Controller Specifications", string.Empty);
            MyPortfolioNode cog3 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Global SnapMirror Specifications", string.Empty);
            MyPortfolioNode cog4 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Application Specifications ", string.Empty);
            MyPortfolioNode cog5 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Database Details", string.Empty);
            MyPortfolioNode cog6 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Others", string.Empty);
            MyPortfolioNode cog7 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeRecommendedConfigurationRoot", GetCogIndex(), null, "Database Recommended Configurations", string.Empty);
            MyPortfolioNode cog8 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeSuggestedConfigurationRoot", GetCogIndex(), null, "XML Inputs for Unified Sizer", string.Empty);

            this.HeaderTable.Add("1", cog1);
            this.HeaderTable.Add("2", cog2);
            this.HeaderTable.Add("3", cog3);
            this.HeaderTable.Add("4", cog4);
            this.HeaderTable.Add("5", cog5);
            this.HeaderTable.Add("6", cog6);
            this.ResultsNodeTable.Add("1", cog7);
            this.ResultsNodeTable.Add("2", cog8);
		}

		/// <summary>
		/// Adds a Databases node under header 3 and, below it, one numbered header for each
		/// destination counted in numDstVols slot 2. Example: a value of 3 adds keys 3.1, 3.2 and
		/// 3.3 with labels Database 1 to Database 3. An empty value hides the Databases node and
		/// adds none. A value that is not a number makes Convert.ToInt32 throw a FormatException.
		/// </summary>
		protected override void AddSubHeaderNodes()
		{
			MyPortfolioNode myPortfolioNode = (MyPortfolioNode)this.HeaderTable["3"];
			MyPortfolioNode myPortfolioNode2 = MyPortfolioNodeFactory.Instance.createDataNode(myPortfolioNode, "userProfilesNode", GetCogIndex(), null, "Databases", "Databases");
			string[] array = (string[])this.SizerInputTable["numDstVols"];
			string value = array[2];
			int num = 0;
			if (value == string.Empty)
			{
				myPortfolioNode2.HideNode = true;
				value = "0";
			}
			else
			{
				myPortfolioNode2.HideNode = false;
			}
			num = Convert.ToInt32(value);
			for (int i = 1; i <= num; i++)
			{
				//First remove the previously added key
				this.HeaderTable.Remove("3." + i);
				MyPortfolioNode myPortfolioNode3 = MyPortfolioNodeFactory.Instance.createDataNode(myPortfolioNode2, "synergyUserProfilesNode", GetCogIndex(), null, "Database " + i, "Database " + i);
				// Because the key is removed just before this Add, each key points at the newly
				// created node and never clashes with one left by an earlier call.
				this.HeaderTable.Add("3." + i, myPortfolioNode3);
			}
		}

		/// <summary>
		/// Resets numDstVols slot 2 after the base clears, so the next AddSubHeaderNodes finds an
		/// empty value, hides the Databases node and adds no per-database headers.
		/// </summary>
		protected override void ClearSelections()
		{
			//Clear only for the custom inputs
			base.ClearSelections();
			string[] array = (string[])this.SizerInputTable["numDstVols"];
			array[2] = string.Empty;
		}
	}
}
