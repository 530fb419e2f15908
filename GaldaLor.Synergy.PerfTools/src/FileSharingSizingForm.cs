/*
 * Drives a hosted sizing web page and turns what it shows into portfolio nodes. The constructor
 * fills SizerInputTable with one row per page input and builds the fixed header and result nodes,
 * keyed in HeaderTable and ResultsNodeTable. AddSubHeaderNodes later adds numbered per-profile and
 * per-server headers, sized by counts read back from SizerInputTable. PrepareResults reads the
 * page in two ways: the DOM element holding the result XML, which is parsed into SizerOutputList,
 * and the raw HTML text, from which the input XML is cut out. Both are written under the result
 * nodes, and SizerOutputList is emptied again at the end of each run.
 */
using System;
using System.Collections;
using System.IO;
using System.Xml;
using System.Windows.Forms;
using System.ComponentModel;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Model.Things;
using System.Collections.Generic;
using GaldaLor.Synergy.Common;

namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Relies on members of GenericSizingMainForm: SizerInputTable, HeaderTable, ResultsNodeTable,
    /// SizerOutputList, browser, MyPlugin, PortfolioDataRootNode, GetCogIndex and
    /// GetMatchingXMLTag. This class only fills and reads them.
    /// </summary>
    public class FileSharingSizingForm : GenericSizingMainForm
    {
        /// <summary>
        /// The base constructor runs first, so the tables it provides already exist when the two
        /// initializers add to them. Both must finish before AddSubHeaderNodes or PrepareResults
        /// run, because those read "5", "6", "1" and "2" from the tables without checking.
        /// </summary>
        public FileSharingSizingForm(SizingPluginBase plugin,ScenarioModel scenarioModel,IPluginContext owner)
            : base(plugin,scenarioModel,owner)
        {
            // The input rows are loaded before the header nodes are built. Neither step reads what
            // the other writes, so swapping them changes nothing here.
            InitializeConstantTable();      
            InitializeRootNodeTable();
        }

        /// <summary>
        /// Only senders whose runtime type name contains "ExtendedWebBrowser" are handled. For any
        /// other sender e.Cancel is left as the event supplied it, so the default new-window
        /// behaviour stands.
        /// </summary>
        protected override void WebBrowser1_NewWindow(object sender, CancelEventArgs e)
        {
            // ToString on a Type gives its full name with namespace, so Contains matches the class
            // wherever it lives.
            string currentObject = sender.GetType().ToString();
            if (currentObject.Contains("ExtendedWebBrowser"))
            {
                WebBrowser wb = (WebBrowser)sender;
                // No URL comes with this event, so the text in the browser's status line is used
                // as the address of the link being followed.
                string url = wb.StatusText;
                // A substring test, not an exact match: any status text that contains one of the
                // four markers anywhere lets the pop-up open, for example a URL with
                // "CIFSSizer_FAQ" in its query string.
                if (url.Contains("openHelpWindow")||url.Contains("CIFSSizer_FAQ") ||
                    url.Contains("IBM_NSeries_Ref_Doc") || url.Contains("SizerFeedback"))
                    e.Cancel = false;
                else
                { 
                    // Every other new-window request is suppressed, and DoFormSubmit is called in
                    // its place. The link never opens a window of its own.
                    e.Cancel = true; 
                    DoFormSubmit(); 
                }
            }
        }
        /// <summary>
        /// Fills SizerOutputList with one CIFSRecommendedConfig per CIFS_RECOMMENDED_CONFIG_INFO
        /// element under the CIFS_RECOMMENDED_CONFIG root. It only adds to the list and never
        /// clears it; the caller empties it after use. On an XmlException the catch ends parsing
        /// quietly, and entries already added stay in the list.
        /// </summary>
        private void PrepareResults(string sizerResultsXml)
        {
            // An empty string, such as a result where no matching tag was found, makes Load throw
            // XmlException. That lands in the empty catch, so no configurations are added.
            XmlDocument xmlDocument = new XmlDocument();
            try
            {
                // Load the XML into an XmlDocument object.
                xmlDocument.Load(new StringReader(sizerResultsXml));
                // Parse the recommended config node
                XmlNodeList nl = xmlDocument.SelectNodes("/CIFS_RECOMMENDED_CONFIG/CIFS_RECOMMENDED_CONFIG_INFO");
                // Declared outside the loop but given a new object on each pass, so every list
                // entry is a separate instance.
                CIFSRecommendedConfig sizerOutput;
                XmlNode suggestedConfiguration;
                // An absolute XPath that matches nothing gives an empty node list. The loop then
                // does nothing and the list is unchanged.
                foreach (XmlNode childNode in nl)
                {
                    sizerOutput = new CIFSRecommendedConfig();
                    // suggested configuration
                    suggestedConfiguration = childNode.SelectSingleNode("SUGGESTED_CONFIG");
                    // These five values come from the nested SUGGESTED_CONFIG element. If that
                    // element is missing, SelectSingleNode returns null and the null node is
                    // passed on as it is.
                    sizerOutput.ConfigId = XmlUtil.GetChildElementTextValue(suggestedConfiguration, "CONFIG_NUM", true);
                    sizerOutput.PlatformName = XmlUtil.GetChildElementTextValue(suggestedConfiguration, "PLATFORM_NAME", true);
                    sizerOutput.NumberOfHeads = XmlUtil.GetChildElementTextValue(suggestedConfiguration, "NUM_HEADS", true);
                    sizerOutput.DriverType = XmlUtil.GetChildElementTextValue(suggestedConfiguration, "DRIVE_TYPE", true);
                    sizerOutput.SystemUtilization = XmlUtil.GetChildElementTextValue(suggestedConfiguration, "SYSTEM_UTILIZATION", true);
                    // The remaining values are read from the CONFIG_INFO element itself, not from
                    // SUGGESTED_CONFIG.
                    sizerOutput.TotalDisksNeeded = XmlUtil.GetChildElementTextValue(childNode, "TOTAL_DISK_NEEDED", true);
                    sizerOutput.TotalShelvesNeeded = XmlUtil.GetChildElementTextValue(childNode, "TOTAL_SHELVES_NEEDED", true);
                    sizerOutput.DisksDeterminedBy = XmlUtil.GetChildElementTextValue(childNode, "DISK_DETERMINED_BY", true);
                    sizerOutput.DiskOpsPerHostOps = XmlUtil.GetChildElementTextValue(childNode, "DISK_OPS_PER_HOST_OPS", true);
                    // These last three may come back null. PrepareResults() checks for null on
                    // only these three and skips their nodes when they are absent.
                    sizerOutput.NumAcceleratorModules = XmlUtil.GetChildElementTextValue(childNode, "NUM_ACCELERATOR_MODULES", true);
                    sizerOutput.PamCardCapacity = XmlUtil.GetChildElementTextValue(childNode, "PAM_TWO_CARD_CAPACITY", true);
                    sizerOutput.NumClusters = XmlUtil.GetChildElementTextValue(childNode, "NUM_CLUSTERS", true);
                    // The order of the list follows document order, and that order decides the
                    // order of the configuration nodes in the portfolio.
                    SizerOutputList.Add(sizerOutput);
                }
            }
            catch (XmlException)
            {
            }
        }
        /// <summary>
        /// Runs the whole results pass: read the result XML from the DOM, parse it into
        /// SizerOutputList, clear the children of both result roots, add one node with the input
        /// XML, then add one subtree per configuration, and finally empty SizerOutputList. Clearing
        /// before adding keeps a second run from stacking duplicate nodes under the same roots.
        /// </summary>
        protected override void PrepareResults()
        {
            HtmlDocument htmlDocument = browser.Document;
            // No document yet, for example before the first page load, means nothing is cleared or
            // added and the existing result nodes stay as they are.
            if (htmlDocument == null)
                return;
            // Without the element with id "synergy_xml" the method also leaves early, before any
            // node is cleared.
            HtmlElement htmlElement = htmlDocument.GetElementById("synergy_xml");
            if (htmlElement == null)
                return;
            //Obtain the output XML which does not contain the CSS styling sheet
            string synergyXMlString = string.Empty;
            // The content sits one level deeper when the element's first child is a TBODY. Three
            // FirstChild steps are taken then, and two otherwise; the InnerHtml of the last child
            // reached is the source text.
            if (htmlElement.FirstChild.TagName == "TBODY")
            {
                synergyXMlString = htmlElement.FirstChild.FirstChild.FirstChild.InnerHtml;
            }
            else
            {
                synergyXMlString = htmlElement.FirstChild.FirstChild.InnerHtml;
            }

            // Only the CIFS_RECOMMENDED_CONFIG section of the text is passed on for parsing. The
            // rest of the element's markup never reaches the XML parser.
            string pattern1 = "<CIFS_RECOMMENDED_CONFIG>.*</CIFS_RECOMMENDED_CONFIG>";
            // SizerOutputList is filled here, and the loop further down depends on it, so this
            // call has to come first.
            PrepareResults(GetMatchingXMLTag(pattern1, synergyXMlString));

            // Only the children of the two result roots are emptied; the roots stay registered in
            // ResultsNodeTable. The cast needs Children to be a List<MyPortfolioNode> at runtime,
            // or it throws InvalidCastException.
            foreach (DictionaryEntry de in ResultsNodeTable)
            {
                MyPortfolioNode node = (MyPortfolioNode)de.Value;
                ((List<MyPortfolioNode>)node.Children).Clear();
            }

            // Read from the raw page text, not from the DOM element used above. When the marker is
            // missing this is an empty string, and the node is still created, with an empty value.
            string stdOut = GetXMLInputsFromDOM();
             // Goes under results root "2". The same text is passed as both of the last two
             // arguments.
             MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)ResultsNodeTable["2"],
                                    "xmlInputResultForMyPortfolio",
                                    GetCogIndex(),
                                    "Unified Sizer data ",
                                    stdOut,
                                    stdOut);

            MyPortfolioNode nodeRecommendedConfiguration ;
            // Each configuration gets its own "Recommended Configurations" parent under results
            // root "1", so three parsed configurations give three sibling subtrees.
            foreach (CIFSRecommendedConfig sizerOutput in SizerOutputList)
            {

                // The new parent is passed as the parent to every value node created in this
                // iteration.
                nodeRecommendedConfiguration = MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)ResultsNodeTable["1"],
                    "nodeRecommendedConfiguration",
                    GetCogIndex(),
                    null,
                    "Recommended Configurations",
                    string.Empty);
                // Value nodes are added in this fixed order. System utilization and the
                // determining factor come last, after the optional rows, whatever their order in
                // the XML.
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Config # ",
                    sizerOutput.ConfigId,
                    sizerOutput.ConfigId);
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Platform Name",
                    sizerOutput.PlatformName,
                    sizerOutput.PlatformName);
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "# of Heads",
                    sizerOutput.NumberOfHeads,
                    sizerOutput.NumberOfHeads);
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Drive Type",
                    sizerOutput.DriverType,
                    sizerOutput.DriverType);


                // The two totals are read from CONFIG_INFO, not SUGGESTED_CONFIG, but they still
                // go under the same per-configuration parent.
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Total Disks Needed",
                    sizerOutput.TotalDisksNeeded,
                    sizerOutput.TotalDisksNeeded);
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Total Shelves Needed",
                    sizerOutput.TotalShelvesNeeded,
                    sizerOutput.TotalShelvesNeeded);
                // A value that is present but empty still gets a row; only null drops a row, and
                // only for the three optional values below.
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Disk Read Ops/Host Read Ops",
                    sizerOutput.DiskOpsPerHostOps,
                    sizerOutput.DiskOpsPerHostOps);
               
                // The following attribute are not always returned

                // # of Accelerator Modules/Cluster
                string accModules = sizerOutput.NumAcceleratorModules;
                // Null is the sign that the element was absent, so no row is added at all instead
                // of a row with an empty value.
                if (accModules != null)
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                        "nodeRecommendedConfigurationValue",
                        GetCogIndex(),
                        "# of Accltr Modules/Cluster",
                        accModules,
                        accModules);
                }
                // PAM II Capacity (GB)
                string pamCardCapacity = sizerOutput.PamCardCapacity;
                if (pamCardCapacity != null)
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                        "nodeSuggestedConfigurationValue",
                        GetCogIndex(),
                        "PAM II Capacity (GB)",
                        pamCardCapacity,pamCardCapacity);
                }

                // # Clusters
                string numClusters = sizerOutput.NumClusters;
                if (numClusters !=null)
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                        "nodeSuggestedConfigurationValue",
                        GetCogIndex(),
                        "# Clusters",
                        numClusters,
                        numClusters);
                    
                }


                // Stays unconditional even though it comes after the optional rows.
                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "System Utilization",
                    sizerOutput.SystemUtilization,
                    sizerOutput.SystemUtilization);

                MyPortfolioNodeFactory.Instance.createDataNode(nodeRecommendedConfiguration,
                    "nodeRecommendedConfigurationValue",
                    GetCogIndex(),
                    "Disk Determined By",
                    sizerOutput.DisksDeterminedBy,
                    sizerOutput.DisksDeterminedBy);

                
                
            }
            // Emptying the list after use means the next call starts from only what that call
            // parses. The private PrepareResults only ever adds to it.
            SizerOutputList.Clear();
        }
        /// <summary>
        /// Pulls the input XML from the raw HTML by finding a fixed marker and taking the first
        /// cell-pattern match after it. It returns an empty string when the marker is not in the
        /// page.
        /// </summary>
        private string GetXMLInputsFromDOM()
        {
            string strOut;
            // DocumentText is the page's HTML source as a string. The search below works on that
            // text, not on DOM nodes, so the marker has to match the markup character for
            // character.
            string htmlText = browser.DocumentText;

            // The marker includes the closing "</td></tr><tr>", so the text that follows starts at
            // the opening of the row after the heading cell.
            string markUpString = "XML Inputs for Unified Sizer</td></tr><tr>";

            // string.IndexOf(string) compares using the current culture. It returns -1 when the
            // marker is absent, and the method then returns an empty string.
            int pos1 = htmlText.IndexOf(markUpString);
            if (pos1 != -1)
            {
                // Starts just past the marker: a match at position 100 with a 40-character marker
                // gives a substring starting at 140.
                string tString = htmlText.Substring(pos1 + markUpString.Length);

                // The pattern is applied only to the text after the marker, so a cell earlier in
                // the page cannot match.
                string pattern1 = "<td>.*</td>";
                strOut = GetMatchingXMLTag(pattern1, tString);

                //Remove the html tags
                strOut = strOut.Replace("<td>", string.Empty);
                // All "<td>" and "</td>" strings are removed, including any that occur inside the
                // captured text, not just the outer pair.
                strOut = strOut.Replace("</td>", string.Empty);

                //Unescape the XML markup
                strOut = strOut.Replace("&lt;", "<");
                // Only the two angle-bracket entities are turned back: "&lt;inputs&gt;" becomes
                // "<inputs>". Other entities such as "&amp;" are left as they are.
                strOut = strOut.Replace("&gt;", ">");

                return strOut;
            }
            // Reached only when the marker was not found. An empty return is the "no inputs"
            // signal that PrepareResults passes on as a node value.
            return string.Empty;
        }
        /// <summary>
        /// Maps each page input key to a five-slot string array. Slot 0 is the HeaderTable key of
        /// its section, slot 1 is the label, and slot 2 holds the current value; slots 3 and 4
        /// start empty and are not read in this class. Keys must be unique, because Add on the
        /// table rejects a duplicate key.
        /// </summary>
        protected void InitializeConstantTable()
        {
            // Section "1" maps to HeaderTable["1"], the general information node built in
            // InitializeRootNodeTable.
            SizerInputTable.Add("customerName", new string[] { "1", "Customer Name",string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerLocation", new string[] { "1", "Location",string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerRegion", new string[] { "1", "Region" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerSe", new string[] { "1", "SE/CSE/PSE(s)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("customerSpecialist", new string[] { "1", "Field Specialist",string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerRequesterEmail", new string[] { "1", "Requester E-Mail" ,string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerNotes", new string[] { "1", "Notes" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("sizingTitle", new string[] { "1", "Sizing Request Identifier",string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerVantive", new string[] { "1", "Vantive # (if applicable)",string.Empty, string.Empty, string.Empty });

            // Section "2" holds the controller settings. Entries marked optional here start just
            // as empty as the others.
            SizerInputTable.Add("onTapVersion", new string[] { "2", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerCluster", new string[] { "2", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("clusterFailedPerf", new string[] { "2", "Failed-Over Performance" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("filerPlatform", new string[] { "2", "Controller Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerMaxHeads", new string[] { "2", "Max # of HA Pairs (optional)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("cpuHeadroom", new string[] { "2", "CPU Headroom" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerMinHeads", new string[] { "2", "Min # of HA Pairs (optional)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("acclCardType", new string[] { "2", "Accelerator Module Type(optional)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("numAcclCards", new string[] { "2", "# of Accelerator Modules per Head(optional)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("pamCard2Type", new string[] { "2", "Accelerator Module Mem Size(optional)" ,string.Empty, string.Empty, string.Empty});

            // Section "3" is the back-end group under HeaderTable["3"].
            SizerInputTable.Add("shelfType", new string[] { "3", "Disk Shelf Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("aggregateType", new string[] { "3", "Aggregate Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicDriveType", new string[] { "3", "Preferred Drive Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("diskHeadroom", new string[] { "3", "Capacity Reserve" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicRaidGrpSize", new string[] { "3", "RAID group Size" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicRaidType", new string[] { "3", "RAID Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicMapToFullShelves", new string[] { "3", "Map to Full Shelves" ,string.Empty, string.Empty, string.Empty});

            // Section "4" is the fourth header node.
            SizerInputTable.Add("sizingOptions", new string[] { "4", "Sizing Options" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicVScanning", new string[] { "4", "Virus Scanning" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicSMBSign", new string[] { "4", "SMB Signing" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicRndRdLatency", new string[] { "4", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });


            // Slot 2 of this entry is parsed as an integer by AddUserProfileNodes to decide how
            // many "5.n" headers to create. An empty value counts as zero.
            SizerInputTable.Add("basicWorkloadCount", new string[] { "5", "# of Profiles" ,string.Empty, string.Empty, string.Empty});
            // Per-profile rows use header keys "5.1" to "5.10". They only have a header when
            // basicWorkloadCount reaches their number: a count of 3 creates "5.1" to "5.3", and
            // the rows for 4 to 10 get no header in that build.
            SizerInputTable.Add("basicUserType_1", new string[] { "5.1", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_2", new string[] { "5.2", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_3", new string[] { "5.3", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_4", new string[] { "5.4", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_5", new string[] { "5.5", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_6", new string[] { "5.6", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_7", new string[] { "5.7", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_8", new string[] { "5.8", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_9", new string[] { "5.9", "User Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicUserType_10", new string[] { "5.10", "User Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_1", new string[] { "5.1", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_2", new string[] { "5.2", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_3", new string[] { "5.3", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_4", new string[] { "5.4", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_5", new string[] { "5.5", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_6", new string[] { "5.6", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_7", new string[] { "5.7", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_8", new string[] { "5.8", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_9", new string[] { "5.9", "Desired # of Users", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTotUsersValue_10", new string[] { "5.10", "Desired # of Users", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicConCurrency_1", new string[] { "5.1", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_2", new string[] { "5.2", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_3", new string[] { "5.3", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_4", new string[] { "5.4", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_5", new string[] { "5.5", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_6", new string[] { "5.6", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_7", new string[] { "5.7", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_8", new string[] { "5.8", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_9", new string[] { "5.9", "Concurrency %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicConCurrency_10", new string[] { "5.10", "Concurrency %", string.Empty, string.Empty, string.Empty }); 

            SizerInputTable.Add("basicTotCapValue_1", new string[] { "5.1", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_2", new string[] { "5.2", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_3", new string[] { "5.3", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_4", new string[] { "5.4", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_5", new string[] { "5.5", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_6", new string[] { "5.6", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_7", new string[] { "5.7", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_8", new string[] { "5.8", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_9", new string[] { "5.9", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCapValue_10", new string[] { "5.10", "Home Directory Size/User (GB)" ,string.Empty, string.Empty, string.Empty});

            // Slot 2 of this entry controls the Measured Data section. Empty hides that section
            // and its Servers node; a number creates that many "6.n" headers. ClearSelections
            // resets it to empty.
            SizerInputTable.Add("basicServerCount", new string[] { "6", "# of Servers" ,string.Empty, string.Empty, string.Empty});
            // Per-server rows use header keys "6.1" to "6.10" and are matched to the headers
            // AddServerNodes creates for servers 1 to basicServerCount.
            SizerInputTable.Add("basicBytesRecievedValue1", new string[] { "6.1", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue2", new string[] { "6.2", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue3", new string[] { "6.3", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue4", new string[] { "6.4", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue5", new string[] { "6.5", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue6", new string[] { "6.6", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue7", new string[] { "6.7", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue8", new string[] { "6.8", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue9", new string[] { "6.9", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesRecievedValue10", new string[] { "6.10", "KB In/Sec" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("basicBytesTransmittedValue1", new string[] { "6.1", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue2", new string[] { "6.2", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue3", new string[] { "6.3", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue4", new string[] { "6.4", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue5", new string[] { "6.5", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue6", new string[] { "6.6", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue7", new string[] { "6.7", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue8", new string[] { "6.8", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue9", new string[] { "6.9", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicBytesTransmittedValue10", new string[] { "6.10", "KB Out/Sec" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("basicTotSessionsValue1", new string[] { "6.1", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue2", new string[] { "6.2", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue3", new string[] { "6.3", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue4", new string[] { "6.4", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue5", new string[] { "6.5", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue6", new string[] { "6.6", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue7", new string[] { "6.7", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue8", new string[] { "6.8", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue9", new string[] { "6.9", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotSessionsValue10", new string[] { "6.10", "Peak # of Sessions" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("basicTotCUsersValue1", new string[] { "6.1", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue2", new string[] { "6.2", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue3", new string[] { "6.3", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue4", new string[] { "6.4", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue5", new string[] { "6.5", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue6", new string[] { "6.6", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue7", new string[] { "6.7", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue8", new string[] { "6.8", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue9", new string[] { "6.9", "Total # of Users" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicTotCUsersValue10", new string[] { "6.10", "Total # of Users" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("onTapVersionValue1", new string[] { "6.1", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue2", new string[] { "6.2", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue3", new string[] { "6.3", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue4", new string[] { "6.4", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue5", new string[] { "6.5", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue6", new string[] { "6.6", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue7", new string[] { "6.7", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue8", new string[] { "6.8", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue9", new string[] { "6.9", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("onTapVersionValue10", new string[] { "6.10", "DataONTAP Version" ,string.Empty, string.Empty, string.Empty});
            
            SizerInputTable.Add("filerClusterValue1", new string[] { "6.1", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue2", new string[] { "6.2", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue3", new string[] { "6.3", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue4", new string[] { "6.4", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue5", new string[] { "6.5", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue6", new string[] { "6.6", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue7", new string[] { "6.7", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue8", new string[] { "6.8", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue9", new string[] { "6.9", "HA Pair" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("filerClusterValue10", new string[] { "6.10", "HA Pair", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicCurrentModelValue1", new string[] { "6.1", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue2", new string[] { "6.2", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue3", new string[] { "6.3", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue4", new string[] { "6.4", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue5", new string[] { "6.5", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue6", new string[] { "6.6", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue7", new string[] { "6.7", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue8", new string[] { "6.8", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue9", new string[] { "6.9", "Current Platform" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCurrentModelValue10", new string[] { "6.10", "Current Platform" ,string.Empty, string.Empty, string.Empty});

            SizerInputTable.Add("basicCPUUtilValue1", new string[] { "6.1", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue2", new string[] { "6.2", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue3", new string[] { "6.3", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue4", new string[] { "6.4", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue5", new string[] { "6.5", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue6", new string[] { "6.6", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue7", new string[] { "6.7", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue8", new string[] { "6.8", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue9", new string[] { "6.9", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("basicCPUUtilValue10", new string[] { "6.10", "Observed CPU %" ,string.Empty, string.Empty, string.Empty});

            // This row is tied straight to section "6", not to a numbered server, so it shows or
            // hides with the Measured Data node.
            SizerInputTable.Add("basicCDrivesValue", new string[] { "6", "# of Drives in Existing SetUp" ,string.Empty, string.Empty, string.Empty});
            // Section "7" groups the replication settings under HeaderTable["7"].
            SizerInputTable.Add("globalEnableSM", new string[] { "7", "Enable Snapmirror" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smRole", new string[] { "7", "SnapMirror Role" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smMaxBandwidth", new string[] { "7", "Max Bandwidth (MB/s)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smType", new string[] { "7", "SnapMirror Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smUpdateWindow", new string[] { "7", "Update Window (hours)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smSchedule", new string[] { "7", "SnapMirror Schedule" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("dataChangeRate", new string[] { "7", "% of Data Change Rate" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("dstSMRate", new string[] { "7", "Incoming SnapMirror Rate (MB/s)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("dstSMType", new string[] { "7", "SnapMirror Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smCapacity", new string[] { "7","SM Volume Size in GB" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smFGLoad", new string[] { "7", "Run Exchange Server" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smvaType", new string[] { "7", "SnapMirror Type" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smvaRate", new string[] { "7", "SnapMirror rate (MB/s)" ,string.Empty, string.Empty, string.Empty});
            SizerInputTable.Add("smvaRndPcnt", new string[] { "7", "Random% for SM Traffic" ,string.Empty, string.Empty, string.Empty});

            // Section "8" is the last header, the "Others" node.
            SizerInputTable.Add("sendEmail", new string[] { "8", "Email me the Recommendations" ,string.Empty, string.Empty, string.Empty});
            
        }
        /// <summary>
        /// Creates the portfolio root through MyPlugin, then eight fixed header nodes under its
        /// UserSelections and two result roots under its Results. Header keys "1" to "8" must match
        /// slot 0 of the SizerInputTable rows, and ResultsNodeTable keys "1" and "2" are what
        /// PrepareResults looks up.
        /// </summary>
        protected void InitializeRootNodeTable()
        {
            // PortfolioDataRootNode is assigned here, before anything reads UserSelections or
            // Results from it.
            PortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(MyPlugin);

            // Every header is passed null in the fourth argument and a section title with an empty
            // value in the last two.
            MyPortfolioNode generalInfoNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "generalInfoNode",
                                            GetCogIndex(),
                                            null,
                                            "General Information",
                                            string.Empty);
            MyPortfolioNode genControllerSpecNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "genControllerSpecNode",
                                            GetCogIndex(),
                                            null,
                                            "General Controller Specifications",
                                            string.Empty);
            MyPortfolioNode backEndSpecificationsNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "backEndSpecificationsNode",
                                            GetCogIndex(),
                                            null,
                                            "Backend Specifications",
                                            string.Empty);
            MyPortfolioNode homeDirSpecificationsNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "homeDirSpecificationsNode",
                                            GetCogIndex(),
                                            null,
                                            "HomeDir Specifications",
                                            string.Empty);
            MyPortfolioNode userProfilesInTargetSystemNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "userProfilesInTargetSystemNode",
                                            GetCogIndex(),
                                            null,
                                            "User Profiles in Target System",
                                            string.Empty);
            MyPortfolioNode measuredDataNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "measuredDataNode",
                                            GetCogIndex(),
                                            null,
                                            "Measured Data",
                                            string.Empty);
            // Two header nodes are given the same internal name "nodeGeneralInformationRoot" but
            // different titles. They are kept apart by their HeaderTable keys "7" and "8".
            MyPortfolioNode generalInformationRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "nodeGeneralInformationRoot",
                                            GetCogIndex(),
                                            null,
                                            "SnapMirror Specifications",
                                            string.Empty);
            MyPortfolioNode generalInformationInputsRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections,
                                            "nodeGeneralInformationRoot",
                                            GetCogIndex(),
                                            null,
                                            "Others",
                                            string.Empty);
            //node for results section
            MyPortfolioNode nodeRecommendedConfigurationRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results,
                                           "nodeRecommendedConfigurationRoot",
                                           GetCogIndex(),
                                           null,
                                           "CIFS Recommended Configurations",
                                           string.Empty);

            // This second result root is where PrepareResults files the input XML read from the
            // page.
            MyPortfolioNode nodeSuggestedConfigurationRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results,
                                            "nodeSuggestedConfigurationRoot",
                                            GetCogIndex(),
                                            null,
                                            "XML Inputs for Unified Sizer",
                                            string.Empty);        
            // The keys bind section numbers to nodes. AddUserProfileNodes and AddServerNodes fetch
            // "5" and "6" from here, so these two keys must exist before AddSubHeaderNodes runs.
            HeaderTable.Add("1", generalInfoNode);
            HeaderTable.Add("2", genControllerSpecNode);
            HeaderTable.Add("3", backEndSpecificationsNode);
            HeaderTable.Add("4", homeDirSpecificationsNode);
            HeaderTable.Add("5", userProfilesInTargetSystemNode);
            HeaderTable.Add("6", measuredDataNode);
            HeaderTable.Add("7", generalInformationRoot);
            HeaderTable.Add("8", generalInformationInputsRoot);

            // Only these two keys are looked up in PrepareResults, and both of their subtrees are
            // cleared on every results pass.
            ResultsNodeTable.Add("1", nodeRecommendedConfigurationRoot);
            ResultsNodeTable.Add("2", nodeSuggestedConfigurationRoot);
        }
        /// <summary>
        /// Profiles are added before servers; each method reads its own count and its own header
        /// node and writes only its own "5.n" or "6.n" keys.
        /// </summary>
        protected override void AddSubHeaderNodes() { AddUserProfileNodes(); AddServerNodes(); }
        /// <summary>
        /// Runs the base reset first, then empties the server count slot. That way, whatever the
        /// base call did, the value left behind is empty.
        /// </summary>
        protected override void ClearSelections()
        {
            base.ClearSelections();
            //this is to reset the flag basicServerCount which is used to determine if user profiles and servers node is visible or not
            string[] serverCount = (string[])SizerInputTable["basicServerCount"];
            // The array is taken out of the table and changed in place, so the entry in
            // SizerInputTable sees the change without being put back.
            serverCount[2] = string.Empty;
        }
        /// <summary>
        /// Adds a "User Profiles" child under header "5", then one "User Profile n" child under it
        /// for each profile counted in basicWorkloadCount. Each one is registered as HeaderTable
        /// key "5.n".
        /// </summary>
        private void AddUserProfileNodes()
        {          
            // Fails with a null cast result if InitializeRootNodeTable has not registered key "5".
            MyPortfolioNode node = (MyPortfolioNode)HeaderTable["5"];

            // A new "User Profiles" node is created on every call and is never hidden, unlike the
            // Servers node.
            MyPortfolioNode userProfilesNode = MyPortfolioNodeFactory.Instance.createDataNode(node,                                        
                                        "userProfilesNode",
                                        GetCogIndex(),
                                        null,
                                        "User Profiles",
                                        "User Profiles");


            // Reads slot 2, the current value of the profile count.
            string[] userProfileCount = (string[])SizerInputTable["basicWorkloadCount"];
            // An empty or null count becomes "0", so the loop below runs no times.
            string tempUserProfileCount = string.IsNullOrEmpty(userProfileCount[2]) ? "0" : userProfileCount[2];
            // A value that is not a whole number makes Convert.ToInt32 throw FormatException.
            int noOfUserProfiles = Convert.ToInt32(tempUserProfileCount);

            // Count 3 runs x = 1, 2, 3 and creates "User Profile 1" to "User Profile 3" under keys
            // "5.1" to "5.3".
            for (int x = 1; x <= noOfUserProfiles; x++)
            {
                // Removing the key first means the Add below does not meet a "5.n" key left over
                // from an earlier build. The key is rebound to the new node.
                HeaderTable.Remove("5." + x);
                MyPortfolioNode node1 = MyPortfolioNodeFactory.Instance.createDataNode(userProfilesNode,
                                    "synergyUserProfilesNode",
                                    GetCogIndex(),
                                    null,
                                    "User Profile " + x,
                                    "User Profile " + x);
                // Rows in SizerInputTable whose slot 0 is "5.n" are tied to this node through the
                // same key.
                HeaderTable.Add("5." + x, node1);
            }
        }
        /// <summary>
        /// Adds a "Servers" child under header "6" and decides whether that section is visible. It
        /// then creates one "Server n" child per server counted in basicServerCount and registers
        /// each as HeaderTable key "6.n".
        /// </summary>
        private void AddServerNodes()
        {
            // Measured Data node
            MyPortfolioNode node = (MyPortfolioNode)HeaderTable["6"];
            
            // The Servers node is created before the count is read, so it exists even when it ends
            // up hidden.
            MyPortfolioNode serversNode = MyPortfolioNodeFactory.Instance.createDataNode(node,
                                        "userProfilesNode",
                                        GetCogIndex(),
                                        null,
                                        "Servers",
                                        "Servers");


            // Server Summary
            string[] serverCount = (string[])SizerInputTable["basicServerCount"];
            // Compared against string.Empty exactly below, so only the empty string takes the
            // hiding branch.
            string serverCountText = serverCount[2];
            int noOfServers = 0;
            // An empty count hides both the Measured Data header and its Servers child, and the
            // count is treated as zero, so no server nodes are added.
            if (serverCountText == string.Empty)
            {
                node.HideNode = true;
                serversNode.HideNode = true;
                serverCountText = "0";
            }
            else
            {
                // Any non-empty count, "0" included, shows both nodes.
                node.HideNode = false;
                serversNode.HideNode = false;
            }

            // Non-numeric text makes Convert.ToInt32 throw FormatException here, after the
            // visibility flags have already been set.
            noOfServers = Convert.ToInt32(serverCountText);

            // Individual Servers
            for (int x = 1; x <= noOfServers; x++)
            {
                // The same remove-then-add as for profiles: count 2 rebinds "6.1" and "6.2" to the
                // new "Server 1" and "Server 2" nodes.
                HeaderTable.Remove("6." + x);
                MyPortfolioNode node1 = MyPortfolioNodeFactory.Instance.createDataNode(serversNode,
                                    "synergyUserProfilesNode",
                                    GetCogIndex(),
                                    null,
                                    "Server " + x,
                                    "Server " + x);
                // Per-server input rows whose slot 0 is "6.n" attach through this key.
                HeaderTable.Add("6." + x, node1);
            }
        }

    }
}
