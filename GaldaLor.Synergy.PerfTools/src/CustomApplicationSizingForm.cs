/*
 * Drives a web sizing page for custom application workloads from inside a plugin form. It declares
 * every input field the page collects and builds the portfolio tree headers those inputs are filed
 * under. It also turns the page's reply into result nodes. The constructor fills SizerInputTable,
 * whose entries each name a header key, and HeaderTable, which maps those keys to tree nodes, so
 * the two tables must keep matching keys. When the embedded browser asks for a new window, most
 * requests are cancelled and turned into a submit of the page's form inside this form instead.
 * After a reply loads, PrepareResults pulls the suggested-configuration XML out of a page element,
 * parses it into SizerOutputList, clears the old result nodes, rebuilds them and then empties the
 * list again.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Collections;
using System.IO;
using System.Xml;
using GaldaLor.Synergy.Model.Things;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Custom Application SizingGuide Form. 
    /// </summary>
    public partial class CustomApplicationSizingForm : GenericSizingMainForm
    {
        /// <summary>
        /// The base constructor runs first, so both tables are filled only after it returns.
        /// InitializeConstantTable only writes SizerInputTable. InitializeRootNodeTable then
        /// creates the tree root together with the header and result nodes that the header keys in
        /// that table refer to. The constructor calls each initializer exactly once per form
        /// instance.
        /// </summary>
        public CustomApplicationSizingForm(SizingPluginBase plugin, ScenarioModel scenarioModel, IPluginContext owner)
            : base(plugin, scenarioModel, owner)
        {
            // Each entry pairs a field key with a header key, a display label and three empty
            // slots. Slot 2 later holds the entered value, as AddSubHeaderNodes shows when it
            // reads the workload count.
            InitializeConstantTable();
            // Registers header keys "1" to "7" and result keys "1" and "2". AddSubHeaderNodes,
            // HideNodes and PrepareResults later look nodes up by these exact strings, so renaming
            // a key here breaks those lookups.
            InitializeRootNodeTable();
        }

        /// <summary>
        /// Only a sender whose runtime type name contains "ExtendedWebBrowser" is handled. For any
        /// other sender, e.Cancel keeps the value it arrived with, and no submit happens.
        /// </summary>
        protected override void WebBrowser1_NewWindow(object sender, CancelEventArgs e)
        {
            // ToString on a Type gives its full name, namespace included. The substring test
            // therefore matches whatever the namespace is, and it also matches any type whose name
            // merely contains that text.
            string typeName = sender.GetType().ToString();
            if (typeName.Contains("ExtendedWebBrowser"))
            {
                WebBrowser webBrowser = (WebBrowser)sender;
                // The decision below rests only on the browser's status-bar text at the moment of
                // the request, not on any target address carried by the event.
                string status = webBrowser.StatusText;

                // Seven marker substrings allow a real popup. Contains is a case-sensitive ordinal
                // search, so a status text containing "PerfUploadFAQ" anywhere passes, while
                // "perfuploadfaq" does not.
                if ((status.Contains("openHelpWindow")) || (status.Contains("CustomAppSizer37PCFAQ")) ||
                    (status.Contains("DeDupeSizingReco")) || (status.Contains("IBM_NSeries_Ref_Doc")) || (status.Contains("myre_viewbinder")) ||
                    (status.Contains("PerfUploadFAQ")) || (status.Contains("SizerFeedback")))
                {
                    // Leaving Cancel false lets the separate window open. Returning here also
                    // skips the form submit, so a help-style link never reposts the sizing form.
                    e.Cancel = false;
                    return;
                }
                // Every other new-window request is suppressed. The page's result then never opens
                // outside this form, and the submit below reposts the form through the embedded
                // browser, whose Document is what PrepareResults reads.
                e.Cancel = true;

                // Dispatches to this class's override, which picks the form by position rather
                // than by name.
                DoFormSubmit();
            }
        }

        /// <summary>
        /// Submits one form of the loaded page by passing it to the base overload that takes a form
        /// element. When the page has no forms, nothing is sent.
        /// </summary>
        protected override void DoFormSubmit()
        {
            // Reading Forms assumes browser.Document is already set. The count guard only skips
            // the case of zero forms.
            if (browser.Document.Forms.Count > 0)
            {
                // Index 1 selects the second form in document order. The page's first form is
                // submitted by this path only when it is the page's sole form.
                DoFormSubmit(browser.Document.Forms[browser.Document.Forms.Count > 1 ? 1 : 0]);
            }
        }

        /// <summary>
        /// Parses the suggested-configuration block and appends one CustomAppSuggestedConfig per
        /// entry to SizerOutputList. This method never clears the list, so its caller must empty it
        /// between replies, or older configurations reappear.
        /// </summary>
        private void PrepareResults(string sizerResultsXml)
        {
            XmlDocument xmlResults = new XmlDocument();
            // Only XmlException is caught. If Load fails on text that is not well-formed XML, the
            // list is left exactly as it was. Any other exception type raised further down still
            // reaches the caller.
            try
            {
                // Load parses the whole text before any entry is read. A parse failure therefore
                // never leaves a half-filled configuration behind.
                xmlResults.Load(new StringReader(sizerResultsXml));

                // The path is absolute, so the root element must be CAS_SUGGESTED_CONFIG, and only
                // its direct CAS_SUGGESTED_CONFIG_INFO children count. With zero matches the loop
                // does not run and the caller draws no configuration groups.
                XmlNodeList sizerConfigurations = xmlResults.SelectNodes("/CAS_SUGGESTED_CONFIG/CAS_SUGGESTED_CONFIG_INFO");

                foreach (XmlNode snode in sizerConfigurations)
                {
                    //retrieve suggested config info
                    CustomAppSuggestedConfig suggestedConfig = new CustomAppSuggestedConfig();
                    // Controller fields sit under the SUGGESTED_CONFIG child, while disk, shelf,
                    // ratio and accelerator fields are direct children of the entry itself. For
                    // example, an entry shaped INFO > SUGGESTED_CONFIG > CONFIG_NUM 2 plus INFO >
                    // TOTAL_DISK_NEEDED 48 gives ConfigId "2" and TotalDisksNeeded "48".
                    XmlNode sizerConfig = snode.SelectSingleNode("SUGGESTED_CONFIG");

                    // All values are kept as raw text with no numeric parsing. Whatever the page
                    // returns is shown unchanged in the tree.
                    suggestedConfig.ConfigId = XmlUtil.GetChildElementTextValue(sizerConfig, "CONFIG_NUM", true);
                    suggestedConfig.PlatformName = XmlUtil.GetChildElementTextValue(sizerConfig, "PLATFORM_NAME", true);
                    suggestedConfig.NumberOfHeads = XmlUtil.GetChildElementTextValue(sizerConfig, "NUM_HEADS", true);
                    suggestedConfig.DriverType = XmlUtil.GetChildElementTextValue(sizerConfig, "DRIVE_TYPE", true);
                    suggestedConfig.TotalDisksNeeded = XmlUtil.GetChildElementTextValue(snode, "TOTAL_DISK_NEEDED", true);

                    // Unlike its neighbours, this field is read through SelectSingleNode and
                    // InnerText. InnerText joins the text of every descendant, and the tree
                    // builder later compares the result with "NA" to decide whether to show it.
                    XmlNode disk = snode.SelectSingleNode("DISK_DETERMINED_BY");
                    string DiskDeterminedBy = disk.InnerText;
                    suggestedConfig.DiskDeterminedBy = DiskDeterminedBy;

                    suggestedConfig.TotalShelvesNeeded = XmlUtil.GetChildElementTextValue(snode, "SHELVES_NEEDED", true);
                    suggestedConfig.DiskOpsPerHostOps = XmlUtil.GetChildElementTextValue(snode, "DISK_OPS_PER_HOST_OPS", true);
                    // System utilization is read from SUGGESTED_CONFIG, like the controller
                    // fields, and not from the entry node that holds the surrounding disk fields.
                    suggestedConfig.SystemUtilization = XmlUtil.GetChildElementTextValue(sizerConfig, "SYSTEM_UTILIZATION", true);
                    // These two values are the ones the tree builder treats as optional. It skips
                    // a node for either of them when the stored value is null.
                    suggestedConfig.NumAcceleratorModules = XmlUtil.GetChildElementTextValue(snode, "NUM_ACCELERATOR_MODULES", true);
                    suggestedConfig.PamCardCapacity = XmlUtil.GetChildElementTextValue(snode, "PAM_TWO_CARD_CAPACITY", true);

                    // Entries are appended in document order. This order later sets the order of
                    // the "Suggested Configurations" groups under the first result root.
                    SizerOutputList.Add(suggestedConfig);
                }
            }
            catch (XmlException) { }
        }

        /// <summary>
        /// Rebuilds the result nodes from the reply embedded in the loaded page. When there is no
        /// document, or no element with the id "synergy_xml", it returns before clearing anything,
        /// so results from an earlier reply stay visible.
        /// </summary>
        protected override void PrepareResults()
        {
            HtmlDocument doc = browser.Document;
            if (doc == null)
            {
                return;
            }

            // GetElementById returns null when no element carries the id. The guard below relies
            // on that rather than on an exception.
            HtmlElement body = doc.GetElementById("synergy_xml");
            if (body == null)
            {
                return;
            }
            string replyFromService = string.Empty;

            // If the element is a table, its first child is either a TBODY wrapper or a row. In
            // the TBODY case one extra level is descended so both shapes reach the same first
            // cell: table>tbody>tr>td takes three FirstChild steps, and table>tr>td takes two. The
            // comparison is case-sensitive and expects the upper-case tag name.
            if (body.FirstChild.TagName == "TBODY")
            {
                // InnerHtml returns the cell's content serialized back to markup text. The
                // patterns below are matched against that text, not against DOM nodes.
                replyFromService = body.FirstChild.FirstChild.FirstChild.InnerHtml;
            }
            else
            {
                replyFromService = body.FirstChild.FirstChild.InnerHtml;
            }

            // The pattern spans from the opening to the closing CAS_SUGGESTED_CONFIG tag.
            // GetMatchingXMLTag applies it to the reply, and its return value is what the private
            // parser loads.
            string matchPattern1 = @"<CAS_SUGGESTED_CONFIG>.*</CAS_SUGGESTED_CONFIG>";

            // Parsing fills SizerOutputList before the old nodes are cleared. A reply whose block
            // parses to nothing still wipes the earlier results in the loop below.
            PrepareResults(GetMatchingXMLTag(matchPattern1, replyFromService));

            // Both result roots lose their children before any new node is built. Without this,
            // every resubmit would stack another set of groups under root "1" next to the earlier
            // ones.
            foreach (DictionaryEntry obj in ResultsNodeTable)
            {
                MyPortfolioNode node = (MyPortfolioNode)obj.Value;
                // Only direct children are cleared. The two root nodes themselves stay in place,
                // along with their entries in ResultsNodeTable.
                node.Children.Clear();
            }

            // The second block and the member pattern go to SaveXMLInputsForUnifiedSizer, with an
            // empty string as the third argument. This call comes after the clearing loop, so
            // whatever it places under the result roots is not removed by that loop.
            string matchPattern2 = @"<CAS_XML_INPUTS_FOR_UNIFIED_SIZER>.*</CAS_XML_INPUTS_FOR_UNIFIED_SIZER>";
            string matchPattern3 = @"<member>.*</member>";
            SaveXMLInputsForUnifiedSizer(GetMatchingXMLTag(matchPattern2, replyFromService), matchPattern3, string.Empty);

            // Each configuration becomes its own group under result root "1". Eight value nodes
            // are always added, plus up to three optional ones, so a reply with two entries yields
            // two groups of eight to eleven children each.
            foreach (CustomAppSuggestedConfig config in SizerOutputList)
            {
                // The group node carries only a label and an empty value. Its children below hold
                // the figures.
                MyPortfolioNode suggestedConfig = MyPortfolioNodeFactory.Instance.createDataNode((MyPortfolioNode)ResultsNodeTable["1"], "nodeSuggestedConfiguration", GetCogIndex(), null, "Suggested Configurations", string.Empty);

                // Each value node receives the same string twice, as its displayed value and as
                // the final argument to the factory.
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Config # ", config.ConfigId, config.ConfigId);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Platform Name", config.PlatformName, config.PlatformName);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "# of Heads", config.NumberOfHeads, config.NumberOfHeads);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Drive Type", config.DriverType, config.DriverType);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Total Disks Needed", config.TotalDisksNeeded, config.TotalDisksNeeded);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Total Shelves Needed", config.TotalShelvesNeeded, config.TotalShelvesNeeded);
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Disk Read Ops/Host Read Ops", config.DiskOpsPerHostOps, config.DiskOpsPerHostOps);
                string NumAcceleratorModules = config.NumAcceleratorModules;
                // A missing accelerator count gives no node at all, rather than a node with an
                // empty value.
                if (NumAcceleratorModules != null)
                {
                  MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "# of Accltr Modules/Cluster", NumAcceleratorModules, NumAcceleratorModules);
                }
                string PamCardCapacity = config.PamCardCapacity;
                if (PamCardCapacity != null)
                {
                  // Like the accelerator count, this node appears only when a value was read. The
                  // labels of the nodes after it shift position in the group accordingly.
                  MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "PAM II Capacity (GB)", PamCardCapacity, PamCardCapacity);
                }                
                // Utilization is added after the optional nodes, so its position in a group
                // depends on whether they were present.
                MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "System Utilization", config.SystemUtilization, config.SystemUtilization);

                string DiskDeterminedBy = config.DiskDeterminedBy;

                // The exact, case-sensitive text "NA" suppresses this node. Any other stored value
                // is shown as it stands.
                if (DiskDeterminedBy != "NA")
                {
                    MyPortfolioNodeFactory.Instance.createDataNode(suggestedConfig, "nodeSuggestedConfigurationValue", GetCogIndex(), "Disk Determined By", DiskDeterminedBy, DiskDeterminedBy);
                }
            }

            // Emptying the list here is what keeps the append-only parser from drawing
            // configurations from an older reply again on the next pass.
            SizerOutputList.Clear();
        }


        /// <summary>
        /// Declares every field of the sizing page. Slot 0 is a header key into HeaderTable, slot 1
        /// is the tree label, and slots 2 to 4 start empty. Only slot 2 is read in this class, as
        /// the entered workload count. Keys are looked up exactly as written, and each appears once
        /// here.
        /// </summary>
        protected void InitializeConstantTable()
        {
            // Header "1" is the upload header that HideNodes shows or hides depending on the
            // context.
            SizerInputTable.Add("perf", new string[] { "1", "Do you want to upload Perfstat File?", string.Empty, string.Empty, string.Empty });

            // Header "2" holds the customer and request details. Its entries are free-text labels
            // with no dependency on other fields in this class.
            SizerInputTable.Add("customerName", new string[] { "2", "Customer Name", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerLocation", new string[] { "2", "Location", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerRegion", new string[] { "2", "Region", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerSe", new string[] { "2", "SE/CSE/PSE(s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerSpecialist", new string[] { "2", "Field Specialist", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerRequesterEmail", new string[] { "2", "Requester E-Mail", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerNotes", new string[] { "2", "Notes", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("sizingTitle", new string[] { "2", "Sizing Request Identifier", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("customerVantive", new string[] { "2", "Vantive # (if applicable)", string.Empty, string.Empty, string.Empty });

            // Header "3" holds controller settings, including optional minimum and maximum head
            // counts and optional accelerator module choices.
            SizerInputTable.Add("onTapVersion", new string[] { "3", "DataONTAP Version", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("sizingOptions", new string[] { "3", "Sizing Option", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("filerCluster", new string[] { "3", "HA Pair", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("clusterFailedPerf", new string[] { "3", "Failed-Over Performance", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("filerPlatform", new string[] { "3", "Controller Platform", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("filerMaxHeads", new string[] { "3", "Max # of Heads (optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("cpuHeadroom", new string[] { "3", "CPU Headroom", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("filerMinHeads", new string[] { "3", "Min # of Heads (optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("acclCardType", new string[] { "3", "Accelerator Module Type(optional):", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("numAcclCards", new string[] { "3", "# of Accelerator Modules per HA Pair(optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("pamCard2Type", new string[] { "3", "Accelerator Module Mem Size(optional)", string.Empty, string.Empty, string.Empty });

            // Header "4" holds the disk shelf, drive type, RAID type and capacity reserve
            // settings.
            SizerInputTable.Add("shelfType", new string[] { "4", "Disk Shelf Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDriveType", new string[] { "4", "Preferred Drive Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRaidType", new string[] { "4", "RAID type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("diskHeadroom", new string[] { "4", "Capacity Reserve", string.Empty, string.Empty, string.Empty });

            // These layout fields also use header "4", so they are filed under the same node as
            // the disk settings above. Their separate block does not create a separate header.
            SizerInputTable.Add("globalVolType", new string[] { "4", "Volume Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRaidGrpSize", new string[] { "4", "RAID group Size", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicMapToFullShelves", new string[] { "4", "Map to Full Shelves", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicNumSpares", new string[] { "4", "Number of Spares per head", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("numAggrs", new string[] { "4", "Number of Aggregates", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicFragFactor1", new string[] { "4", "Age of System", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("globalAggregateType", new string[] { "4", "Aggregate Type", string.Empty, string.Empty, string.Empty });

            // Header "5" holds the replication settings that apply to the whole system rather than
            // to a single workload.
            SizerInputTable.Add("globalEnableSM", new string[] { "5", "Enable Snapmirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smRole", new string[] { "5", "SnapMirror Role", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smMaxBandwidth", new string[] { "5", "Max Bandwidth (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smvaType", new string[] { "5", "SnapMirror Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smvaRate", new string[] { "5", "SnapMirror Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smvaRndPcnt", new string[] { "5", "Random% for SM Traffic", string.Empty, string.Empty, string.Empty });

            // This entry's slot 2 drives AddSubHeaderNodes. An empty value creates no workload
            // headers, and a value of 4 creates headers "6.1" to "6.4".
            SizerInputTable.Add("basicWorkloadCount", new string[] { "6", "# of Workloads", string.Empty, string.Empty, string.Empty });

            // Per-workload fields use header key "6.i" for workload i, from 1 to 10. These keys
            // match the keys AddSubHeaderNodes creates, so basicProto_3 is filed under "Workload
            // 3". A workload count above 10 still creates sub-headers, but no field entry points
            // at them.
            SizerInputTable.Add("basicProto_1", new string[] { "6.1", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_2", new string[] { "6.2", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_3", new string[] { "6.3", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_4", new string[] { "6.4", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_5", new string[] { "6.5", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_6", new string[] { "6.6", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_7", new string[] { "6.7", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_8", new string[] { "6.8", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_9", new string[] { "6.9", "Protocol", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicProto_10", new string[] { "6.10", "Protocol", string.Empty, string.Empty, string.Empty });

            // Each per-workload group repeats the same label for all ten workloads. The header key
            // alone tells the ten entries apart in the tree.
            SizerInputTable.Add("basicTputType_1", new string[] { "6.1", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_2", new string[] { "6.2", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_3", new string[] { "6.3", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_4", new string[] { "6.4", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_5", new string[] { "6.5", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_6", new string[] { "6.6", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_7", new string[] { "6.7", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_8", new string[] { "6.8", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_9", new string[] { "6.9", "Throughput Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputType_10", new string[] { "6.10", "Throughput Type", string.Empty, string.Empty, string.Empty });

            // Header keys are strings, so "6.10" is a key of its own rather than the number 6.1.
            // It has to match the string "6." + 10 built in AddSubHeaderNodes.
            SizerInputTable.Add("basicTputValue_1", new string[] { "6.1", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_2", new string[] { "6.2", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_3", new string[] { "6.3", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_4", new string[] { "6.4", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_5", new string[] { "6.5", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_6", new string[] { "6.6", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_7", new string[] { "6.7", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_8", new string[] { "6.8", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_9", new string[] { "6.9", "Throughput Value", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicTputValue_10", new string[] { "6.10", "Throughput Value", string.Empty, string.Empty, string.Empty });

            // Ten capacity entries follow the same pattern as the groups above.
            SizerInputTable.Add("basicDataSizeValue_1", new string[] { "6.1", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_2", new string[] { "6.2", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_3", new string[] { "6.3", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_4", new string[] { "6.4", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_5", new string[] { "6.5", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_6", new string[] { "6.6", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_7", new string[] { "6.7", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_8", new string[] { "6.8", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_9", new string[] { "6.9", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicDataSizeValue_10", new string[] { "6.10", "Data Size in TB (Usable)", string.Empty, string.Empty, string.Empty });

            // The sequential read, sequential write, random read and random write percentages for
            // one workload are stored as separate fields. No check in this class ties them
            // together.
            SizerInputTable.Add("basicSeqRdPcnt_1", new string[] { "6.1", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_2", new string[] { "6.2", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_3", new string[] { "6.3", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_4", new string[] { "6.4", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_5", new string[] { "6.5", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_6", new string[] { "6.6", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_7", new string[] { "6.7", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_8", new string[] { "6.8", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_9", new string[] { "6.9", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdPcnt_10", new string[] { "6.10", "Large Seq Read % ", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicSeqRdSize_1", new string[] { "6.1", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_2", new string[] { "6.2", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_3", new string[] { "6.3", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_4", new string[] { "6.4", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_5", new string[] { "6.5", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_6", new string[] { "6.6", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_7", new string[] { "6.7", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_8", new string[] { "6.8", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_9", new string[] { "6.9", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqRdSize_10", new string[] { "6.10", "Seq Read Size (KB)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicSeqWrPcnt_1", new string[] { "6.1", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_2", new string[] { "6.2", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_3", new string[] { "6.3", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_4", new string[] { "6.4", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_5", new string[] { "6.5", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_6", new string[] { "6.6", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_7", new string[] { "6.7", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_8", new string[] { "6.8", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_9", new string[] { "6.9", "Large Seq Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrPcnt_10", new string[] { "6.10", "Large Seq Write %", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicSeqWrSize_1", new string[] { "6.1", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_2", new string[] { "6.2", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_3", new string[] { "6.3", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_4", new string[] { "6.4", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_5", new string[] { "6.5", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_6", new string[] { "6.6", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_7", new string[] { "6.7", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_8", new string[] { "6.8", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_9", new string[] { "6.9", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicSeqWrSize_10", new string[] { "6.10", "Seq Write Size (KB)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicRndRdPcnt_1", new string[] { "6.1", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_2", new string[] { "6.2", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_3", new string[] { "6.3", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_4", new string[] { "6.4", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_5", new string[] { "6.5", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_6", new string[] { "6.6", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_7", new string[] { "6.7", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_8", new string[] { "6.8", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_9", new string[] { "6.9", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdPcnt_10", new string[] { "6.10", "Small Rnd Read %", string.Empty, string.Empty, string.Empty });

            // The working-set and size fields beside each percentage share that percentage's
            // header key, so all of a workload's access-pattern fields land under one node.
            SizerInputTable.Add("basicRndRdWorkingSet_1", new string[] { "6.1", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_2", new string[] { "6.2", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_3", new string[] { "6.3", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_4", new string[] { "6.4", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_5", new string[] { "6.5", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_6", new string[] { "6.6", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_7", new string[] { "6.7", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_8", new string[] { "6.8", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_9", new string[] { "6.9", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdWorkingSet_10", new string[] { "6.10", "Rnd Read Working Set (GB)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicRndRdSize_1", new string[] { "6.1", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_2", new string[] { "6.2", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_3", new string[] { "6.3", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_4", new string[] { "6.4", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_5", new string[] { "6.5", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_6", new string[] { "6.6", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_7", new string[] { "6.7", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_8", new string[] { "6.8", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_9", new string[] { "6.9", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdSize_10", new string[] { "6.10", "Rnd Read Size (KB)", string.Empty, string.Empty, string.Empty });

            // The latency label marks this field as optional. The entry itself is declared exactly
            // like the required ones.
            SizerInputTable.Add("basicRndRdLatency_1", new string[] { "6.1", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_2", new string[] { "6.2", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_3", new string[] { "6.3", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_4", new string[] { "6.4", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_5", new string[] { "6.5", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_6", new string[] { "6.6", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_7", new string[] { "6.7", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_8", new string[] { "6.8", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_9", new string[] { "6.9", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndRdLatency_10", new string[] { "6.10", "Rnd Rd Latency (ms) (Optional)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicRndWrPcnt_1", new string[] { "6.1", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_2", new string[] { "6.2", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_3", new string[] { "6.3", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_4", new string[] { "6.4", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_5", new string[] { "6.5", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_6", new string[] { "6.6", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_7", new string[] { "6.7", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_8", new string[] { "6.8", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_9", new string[] { "6.9", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrPcnt_10", new string[] { "6.10", "Small Rnd Write %", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicRndWrWorkingSet_1", new string[] { "6.1", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_2", new string[] { "6.2", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_3", new string[] { "6.3", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_4", new string[] { "6.4", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_5", new string[] { "6.5", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_6", new string[] { "6.6", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_7", new string[] { "6.7", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_8", new string[] { "6.8", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_9", new string[] { "6.9", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrWorkingSet_10", new string[] { "6.10", "Rnd Write Working Set (GB)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("basicRndWrSize_1", new string[] { "6.1", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_2", new string[] { "6.2", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_3", new string[] { "6.3", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_4", new string[] { "6.4", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_5", new string[] { "6.5", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_6", new string[] { "6.6", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_7", new string[] { "6.7", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_8", new string[] { "6.8", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_9", new string[] { "6.9", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicRndWrSize_10", new string[] { "6.10", "Rnd Write Size (KB)", string.Empty, string.Empty, string.Empty });

            // Each workload's aggregate mapping sits next to its per-workload aggregate type. The
            // system-wide count and type are declared under header "4".
            SizerInputTable.Add("basicAggrNumber_1", new string[] { "6.1", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_2", new string[] { "6.2", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_3", new string[] { "6.3", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_4", new string[] { "6.4", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_5", new string[] { "6.5", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_6", new string[] { "6.6", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_7", new string[] { "6.7", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_8", new string[] { "6.8", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_9", new string[] { "6.9", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("basicAggrNumber_10", new string[] { "6.10", "Map to Aggregate #", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("aggregateType_1", new string[] { "6.1", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_2", new string[] { "6.2", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_3", new string[] { "6.3", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_4", new string[] { "6.4", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_5", new string[] { "6.5", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_6", new string[] { "6.6", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_7", new string[] { "6.7", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_8", new string[] { "6.8", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_9", new string[] { "6.9", "Aggregate Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("aggregateType_10", new string[] { "6.10", "Aggregate Type", string.Empty, string.Empty, string.Empty });

            // Replication keys from here on have no underscore before the index, unlike the
            // earlier basic keys. Lookups must use each form exactly as written.
            SizerInputTable.Add("enableWorkloadSM1", new string[] { "6.1", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM2", new string[] { "6.2", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM3", new string[] { "6.3", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM4", new string[] { "6.4", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM5", new string[] { "6.5", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM6", new string[] { "6.6", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM7", new string[] { "6.7", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM8", new string[] { "6.8", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM9", new string[] { "6.9", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("enableWorkloadSM10", new string[] { "6.10", "Enable SnapMirror", string.Empty, string.Empty, string.Empty });

            // Replication type, update window, incoming rate, schedule and change rate follow for
            // each workload, all under the same "6.i" header keys as the fields above.
            SizerInputTable.Add("smType1", new string[] { "6.1", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType2", new string[] { "6.2", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType3", new string[] { "6.3", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType4", new string[] { "6.4", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType5", new string[] { "6.5", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType6", new string[] { "6.6", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType7", new string[] { "6.7", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType8", new string[] { "6.8", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType9", new string[] { "6.9", "SM Type", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smType10", new string[] { "6.10", "SM Type", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("smUpdateWindow1", new string[] { "6.1", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow2", new string[] { "6.2", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow3", new string[] { "6.3", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow4", new string[] { "6.4", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow5", new string[] { "6.5", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow6", new string[] { "6.6", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow7", new string[] { "6.7", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow8", new string[] { "6.8", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow9", new string[] { "6.9", "Update Window (hours)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smUpdateWindow10", new string[] { "6.10", "Update Window (hours)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("smDstRate1", new string[] { "6.1", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate2", new string[] { "6.2", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate3", new string[] { "6.3", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate4", new string[] { "6.4", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate5", new string[] { "6.5", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate6", new string[] { "6.6", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate7", new string[] { "6.7", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate8", new string[] { "6.8", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate9", new string[] { "6.9", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smDstRate10", new string[] { "6.10", "Incoming SM Rate (MB/s)", string.Empty, string.Empty, string.Empty });

            SizerInputTable.Add("smSchedule1", new string[] { "6.1", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule2", new string[] { "6.2", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule3", new string[] { "6.3", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule4", new string[] { "6.4", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule5", new string[] { "6.5", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule6", new string[] { "6.6", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule7", new string[] { "6.7", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule8", new string[] { "6.8", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule9", new string[] { "6.9", "SM Schedule", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("smSchedule10", new string[] { "6.10", "SM Schedule", string.Empty, string.Empty, string.Empty });

            // The change-rate keys, like the other replication keys, end in the bare workload
            // number.
            SizerInputTable.Add("dataChangeRate1", new string[] { "6.1", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate2", new string[] { "6.2", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate3", new string[] { "6.3", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate4", new string[] { "6.4", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate5", new string[] { "6.5", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate6", new string[] { "6.6", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate7", new string[] { "6.7", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate8", new string[] { "6.8", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate9", new string[] { "6.9", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            SizerInputTable.Add("dataChangeRate10", new string[] { "6.10", "% of Data Change Rate", string.Empty, string.Empty, string.Empty });
            
            // Header "7" is the "Others" node, which holds only this field.
            SizerInputTable.Add("sendEmail", new string[] { "7", "Email me the Recommendations", string.Empty, string.Empty, string.Empty });
        }

        /// <summary>
        /// Creates the data root and its fixed header and result nodes, then registers them by key.
        /// The header keys must match slot 0 of the SizerInputTable entries, and the result keys
        /// are the ones PrepareResults reads.
        /// </summary>
        protected void InitializeRootNodeTable()
        {
            // The root exposes two branches: UserSelections, where the input headers go, and
            // Results, where the suggested configurations go.
            PortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(MyPlugin);
            // Every header is created with a label and an empty value. The per-workload headers
            // are added later under the "6" node by AddSubHeaderNodes.
            MyPortfolioNode uploadPerfstatNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "uploadPerfstatNode", GetCogIndex(), null, "Upload Perfstat Output", string.Empty);
            MyPortfolioNode generalInfoNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "generalInfoNode", GetCogIndex(), null, "General Information", string.Empty);
            MyPortfolioNode genControllerSpecNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "genControllerSpecNode", GetCogIndex(), null, "General Controller Specifications", string.Empty);
            MyPortfolioNode backEndSpecificationsNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "backEndSpecificationsNode", GetCogIndex(), null, "Backend Specifications", string.Empty);
            MyPortfolioNode generalInformationRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "SnapMirror Specifications", string.Empty);
            MyPortfolioNode workloadInputNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "workloadInputNode", GetCogIndex(), null, "Workload Inputs ", string.Empty);

            MyPortfolioNode othersNode = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.UserSelections, "nodeGeneralInformationRoot", GetCogIndex(), null, "Others", string.Empty);

            // Result root "1" receives the suggested-configuration groups. PrepareResults clears
            // both result roots before redrawing.
            MyPortfolioNode nodeSuggestedConfigurationRoot = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeSuggestedConfigurationRoot", GetCogIndex(), null, "Custom Application Suggested Configurations", string.Empty);
            MyPortfolioNode nodeSuggestedConfigurationRoot2 = MyPortfolioNodeFactory.Instance.createDataNode(PortfolioDataRootNode.Results, "nodeSuggestedConfigurationRoot", GetCogIndex(), null, "XML Inputs for Unified Sizer", string.Empty);

            // Keys "1" to "7" here are the same strings used as slot 0 in the input table. An
            // entry whose key has no match here has no header to be filed under.
            HeaderTable.Add("1", uploadPerfstatNode);
            HeaderTable.Add("2", generalInfoNode);
            HeaderTable.Add("3", genControllerSpecNode);
            HeaderTable.Add("4", backEndSpecificationsNode);
            HeaderTable.Add("5", generalInformationRoot);
            HeaderTable.Add("6", workloadInputNode);
            HeaderTable.Add("7", othersNode);

            // Only key "1" is read when groups are built. The clearing loop in PrepareResults
            // walks every entry in this table.
            ResultsNodeTable.Add("1", nodeSuggestedConfigurationRoot);
            ResultsNodeTable.Add("2", nodeSuggestedConfigurationRoot2);
        }

        /// <summary>
        /// Adds a "Workloads" node under header "6", then one sub-header per entered workload,
        /// registered as "6.1", "6.2" and so on. This lets the per-workload input entries find
        /// their nodes.
        /// </summary>
        protected override void AddSubHeaderNodes()
        {
            // Header "6" is registered during construction, so this lookup relies on
            // InitializeRootNodeTable having run.
            MyPortfolioNode WorkloadNode = (MyPortfolioNode)HeaderTable["6"];
            MyPortfolioNode workloadSpecificationsNode = MyPortfolioNodeFactory.Instance.createDataNode(WorkloadNode, "workloadsNode", GetCogIndex(), null, "Workloads", "Workloads");

            // Slot 2 holds the entered count. A null or empty value becomes "0", so nothing is
            // created before a count is entered.
            string[] workloadCount = (string[])SizerInputTable["basicWorkloadCount"];
            string workloadCountString = string.IsNullOrEmpty(workloadCount[2]) ? "0" : workloadCount[2];
            // Convert.ToInt32 throws FormatException for text that is not a whole number, such as
            // "2.5", and OverflowException for values outside the int range.
            int n = Convert.ToInt32(workloadCountString);
            // The loop starts at 1 and includes n. For example, n of 3 registers "6.1", "6.2" and
            // "6.3".
            for (int i = 1; i <= n; i++)
            {
                // Removing first lets Add succeed when a key from an earlier call is still
                // present, because Add refuses a key the table already holds. Removing a key that
                // is absent does nothing.
                HeaderTable.Remove("6." + i);
                // The text "Workload i" is passed both as the label and as the value of each
                // sub-header node.
                MyPortfolioNode synergyUserProfilesNode = MyPortfolioNodeFactory.Instance.createDataNode(workloadSpecificationsNode, "synergyUserProfilesNode", GetCogIndex(), null, "Workload " + i, "Workload " + i);
                HeaderTable.Add("6." + i, synergyUserProfilesNode);
            }
        }
        /// <summary>
        /// Shows header "1" only when SizingUrlPair reports an internal context, and hides it
        /// otherwise.
        /// </summary>
        protected override void HideNodes()
        {
            // The null check covers a table that has no entry under key "1".
            MyPortfolioNode node = (MyPortfolioNode)HeaderTable["1"];
            if (node != null)
            {
                bool isInternal = SizingUrlPair.IsContextInternal();
                if (!isInternal)
                {
                    // Both branches assign HideNode, so each call sets the header's visibility
                    // from the current context. A header hidden earlier becomes visible again once
                    // the context is internal.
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
