/*
 * Defines the sizing form's setup and its handling of the sizer's results. The constructor fills
 * SizerInputTable with every input key, each mapped to a section key, a display label and an empty
 * value slot, and creates the section headers and two result roots in the tree. PrepareResults
 * reads the page element with id synergy_xml and cuts out the suggested-configuration block.
 * PrepareConfigResults parses that block into SizerOutputList, which is turned into result nodes
 * and then emptied. AddSubHeaderNodes adds one header per user profile under section "5", and
 * HideNodes shows or hides one row of the first profile. Section keys such as "5.1" are the link
 * between input entries and the header nodes they belong under.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using System.Xml.XPath;
using GaldaLor.Synergy.Model.Things;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// The browser, HeaderTable, ResultsNodeTable, SizerInputTable, SizerOutputList and
    /// PortfolioDataRootNode come from GenericSizingMainForm. This class only supplies the keys,
    /// headers and result parsing for this sizer.
    /// </summary>
    public class ExchangeSizingForm : GenericSizingMainForm
    {
        /// <summary>
        /// Both tables are filled after the base constructor has run, so everything that later
        /// reads HeaderTable, ResultsNodeTable or SizerInputTable finds its keys already in place.
        /// </summary>
        public ExchangeSizingForm(SizingPluginBase plugin, ScenarioModel scenarioModel, IPluginContext owner) :
            base(plugin, scenarioModel, owner)
        {
            // The input entries name section keys ("1" to "9", "5.1" to "5.4") but hold no node
            // references, so they can be filled before the headers exist.
            InitializeConstantTable();
            // Must run before AddSubHeaderNodes, PrepareResults or HideNodes. Those cast
            // HeaderTable["5"] and ResultsNodeTable["1"] and use them without a null check.
            InitializeRootNodeTable();
        }

        /// <summary>
        /// Decides whether a link that asks for a new window may open one, but only for senders
        /// whose type name contains "ExtendedWebBrowser"; for any other sender e.Cancel is left as
        /// it came in. A matching status text lets the window open. Anything else is cancelled and
        /// handed to DoFormSubmit instead.
        /// </summary>
        protected override void WebBrowser1_NewWindow(object sender, CancelEventArgs e)
        {
            // ToString returns the full type name including its namespace, so Contains matches the
            // class wherever it is declared.
            string type = sender.GetType().ToString();
            if (type.Contains("ExtendedWebBrowser"))
            {
                // The cast throws InvalidCastException unless the sender derives from WebBrowser.
                WebBrowser currentBrowser = (WebBrowser)sender;
                // StatusText is the text the browser shows in its status bar. It is the only clue
                // used here to tell which link asked for the window.
                string statusText = currentBrowser.StatusText;
                // These are case-sensitive substring tests, so a marker anywhere in the status
                // text is enough. For example, any text containing "SizerFeedback" lets the window
                // open.
                if (statusText.Contains("openHelpWindow") || statusText.Contains("ExchSizerPAMFAQ") 
                    || statusText.Contains("IBM_NSeries_Ref_Doc_Nov2009")
                    || statusText.Contains("exchangeTenFaq")
                    || statusText.Contains("SizerFeedback"))
                {
                    // Explicitly allows the new window, whatever value e.Cancel arrived with.
                    e.Cancel = false;
                }
                else
                {
                    // Cancelling comes first so that no separate window appears; the request is
                    // then handled inside this form by DoFormSubmit.
                    e.Cancel = true;
                    DoFormSubmit();
                }
            }
        }

        /// <summary>
        /// Save Config results in "SizerOutputList".
        /// </summary>
        /// <param name="sizerResultsXml">Input xml from Sizer.</param>
        private void PrepareConfigResults(string sizerResultsXml)
        {
            // Appends one ExchangeSuggestedConfig per EXCHANGE_SUGGESTED_CONFIG_INFO element and
            // never removes entries. That is why PrepareResults empties SizerOutputList after
            // building nodes from it.
            XmlDocument xldoc = new XmlDocument();
            try
            {
                // Load parses the whole string before any node is selected, so malformed text
                // throws XmlException here and nothing is appended. sizerResultsXml must not be
                // null: StringReader then throws ArgumentNullException, which the catch below does
                // not handle.
                xldoc.Load(new StringReader(sizerResultsXml));
                // The absolute path requires the document root to be EXCHANGE_SUGGESTED_CONFIG.
                // With any other root the list is empty and the loop appends nothing, without an
                // error.
                XmlNodeList sizerOutputListNode = xldoc.SelectNodes("/EXCHANGE_SUGGESTED_CONFIG/EXCHANGE_SUGGESTED_CONFIG_INFO");
                foreach (XmlNode sizerOutputNode in sizerOutputListNode)
                {
                    ExchangeSuggestedConfig sizerOutput = new ExchangeSuggestedConfig();
                    // Each lookup returns null when that child is absent. GetXmlNodeText accepts a
                    // null parent, so a missing block only leaves the fields it feeds at null.
                    XmlNode suggestedConfigNode = sizerOutputNode.SelectSingleNode("SUGGESTED_CONFIG");
                    XmlNode diskDistributionNode = sizerOutputNode.SelectSingleNode("DISK_DISTRIBUTION_DL");
                    XmlNode sizerTotalDiskNeededNode = sizerOutputNode.SelectSingleNode("TOTAL_DISK_NEEDED_DL");
                    XmlNode sizerInitialShelvesEstimateNode = sizerOutputNode.SelectSingleNode("INITIAL_SHELVES_ESTIMATE_DL");
                    XmlNode sizerDisksDeterminedByNode = sizerOutputNode.SelectSingleNode("DISK_DETERMINED_BY_DL");

                    // Platform, head count, drive type and utilization are read from
                    // SUGGESTED_CONFIG, while the next three fields are read directly from the
                    // info element itself.
                    sizerOutput.ConfigId = GetXmlNodeText(suggestedConfigNode, "CONFIG_NUM");
                    sizerOutput.PlatformName = GetXmlNodeText(suggestedConfigNode, "PLATFORM_NAME");
                    sizerOutput.NumberOfHAPairs = GetXmlNodeText(suggestedConfigNode, "NUM_HEADS");
                    sizerOutput.DriverType = GetXmlNodeText(suggestedConfigNode, "DRIVE_TYPE");
                    sizerOutput.SystemUtilization = GetXmlNodeText(suggestedConfigNode, "SYSTEM_UTILIZATION");
                    sizerOutput.DiskOpsPerHostOps = GetXmlNodeText(sizerOutputNode, "DISK_OPS_PER_HOST_OPS");
                    // These two stay null when their element is absent, and PrepareResults then
                    // leaves out their rows. An element that is present but empty gives "" and
                    // still gets a row.
                    sizerOutput.NumAcceleratorModules = GetXmlNodeText(sizerOutputNode, "NUM_ACCELERATOR_MODULES");
                    sizerOutput.PamCardCapacity = GetXmlNodeText(sizerOutputNode, "PAM_TWO_CARD_CAPACITY");
                    
                    // In all three arrays index 0 holds FOR_DB and index 1 holds FOR_LOGS;
                    // AddDiskDistributionSubNodes is called with exactly these indices. The
                    // empty-string defaults are overwritten right away, so a missing element ends
                    // up as null, not "".
                    sizerOutput.TotalDisksNeededArray = new string[2] { string.Empty, string.Empty };
                    sizerOutput.TotalDisksNeededArray[0] = GetXmlNodeText(sizerTotalDiskNeededNode, "FOR_DB");
                    sizerOutput.TotalDisksNeededArray[1] = GetXmlNodeText(sizerTotalDiskNeededNode, "FOR_LOGS");

                    sizerOutput.InitialShelvesEstimateArray = new string[2] { string.Empty, string.Empty };
                    sizerOutput.InitialShelvesEstimateArray[0] = GetXmlNodeText(sizerInitialShelvesEstimateNode, "FOR_DB");
                    sizerOutput.InitialShelvesEstimateArray[1] = GetXmlNodeText(sizerInitialShelvesEstimateNode, "FOR_LOGS");

                    sizerOutput.DisksDeterminedByArray = new string[2] { string.Empty, string.Empty };
                    sizerOutput.DisksDeterminedByArray[0] = GetXmlNodeText(sizerDisksDeterminedByNode, "FOR_DB");
                    sizerOutput.DisksDeterminedByArray[1] = GetXmlNodeText(sizerDisksDeterminedByNode, "FOR_LOGS");

                    // Each config is appended only after all of its fields are read, so the list
                    // never holds a half-filled entry.
                    SizerOutputList.Add(sizerOutput);
                }
            }
            catch (XmlException)
            {
                // The text in the div is not XML. We will not create any suggested configs.
            }
        }

        /// <summary>
        /// GetXmlNodeText
        /// </summary>
        /// <param name="node">XmlNode</param>
        private string GetXmlNodeText(XmlNode node, string key)
        {
            // Returns the InnerText of the first child matched by the relative XPath key, or null
            // when the parent is null or nothing matches. Because InnerText concatenates all
            // descendant text, an element with nested children returns their joined text.
            if (node != null)
            {
                XmlNode returnNode = node.SelectSingleNode(key);
                if (returnNode != null)
                {
                    // An element that exists but is empty returns "". Callers rely on null alone
                    // to mean "absent".
                    return returnNode.InnerText;
                }
            }
            return null;
        }

        /// <summary>
        /// Prepare the PortfolioDataRootNode with results root nodes.
        /// Clear the Results root node internal nodes.
        /// </summary>
        protected override void PrepareResults()
        {
            // Rebuilds the result nodes from the page currently shown in the browser. Leaving
            // early when there is no document or no synergy_xml element keeps the existing result
            // nodes and SizerOutputList exactly as they were.
            HtmlDocument currentBrowserDocument = browser.Document;
            
            if (currentBrowserDocument == null)
            {
                return;
            }
            HtmlElement synergyDataElement = currentBrowserDocument.GetElementById("synergy_xml");
            if (synergyDataElement == null)
            {
                return;
            }
            string sizerData = string.Empty;
            // If the element's first child is TBODY, the text is three FirstChild steps down
            // (TBODY, row, cell). Otherwise it is two steps down (row, cell). The tag comparison
            // is exact and case-sensitive.
            if (synergyDataElement.FirstChild.TagName == "TBODY")
            {
                sizerData = synergyDataElement.FirstChild.FirstChild.FirstChild.InnerHtml;
            }
            else
            {
                sizerData = synergyDataElement.FirstChild.FirstChild.InnerHtml;
            }

            //---------------Saving HTML data as XML into Results tab
            string pattern = "<EXCHANGE_SUGGESTED_CONFIG>.*</EXCHANGE_SUGGESTED_CONFIG>";
            // SizerOutputList is filled before the old result nodes are cleared. If the block does
            // not parse, the list stays empty and the clearing below still removes the previous
            // results.
            PrepareConfigResults(GetMatchingXMLTag(pattern, sizerData));

            // Empties both result roots so that calling this method again does not stack a second
            // copy of every result. The dictionary's enumeration order does not matter because
            // every entry is cleared.
            foreach (DictionaryEntry resultNode in ResultsNodeTable)
            {
                MyPortfolioNode node = (MyPortfolioNode)resultNode.Value;
                node.Children.Clear();
            }

            string sizerInputPattern = "<EXCHANGE_XML_INPUTS_FOR_UNIFIED_SIZER>.*</EXCHANGE_XML_INPUTS_FOR_UNIFIED_SIZER>";
            // Runs after the clearing loop, so anything this call adds to the tree is not removed
            // by it.
            SaveXMLInputsForUnifiedSizer(GetMatchingXMLTag(sizerInputPattern, sizerData), "<member>.*</member>", string.Empty);

            // Creating Suggested Config results in Portfolio tree.
            foreach (ExchangeSuggestedConfig sizerConfig in SizerOutputList)
            {
                // Adds one "Suggested Configuration" node under result root "1" for each parsed
                // config. For example, two INFO elements in the XML give two sibling nodes, each
                // with its own rows. Every node, here and below, takes a fresh GetCogIndex()
                // value.
                MyPortfolioNode suggestedConfig = MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)ResultsNodeTable["1"], "nodeSuggestedConfiguration", GetCogIndex(), null, "Suggested Configuration", string.Empty);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Config # ", sizerConfig.ConfigId, sizerConfig.ConfigId);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Platform Name", sizerConfig.PlatformName, sizerConfig.PlatformName);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "# of HA Pairs/Clusters", sizerConfig.NumberOfHAPairs, sizerConfig.NumberOfHAPairs);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Drive Type", sizerConfig.DriverType, sizerConfig.DriverType);
                // Field values go in as parsed, so a field whose element was missing is passed on
                // as null.
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Disk Read Ops/Host Read Ops", sizerConfig.DiskOpsPerHostOps, sizerConfig.DiskOpsPerHostOps);
                string numAcceleratorModules = sizerConfig.NumAcceleratorModules;
                // Only null is checked, so an empty element still produces a row, with an empty
                // value.
                if (numAcceleratorModules != null)
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "# of Accltr Modules/Cluster", numAcceleratorModules, numAcceleratorModules);
                }
                string pamCardCapacity = sizerConfig.PamCardCapacity;
                if (pamCardCapacity != null)
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "PAM II Capacity (GB)", pamCardCapacity, pamCardCapacity);
                }
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "System Utilization", sizerConfig.SystemUtilization, sizerConfig.SystemUtilization);

                // Builds three levels: "Disks Distribution" holds "For DB" and "For Logs", and
                // each of those gets three rows from the helper below.
                MyPortfolioNode diskDistributionNode = MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), null, "Disks Distribution", string.Empty);
                MyPortfolioNode dbDiskDistributionNode = MyPortfolioNodeFactory.Instance.createDataNode(diskDistributionNode, "nodeSuggestedConfigurationValue", GetCogIndex(), null, "For DB", string.Empty);
                MyPortfolioNode logDiskDistributionNode = MyPortfolioNodeFactory.Instance.createDataNode(diskDistributionNode, "nodeSuggestedConfigurationValue", GetCogIndex(), null, "For Logs", string.Empty);

                // Index 0 selects the FOR_DB values and index 1 selects the FOR_LOGS values from
                // the three arrays.
                AddDiskDistributionSubNodes(dbDiskDistributionNode, sizerConfig, 0);
                AddDiskDistributionSubNodes(logDiskDistributionNode, sizerConfig, 1);
            }
            // PrepareConfigResults only appends, so emptying the list here keeps configs from one
            // call from reappearing in the next.
            SizerOutputList.Clear();
        }

        /// <summary>
        /// Adds the total-disks, shelves-estimate and determined-by rows under the given node. Each
        /// row reads its arrays at index. Any index other than 0 or 1 throws
        /// IndexOutOfRangeException because PrepareConfigResults always builds two-element arrays.
        /// </summary>
        private void AddDiskDistributionSubNodes(MyPortfolioNode diskDistributionNode, ExchangeSuggestedConfig suggestedConfig, int index)
        {
            MyPortfolioNodeFactory.Instance.createDataNode(diskDistributionNode, "nodeSuggestedConfigurationValue", GetCogIndex(), "Total Disks needed (Data + Parity)", suggestedConfig.TotalDisksNeededArray[index], suggestedConfig.TotalDisksNeededArray[index]);
            MyPortfolioNodeFactory.Instance.createDataNode(diskDistributionNode, "nodeSuggestedConfigurationValue", GetCogIndex(), "Initial Shelves Estimate", suggestedConfig.InitialShelvesEstimateArray[index], suggestedConfig.InitialShelvesEstimateArray[index]);
            MyPortfolioNodeFactory.Instance.createDataNode(diskDistributionNode, "nodeSuggestedConfigurationValue", GetCogIndex(), "Disks Determined by", suggestedConfig.DisksDeterminedByArray[index], suggestedConfig.DisksDeterminedByArray[index]);
        }

        /// <summary>
        /// InitializeConstantTable
        /// </summary>
        protected void InitializeConstantTable()
        {
            //key(param) = text in the hashtable, constants = {index, displayName, value, BGColor(rgba, optional), FontColor(rgba, optional)}
            //General section - Index 1
            SizerInputTable.Add("customerName", new string[] {"1", "Customer Name", string.Empty, string.Empty, string.Empty});
            // Each key's first slot must be a key present in HeaderTable: "1" to "9" come from
            // InitializeRootNodeTable and "5.1" to "5.4" from AddSubHeaderNodes. This class reads
            // only slot 2, for sizingOptions, exchangeUserGroups and predictIOPSUsrVal_1, and
            // every slot 2 starts out as string.Empty.
            SizerInputTable.Add("customerLocation", new string[] {"1", "Location", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerRegion", new string[] {"1", "Region", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerSe", new string[] {"1", "SE/CSE/PSE(s)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerSpecialist", new string[] {"1", "Field Specialist", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerRequesterEmail", new string[] {"1", "Requester E-Mail", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerNotes", new string[] {"1", "Notes", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerVantive", new string[] {"1", "Vantive # (if applicable)", string.Empty, string.Empty, string.Empty});

            //Filer specs - Index 2
            SizerInputTable.Add("onTapVersion", new string[] {"2", "DataONTAP Version", string.Empty, string.Empty, string.Empty});
            // AddSubHeaderNodes reads slot 2 of this entry. A value containing "Basic" hides the
            // section "4" and section "6" headers.
            SizerInputTable.Add("sizingOptions", new string[] {"2", "Sizing Option", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerCluster", new string[] {"2", "HA Pair", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("clusterFailedPerf", new string[] {"2", "Failed-Over Performance", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerPlatform", new string[] {"2", "Controller Platform", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerMaxHeads", new string[] {"2", "Max # of HA Pairs", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("cpuHeadroom", new string[] {"2", "CPU Headroom", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerMinHeads", new string[] {"2", "Min # of HA Pairs (optional)", string.Empty, string.Empty, string.Empty});
            // Later entries put spaces inside the braces and earlier ones do not; the arrays are
            // the same either way.
            SizerInputTable.Add("exchangeProto", new string[] { "2", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("cap_reserve", new string[] { "2", "Capacity Headroom (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("acclCardType", new string[] { "2", "Accelerator Module Type (optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("numAcclCards", new string[] { "2", "# of Accltr Modules per HA Pair(optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("pamCard2Type", new string[] { "2", "Accelerator Module Memory Size (optional)", string.Empty, string.Empty, string.Empty });

            // Exchange Sever(s) and SME Sizing configuration panel
            SizerInputTable.Add("exchangeVersion", new string[] {"3", "Exchange Version:", string.Empty, string.Empty, string.Empty});
            // Section "3" entries belong under the third header created in
            // InitializeRootNodeTable.
            SizerInputTable.Add("exchangeServerCount", new string[] {"3", "# of Servers", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("contentIndexing", new string[] { "3", "Enable Content Indexing", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("exchangeServerName", new string[] {"3", "Server Name", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onlineBackupRetentionDay", new string[] {"3", "Online Backup Retention Duration (Days)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("faultTolerenceWindow", new string[] {"3", "Backup Failure Tolerance (Days)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("predictLogsPerDay", new string[] { "3", "Predict User Transaction Logs Per Day?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("logsPerDay", new string[] { "3", "User Transaction Logs Per Day", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("predictDBChangeRate", new string[] { "3", "Predict Database Change Rate?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("exchangeServerDBChangeRate", new string[] {"3", "% Daily Database Change Rate", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeServerNTFSHardLink", new string[] {"3", "NTFS hard links", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("MaxDBSize", new string[] { "3", "Max Database Size (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("exchangeServerLunFreeSpace", new string[] { "3", "LUN Free Space %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("fractionalSpaceReservation", new string[] { "3", "Fractional Space Reservation %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("bgDbMaintenanceOverhead", new string[] { "3", "Background Database Maintenance Overhead?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("IsDAGSupported", new string[] { "3", "Enable DAG?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("noOfDAGs", new string[] { "3", "Number of Database Availability Groups", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("numDBCopies", new string[] { "3", "Total Number of HA Database Copy Instances", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("isAutoCalDBPerDAG", new string[] { "3", "Automatically Calculate No. of Unique DB(s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("noOfDatabases", new string[] { "3", "Custom Number of Databases / Sever", string.Empty, string.Empty, string.Empty });

            // Exchange Data and IOPS Configuration panel
            SizerInputTable.Add("deletedItemRetentionWindow", new string[] { "4", "Deleted Items Retention Window (Days)", string.Empty, string.Empty, string.Empty });
            // Section "4" entries sit under a header that AddSubHeaderNodes hides when the sizing
            // option contains "Basic".
            SizerInputTable.Add("dataOverheadFactor", new string[] { "4", "Data Overhead Factor (%)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("mailBoxMovesPerWeek", new string[] { "4", "Mailbox Moves Percentage", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("moveSpreadDtls", new string[] { "4", "Moves Spread Over", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("IOOverheadFactor", new string[] { "4", "I/O Overhead Factor (%)", string.Empty, string.Empty, string.Empty });

            // User Mailbox Configuration(s) panel
            // Exchange User Groups (S)
            SizerInputTable.Add("exchangeUserGroups", new string[] {"5", "# of User Profiles", string.Empty, string.Empty, string.Empty});

            // Exchange User Name (S)
            SizerInputTable.Add("exchangeUserName_1", new string[] {"5.1", "User Profile Name", string.Empty, string.Empty, string.Empty});
            // Per-profile entries exist only for profiles 1 to 4. If exchangeUserGroups is above
            // 4, AddSubHeaderNodes still creates headers such as "5.5", and no entry here points
            // at them.
            SizerInputTable.Add("exchangeUserName_2", new string[] {"5.2", "User Profile Name", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserName_3", new string[] {"5.3", "User Profile Name", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserName_4", new string[] {"5.4", "User Profile Name", string.Empty, string.Empty, string.Empty});

            // Exchange User Mode (S)
            SizerInputTable.Add("outlookMode_1", new string[] {"5.1", "Outlook Mode", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("outlookMode_2", new string[] {"5.2", "Outlook Mode", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("outlookMode_3", new string[] {"5.3", "Outlook Mode", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("outlookMode_4", new string[] {"5.4", "Outlook Mode", string.Empty, string.Empty, string.Empty});

            // Exchange User Count (S)
            SizerInputTable.Add("exchangeUserCount_1", new string[] {"5.1", "# of User Mailboxes", string.Empty, string.Empty, string.Empty});
            // Key suffixes vary between "_n" and a bare "n" (compare avgMsgSize1). Lookups use the
            // exact string, so each key has to keep its own spelling.
            SizerInputTable.Add("exchangeUserCount_2", new string[] {"5.2", "# of User Mailboxes", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserCount_3", new string[] {"5.3", "# of User Mailboxes", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserCount_4", new string[] {"5.4", "# of User Mailboxes", string.Empty, string.Empty, string.Empty});

            // Exchange User Mailbox Size (S)
            SizerInputTable.Add("exchangeUserMbox_1", new string[] {"5.1", "Avg. Mbox Size(MB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserMbox_2", new string[] {"5.2", "Avg. Mbox Size(MB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserMbox_3", new string[] {"5.3", "Avg. Mbox Size(MB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserMbox_4", new string[] {"5.4", "Avg. Mbox Size(MB)", string.Empty, string.Empty, string.Empty});

            //Avg. Message Size (S)
            SizerInputTable.Add("avgMsgSize1", new string[] {"5.1", "Avg Msg. Size(KB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("avgMsgSize2", new string[] {"5.2", "Avg Msg. Size(KB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("avgMsgSize3", new string[] {"5.3", "Avg Msg. Size(KB)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("avgMsgSize4", new string[] {"5.4", "Avg Msg. Size(KB)", string.Empty, string.Empty, string.Empty});

            // Send/Recieve capability (Mailbox (S) per day
            SizerInputTable.Add("sndRcvMailboxSizePerDay1", new string[] { "5.1", "Send/Rcv Cpblty/Mlbox/day", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("sndRcvMailboxSizePerDay2", new string[] { "5.2", "Send/Rcv Cpblty/Mlbox/day", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("sndRcvMailboxSizePerDay3", new string[] { "5.3", "Send/Rcv Cpblty/Mlbox/day", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("sndRcvMailboxSizePerDay4", new string[] { "5.4", "Send/Rcv Cpblty/Mlbox/day", string.Empty, string.Empty, string.Empty });

            //Exchange predict IOPS/User value
            SizerInputTable.Add("predictIOPSUsrVal_1", new string[] { "5.1", "Predict IOPS/User value?", string.Empty, string.Empty, string.Empty });
            // Only predictIOPSUsrVal_1 is read, by HideNodes. The entries for profiles 2 to 4 do
            // not change what is shown.
            SizerInputTable.Add("predictIOPSUsrVal_2", new string[] { "5.2", "Predict IOPS/User value?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("predictIOPSUsrVal_3", new string[] { "5.3", "Predict IOPS/User value?", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("predictIOPSUsrVal_4", new string[] { "5.4", "Predict IOPS/User value?", string.Empty, string.Empty, string.Empty });

            //User IOPS/mailbox
            SizerInputTable.Add("usrIOPSperMailbox1", new string[] { "5.1", "User IOPS/mailbox", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("usrIOPSperMailbox2", new string[] { "5.2", "User IOPS/mailbox", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("usrIOPSperMailbox3", new string[] { "5.3", "User IOPS/mailbox", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("usrIOPSperMailbox4", new string[] { "5.4", "User IOPS/mailbox", string.Empty, string.Empty, string.Empty });
            
            //Exchange Databse (S) read and write%
            SizerInputTable.Add("dbRead1", new string[] { "5.1", "Database Read(%)", string.Empty, string.Empty, string.Empty });
            // Read and write entries come in pairs, and both entries of a pair point at the same
            // profile header.
            SizerInputTable.Add("dbWrite1", new string[] { "5.1", "Database Write(%)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("dbRead2", new string[] { "5.2", "Database Read(%)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dbWrite2", new string[] { "5.2", "Database Write(%)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("dbRead3", new string[] { "5.3", "Database Read(%)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dbWrite3", new string[] { "5.3", "Database Write(%)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("dbRead4", new string[] { "5.4", "Database Read(%)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dbWrite4", new string[] { "5.4", "Database Write(%)", string.Empty, string.Empty, string.Empty });

            // User Concurrency % (S)
            SizerInputTable.Add("exchangeUserConcurrent_1", new string[] {"5.1", "User Concurrency %", string.Empty, string.Empty, string.Empty});
            // All four concurrency entries share one label, so in the tree they are told apart
            // only by the profile header they sit under.
            SizerInputTable.Add("exchangeUserConcurrent_2", new string[] {"5.2", "User Concurrency %", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserConcurrent_3", new string[] {"5.3", "User Concurrency %", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserConcurrent_4", new string[] {"5.4", "User Concurrency %", string.Empty, string.Empty, string.Empty});

            // User wireless configuration (S)
            SizerInputTable.Add("exchangeUserWireless_1", new string[] {"5.1", "Enable Wireless Devices", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserWireless_2", new string[] {"5.2", "Enable Wireless Devices", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserWireless_3", new string[] {"5.3", "Enable Wireless Devices", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeUserWireless_4", new string[] {"5.4", "Enable Wireless Devices", string.Empty, string.Empty, string.Empty});

            //Working set Specifications
            SizerInputTable.Add("pcntDBAsReadWSet", new string[] {"6", "Read Working Set Size", string.Empty, string.Empty, string.Empty});
            // Section "6" is the other header hidden when the sizing option contains "Basic".
            SizerInputTable.Add("pcntDBAsWriteWSet", new string[] {"6", "Write Working Set Size", string.Empty, string.Empty, string.Empty});

            //Backend Specifications
            SizerInputTable.Add("shelfType", new string[] {"7", "Disk Shelf Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("aggregateType", new string[] {"7", "Aggregate Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeDriveType", new string[] {"7", "Drive Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeRaidType", new string[] {"7", "Raid Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("resp_time", new string[] {"7", "Avg. Controller Response Time(ms)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeNumOfSpares", new string[] {"7", "Number of Spares per head", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("exchangeRGSize", new string[] {"7", "Raid Group Size", string.Empty, string.Empty, string.Empty});

            //SnapMirror Specifications
            SizerInputTable.Add("globalEnableSM", new string[] {"8", "Enable Snapmirror", string.Empty, string.Empty, string.Empty});
            // Labels need not be unique, only keys: smType, dstSMType and smvaType all carry the
            // same label.
            SizerInputTable.Add("smRole", new string[] {"8", "SnapMirror Role", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smMaxBandwidth", new string[] {"8", "Max Bandwidth (MB/s)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smType", new string[] {"8", "SnapMirror Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smUpdateWindow", new string[] {"8", "Update Window (hours)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smSchedule", new string[] {"8", "SnapMirror Schedule", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("dataChangeRate", new string[] {"8", "% of Data Change Rate", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("dstSMRate", new string[] {"8", "Incoming SnapMirror Rate (MB/s)", string.Empty, string.Empty, string.Empty});        
            SizerInputTable.Add("dstSMType", new string[] {"8", "SnapMirror Type", string.Empty, string.Empty, string.Empty});            
            SizerInputTable.Add("smCapacity", new string[] {"8", "SM Volume Size in GB", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smFGLoad", new string[] {"8", "Run Exchange Server", string.Empty, string.Empty, string.Empty});        
            SizerInputTable.Add("smvaType", new string[] {"8", "SnapMirror Type", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smvaRate", new string[] {"8", "SnapMirror rate (MB/s)", string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smvaRndPcnt", new string[] {"8", "Random% for SM Traffic", string.Empty, string.Empty, string.Empty});

            // Section "9" is the "Others" header, and this is the only entry mapped to it.
            SizerInputTable.Add("sendEmail", new string[] { "9", "Email me the Recommendations", string.Empty, string.Empty, string.Empty });

        }

        protected void InitializeRootNodeTable()
        {
            // Each call creates a new root and assigns it to PortfolioDataRootNode, while the
            // header and result tables keep pointing at nodes under the root they were built with.
            // It is therefore called once, from the constructor, before anything reads those
            // tables.
            PortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(MyPlugin);

            // The nine section headers all use the "nodeGeneralInformationRoot" kind, pass a null
            // first label and have an empty last argument. They differ only in their text.
            MyPortfolioNode node1 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "General Information", string.Empty);
            MyPortfolioNode node2 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "General Storage Controller Specifications", string.Empty);
            MyPortfolioNode node3 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Exchange Server(s) and SME Configuration ", string.Empty);
            MyPortfolioNode node4 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Exchange Data and IOPS Configuration", string.Empty);
            MyPortfolioNode node5 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "User Mailbox Configuration(s)", string.Empty);
            MyPortfolioNode node6 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Working Set Specifications", string.Empty);
            MyPortfolioNode node7 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Backend Specifications", string.Empty);
            MyPortfolioNode node8 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "SnapMirror Specifications", string.Empty);
            MyPortfolioNode node9 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Others", string.Empty);
            // These two result roots sit under Results, not UserSelections. PrepareResults clears
            // both and fills root "1" with suggested configurations.
            MyPortfolioNode resultNode1 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeSuggestedConfigurationRoot", GetCogIndex(), null, "Exchange Suggested Configurations", string.Empty);
            MyPortfolioNode resultNode2 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeSuggestedConfigurationRoot", GetCogIndex(), null, "XML Inputs for Unified Sizer", string.Empty);

            // Keys are strings, matching the first slot of the SizerInputTable entries and the
            // literal lookups "4", "5" and "6" in AddSubHeaderNodes.
            HeaderTable.Add("1", node1);
            HeaderTable.Add("2", node2);
            HeaderTable.Add("3", node3);
            HeaderTable.Add("4", node4);
            HeaderTable.Add("5", node5);
            HeaderTable.Add("6", node6);
            HeaderTable.Add("7", node7);
            HeaderTable.Add("8", node8);
            HeaderTable.Add("9", node9);

            // PrepareResults looks up "1" to attach suggested configurations, and clears every
            // entry here on each call.
            ResultsNodeTable.Add("1", resultNode1);
            ResultsNodeTable.Add("2", resultNode2);
        }

        protected override void AddSubHeaderNodes()
        {
            // Creates a new "User Profiles" node under section "5" on every call. The profile
            // headers below are attached to this new node.
            MyPortfolioNode userProfilesParentNode = (MyPortfolioNode) HeaderTable["5"];
            MyPortfolioNode userProfilesNode = MyPortfolioNodeFactory.Instance.createDataNode(userProfilesParentNode, "userProfilesNode", GetCogIndex(), null, "User Profiles", "User Profiles");
            // Slot 2 holds the value entered for the sizing option. The test is a case-sensitive
            // substring match, so any value containing "Basic" hides headers "4" and "6"; this
            // method only ever sets HideNode to true.
            string[] sizingOptionArray = (string[]) SizerInputTable["sizingOptions"];
            string sizingOption = sizingOptionArray[2];
            if (sizingOption.Contains("Basic"))
            {
                MyPortfolioNode hideUserProfilesParentNode = (MyPortfolioNode) HeaderTable["4"];
                MyPortfolioNode hideResultsParentNode = (MyPortfolioNode) HeaderTable["6"];
                hideUserProfilesParentNode.HideNode = true;
                hideResultsParentNode.HideNode = true;
            }

            string[] exchangeUserGroupsArray = (string[]) SizerInputTable["exchangeUserGroups"];
            // An empty value counts as zero profiles, so the loop is skipped. A non-numeric value
            // makes Convert.ToInt32 throw FormatException. For example, "3" creates headers "5.1",
            // "5.2" and "5.3", labelled "User Profile 1" to "User Profile 3".
            string exchangeUserGroupsString = string.IsNullOrEmpty(exchangeUserGroupsArray[2]) ? "0" : exchangeUserGroupsArray[2];
            int totalUserProfiles = Convert.ToInt32(exchangeUserGroupsString);
            for (int i = 1; i <= totalUserProfiles; i++)
            {
                // The old key is removed before Add, so an entry left from an earlier call does
                // not collide with the new one. Removing a key that is not there does nothing.
                // Afterwards the key points at the newly created node.
                HeaderTable.Remove("5." + i);
                MyPortfolioNode newUserProfilesChildNode = MyPortfolioNodeFactory.Instance.createDataNode(userProfilesNode, "synergyUserProfilesNode", GetCogIndex(), null, "User Profile " + i, "User Profile " + i);
                HeaderTable.Add("5." + i, newUserProfilesChildNode);
            }
        }

        protected override void HideNodes()
        {
            // Only profile 1's flag is read. The comparison with "Yes" is exact, so "yes" or an
            // empty value counts as not predicting, and the row is shown.
            string[] predict = (string[])SizerInputTable["predictIOPSUsrVal_1"];
            string isPredictState = predict[2];
            // The indexer gives null when no "5.1" header exists, for example when the profile
            // count is zero; the check then skips all changes.
            MyPortfolioNode currentRoot = (MyPortfolioNode)HeaderTable["5.1"];
            if (currentRoot != null && currentRoot.Children.Count > 0)
            {
                // Takes the child at position 7, the eighth row added under profile 1's header.
                // Which row that is depends on the order in which rows are added under that
                // header.
                MyPortfolioNode node = currentRoot.Children[7];
                if (currentRoot != null)
                {
                    // Both branches set the flag, so switching the prediction value back shows the
                    // row again on the next call.
                    if (isPredictState == "Yes")
                    {
                        node.HideNode = true;
                    }
                    else
                    {
                        node.HideNode = false;
                    }
                }
            }
        }
    }
}
