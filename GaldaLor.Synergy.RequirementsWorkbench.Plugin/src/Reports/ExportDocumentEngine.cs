/*
 * Builds one Aspose.Words document from a set of .doc templates kept in a
 * DocumentTemplates\English folder beside the assembly. BuildDocument loads the title page, then
 * for each requirement loads a fresh copy of that type's template and fills its document
 * properties from the requirement's option dictionary. It hides unused profile paragraphs where
 * needed, refreshes fields, and moves the filled sections onto the end of the growing document. A
 * closing page is appended last. The export methods rebuild the whole document on every call and
 * save it as Word or PDF.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using Aspose.Words;

using com.galdalor.pelnevan.synergy.plugin.util.aspose;


using GaldaLor.Synergy.Common;

using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.Reports
{
    /// <summary>
    /// Holds the requirement list and template folder captured at construction; every export
    /// re-reads the templates from disk, so one instance can be exported several times.
    /// </summary>
    public class ExportDocumentEngine
    {
        /// <summary>
        /// Template file names, combined with TemplateDirPath when loaded. Each requirement loads
        /// its own copy because AppendDocument empties the source document.
        /// </summary>
        private const string CIFS           = "RWB_CIFS_en_letter.doc";
        private const string CUSTOMAPPS     = "RWB_CustomApps_en_letter.doc";
        private const string DATABASE       = "RWB_Database_en_letter.doc";  
        private const string DATABASEADV    = "RWB_DatabaseAdv_en_letter.doc";
        private const string EXCHANGE       = "RWB_Exchange_en_letter.doc";
        private const string EXCHANGEADV    = "RWB_ExchangeAdvanced_en_letter.doc";
        private const string LASTPAGE       = "RWB_LastPage_en_letter.doc";
        private const string TITLEPAGE      = "RWB_TitlePage_en_letter.doc";
        private const string VDI            = "RWB_VDI_en_letter.doc";
        
        /// <summary>
        /// Used only to fill the title page's project and customer properties.
        /// </summary>
        private GaldaLor.Synergy.MyPortfolio.Model.Project project;

        /// <summary>
        /// Resolves the template folder and scans it straight away. A missing folder makes
        /// Directory.GetFiles throw here, so the engine cannot be constructed without it.
        /// </summary>
        public ExportDocumentEngine(GaldaLor.Synergy.Model.Things.ScenarioModel model, GaldaLor.Synergy.MyPortfolio.Model.Project project)
        {
            
            // ToList takes a snapshot, so requirements added to the model later are not reported
            // by this instance.
            Requirements        = model.Requirements.ToList();
            this.project        = project;
            
            TemplateDirPath     = GetFullTemplatePath();
            ReadAvailableDocModules();
        }


        /// <summary>
        /// Requirements in model order; BuildDocument groups them by type but keeps this order
        /// within each type.
        /// </summary>
        public List<Requirement> Requirements { get; private set; }
        public string TemplateDirPath { get; private set; }
        public List<string> FileList { get; private set; }

        /// <summary>
        /// Finds the folder holding the loaded assembly file and appends DocumentTemplates\English
        /// to it.
        /// </summary>
        private string GetFullTemplatePath()
        {
            // EscapedCodeBase is a file URI; going through Uri.LocalPath unescapes characters such
            // as spaces and yields a normal disk path for Path.GetDirectoryName.
            Uri uri = new Uri(this.GetType().Assembly.EscapedCodeBase);
            string rootPath = Path.GetDirectoryName(uri.LocalPath);
            string fullTemplatePath = Path.Combine(rootPath, @"DocumentTemplates", @"English");
            return fullTemplatePath;
        }

    
   
        
        /// <summary>
        /// Lists every .doc file under the template folder, subfolders included, into FileList.
        /// Directory.GetFiles throws if TemplateDirPath does not exist.
        /// </summary>
        public void ReadAvailableDocModules()
        {
            string[] files = null;

            files = System.IO.Directory.GetFiles(TemplateDirPath, "*.doc", SearchOption.AllDirectories);
            FileList = files.ToList();

        }

        /// <summary>
        /// Section order is fixed: title page, file-share (CIFS), Exchange, custom application,
        /// database, virtual desktop, then the last page. Type names are matched with exact,
        /// case-sensitive Equals, so a requirement whose identifier matches none of these strings
        /// adds no section.
        /// </summary>
        public Aspose.Words.Document BuildDocument()
        {
            // Workflow:
            //  1. Go through each requirement type and build a doc from its template
            //  2. Move to the next requirement, until exhausted.

            AsposeWordsUtil util = AsposeWordsUtil.Instance;

            Aspose.Words.Document destDoc   = null;
            Aspose.Words.Document srcDoc    = null;

            // Start with the title page first
            destDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, TITLEPAGE));
            // Title properties are set and fields refreshed before anything is appended, while the
            // document still holds only the title sections.
            PopulateTitle(util, destDoc);

            // Process CIFS requirement(s)
            var cifsReq = Requirements.Where(req => "CIFS".Equals(req.RequirementTypeIdentifier));
            // One filled copy of the CIFS template per CIFS requirement; zero such requirements
            // simply add nothing.
            foreach (var c in cifsReq)
            {
                srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, CIFS));
                this.CopyCIFSRequirements(util, srcDoc, c);
                this.AppendDocument(destDoc, srcDoc);
            }

            // Process Exchange requirement(s)
            var exchReq = Requirements.Where(req => "Exchange".Equals(req.RequirementTypeIdentifier));
            foreach (var e in exchReq)
            {                
                OptionDictionary app = e.ApplicationSpecificRequirements;

                // A missing ExchangeDetails key counts as Basic. Any value other than exactly
                // "Basic" selects the advanced template.
                string exchDetails = app.ContainsKey("ExchangeDetails") ?  app["ExchangeDetails"] : "Basic";
                if ("Basic".Equals(exchDetails))
                {
                    srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, EXCHANGE));
                    // Each template has its own fill method because the property names each
                    // template expects differ.
                    this.CopyExchangeRequirements(util, srcDoc, e);
                }
                else
                {
                    srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, EXCHANGEADV));
                    this.CopyExchangeAdvancedRequirements(util, srcDoc, e);
                }
                this.AppendDocument(destDoc, srcDoc);
            }
                        
            // Process Custom Apps requirements(s)
            var customRequirement = Requirements.Where(req => "Custom Application".Equals(req.RequirementTypeIdentifier));
            
            foreach (var c in customRequirement)
            {
                srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, CUSTOMAPPS));
                this.CopyCustomAppsRequirements(util, srcDoc, c);
               
                this.AppendDocument(destDoc, srcDoc);
            }
            
            // Process Database Requirement(s)
            var dbReq = Requirements.Where(req => "Database".Equals(req.RequirementTypeIdentifier));
            foreach (var d in dbReq)
            {
                OptionDictionary app = d.ApplicationSpecificRequirements;
                // Same rule as Exchange: a missing DatabaseDetails key means Basic, any other
                // value means the advanced template.
                string dbDetails = app.ContainsKey("DatabaseDetails") ? app["DatabaseDetails"] : "Basic";
                if ("Basic".Equals(dbDetails))
                {
                    srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, DATABASE));
                    this.CopyDatabaseRequirements(util, srcDoc, d);
                }
                else 
                {
                    srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, DATABASEADV));
                    this.CopyDatabaseAdvancedRequirements(util, srcDoc, d);
                }

                this.AppendDocument(destDoc, srcDoc);
            }
           
            // Process VDI requirement(s)
            var virtReq = Requirements.Where(req => "Virtual Desktop".Equals(req.RequirementTypeIdentifier));
            foreach (var v in virtReq)
            {
                srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, VDI));
                this.CopyVirtualDesktopRequirements(util, srcDoc, v);

                this.AppendDocument(destDoc, srcDoc);
            }
           

            // Append the EndPage at the end
            srcDoc = new Aspose.Words.Document(Path.Combine(TemplateDirPath, LASTPAGE));
            // The last page gets no properties; its sections are appended unchanged.
            this.AppendDocument(destDoc, srcDoc);

            return destDoc;
        }



        /// <summary>
        /// Moves every section of srcDoc to the end of destDoc, in order, leaving srcDoc with no
        /// sections.
        /// </summary>
        public void AppendDocument(Aspose.Words.Document destDoc, Aspose.Words.Document srcDoc)
        {
            if(destDoc == null)
            {
                destDoc = srcDoc;
                return;
            }
            
            // Always takes index 0 and then removes it, so the loop walks the sections in order
            // and ends once the source is empty.
            while(srcDoc.Sections.Count > 0)
            {
                Section section = srcDoc.Sections[0];
                // A node from one document cannot be added to another directly; ImportNode with
                // true makes a deep copy, children included, that belongs to destDoc.
                Section newSect = (Section)destDoc.ImportNode(section, true);

                // Removing the original is what moves the loop forward; without it, index 0 would
                // stay the same section and the loop would never end.
                srcDoc.Sections.RemoveAt(0);
                destDoc.Sections.Add(newSect);            
            }            
        }
       
        /// <summary>
        /// Fills the title page properties from the project and the logged-in user, then refreshes
        /// fields so the page shows them.
        /// </summary>
        private void PopulateTitle(AsposeWordsUtil util, Aspose.Words.Document doc)
        {
            // The user's full name comes from the LoginUtil singleton at build time, so it
            // reflects whoever is logged in when the export runs.
            string user = LoginUtil.Instance.User.FullName;
            
            util.SetDocumentProperty(doc, "ProjectName",            project.Name);
            util.SetDocumentProperty(doc, "BusinessName",           project.CustomerName);
            util.SetDocumentProperty(doc, "SynergyUserFullName",    user);
            // The company property always gets this fixed literal, whatever the project or user.
            util.SetDocumentProperty(doc, "SynergyUserCompany",     "GaldaLor");

            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Fills the CIFS template with the general options and up to NumberofUserProfiles user
        /// profiles, then removes the paragraphs of unused profile slots out of the template's
        /// four.
        /// </summary>
        private void CopyCIFSRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;

            // int.Parse throws FormatException if the stored value is not an integer, which stops
            // the whole build.
            int numberOfProfiles = int.Parse(app["NumberofUserProfiles"]);
            int totalProfiles = 4;

            util.SetDocumentProperty(doc,   "AppFullName"           ,   app.ContainsKey("Application")      ? app["Application"]        : string.Empty);
            util.SetDocumentProperty(doc,   "AppInstanceName"       ,   app.ContainsKey("AppInstanceName")  ? app["AppInstanceName"]    : string.Empty);
            util.SetDocumentProperty(doc,   "VirusScanning"         ,   app.ContainsKey("VirusScanning")    ? app["VirusScanning"]      : string.Empty);
            util.SetDocumentProperty(doc,   "SMBSigning"            ,   app.ContainsKey("SMBSigning")       ? app["SMBSigning"]         : string.Empty);
            util.SetDocumentProperty(doc,   "SnapMirrored"          ,   app.ContainsKey("SnapMirrored")     ? app["SnapMirrored"]       : string.Empty);
            util.SetDocumentProperty(doc,   "ReqNotes",requirement.Notes);

            for (int index = 1; index <= numberOfProfiles; index++)
            {
                // Profiles without a UserType key are skipped, so their properties keep whatever
                // the template holds. Keys are numbered from 1, e.g. UserType1, NumberOfUsers1.
                if (app.ContainsKey("UserType" + index))
                {
                    util.SetDocumentProperty(doc, "Profile" + index + "_UserType", app.ContainsKey("UserType" + index) ? app["UserType" + index] : string.Empty);
                    util.SetDocumentProperty(doc, "Profile" + index + "_UserCount", app.ContainsKey("NumberOfUsers" + index) ? app["NumberOfUsers" + index] : "0");
                    util.SetDocumentProperty(doc, "Profile" + index + "_HomeDirSize", app.ContainsKey("SizeofHomeDirectory" + index) ? app["SizeofHomeDirectory" + index] : "0");
                    util.SetDocumentProperty(doc, "Profile" + index + "_Concurrency", app.ContainsKey("Concurrency" + index) ? app["Concurrency" + index] : "0");
                }
            }

            // Passing N + 1 keeps the first paragraph and N profile paragraphs. For example, with
            // 2 profiles profileCount is 3, so top-level paragraphs 4 and 5 are removed and
            // paragraph 6 onward stays.
            RemoveUndefinedProfiles(doc, numberOfProfiles + 1, totalProfiles);

            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Fills the basic Exchange template, which has a single mailbox profile, and then
        /// refreshes fields.
        /// </summary>
        private void CopyExchangeRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;
            
            util.SetDocumentProperty(doc,   "AppFullName"                   ,   app.ContainsKey("Application")                  ?   app["Application"]                  :   string.Empty);
            util.SetDocumentProperty(doc,   "AppInstanceName"               ,   app.ContainsKey("AppInstanceName")              ?   app["AppInstanceName"]              :   string.Empty);
            // Only the profile-1 keys (suffix "1") are read, since the basic template shows a
            // single mailbox profile.
            util.SetDocumentProperty(doc,   "ExchangeMailboxCount"          ,   app.ContainsKey("NumberofMailbox1")             ?   app["NumberofMailbox1"]             :   "0");
            util.SetDocumentProperty(doc,   "ExchangeAvgMailboxSize"        ,   app.ContainsKey("AverageMailboxSize1")          ?   app["AverageMailboxSize1"]          :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeOutlookMode"           ,   app.ContainsKey("OutlookMode1")                 ?   app["OutlookMode1"]                 :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeDbSize"                ,   app.ContainsKey("SizeofExchangeDB")             ?   app["SizeofExchangeDB"]             :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeLogSize"               ,   app.ContainsKey("SizeofExchangeLogs")           ?   app["SizeofExchangeLogs"]           :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeBackupRetention"       ,   app.ContainsKey("OnlineBackupRetention")        ?   app["OnlineBackupRetention"]        :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeBackupFailureTolerance",   app.ContainsKey("BackupFailureRetention")       ?   app["BackupFailureRetention"]       :   string.Empty);
            util.SetDocumentProperty(doc,   "ExchangeSnapMirrored"          ,   app.ContainsKey("SnapMirrored")                 ?   app["SnapMirrored"]                 :   string.Empty);
            util.SetDocumentProperty(doc,   "ReqNotes"                      ,   requirement.Notes);

            //Force repagination of pages

            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Fills the advanced Exchange template with the shared settings and four numbered mailbox
        /// profiles.
        /// </summary>
        private void CopyExchangeAdvancedRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;
            int numberOfProfiles = 4;
            if (app.ContainsKey("NumberofMailboxProfiles"))
                numberOfProfiles = int.Parse(app["NumberofMailboxProfiles"]);

            int totalProfiles = 4;
            util.SetDocumentProperty(doc, "AppFullName", app.ContainsKey("Application") ? app["Application"] : string.Empty);
            util.SetDocumentProperty(doc, "AppInstanceName", app.ContainsKey("AppInstanceName") ? app["AppInstanceName"] : string.Empty);

            util.SetDocumentProperty(doc, "ExchangeBackupRetention", app.ContainsKey("OnlineBackupRetention") ? app["OnlineBackupRetention"] : string.Empty);
            util.SetDocumentProperty(doc, "ExchangeBackupFailureTolerance", app.ContainsKey("BackupFailureRetention") ? app["BackupFailureRetention"] : string.Empty);
            util.SetDocumentProperty(doc, "ExchangeSnapMirrored", app.ContainsKey("SnapMirrored") ? app["SnapMirrored"] : string.Empty);
            util.SetDocumentProperty(doc, "ExchangeDbSize", app.ContainsKey("SizeofExchangeDB") ? app["SizeofExchangeDB"] : "0");
            util.SetDocumentProperty(doc, "ExchangeLogSize", app.ContainsKey("SizeofExchangeLogs") ? app["SizeofExchangeLogs"] : "0");
            util.SetDocumentProperty(doc, "ReqNotes", requirement.Notes);


            // All four profile slots are written on every call. Missing keys become "0" or empty
            // text, and no paragraphs are removed from this template.
            for (int index = 1; index <= totalProfiles; index++)
            {
                util.SetDocumentProperty(doc, "ExchangeProfile" + index + "MailboxCount", app.ContainsKey("NumberofMailbox" + index) ? app["NumberofMailbox" + index] : "0");
                util.SetDocumentProperty(doc, "ExchangeProfile" + index + "AvgMailboxSize", app.ContainsKey("AverageMailboxSize" + index) ? app["AverageMailboxSize" + index] : "0");
                util.SetDocumentProperty(doc, "ExchangeProfile" + index + "OutlookMode", app.ContainsKey("OutlookMode" + index) ? app["OutlookMode" + index] : string.Empty);
                util.SetDocumentProperty(doc, "ExchangeProfile" + index + "AvgMessageSize", app.ContainsKey("AverageMessageSize" + index) ? app["AverageMessageSize" + index] : "0");
                util.SetDocumentProperty(doc, "ExchangeProfile" + index + "ActivityLevel", app.ContainsKey("MailBoxActivityPerDay" + index) ? app["MailBoxActivityPerDay" + index] : string.Empty);
            }
            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Fills the custom application template with the general options plus one block of I/O
        /// properties per workload, numbered from 1.
        /// </summary>
        private void CopyCustomAppsRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;

            // Without a NumberofWorkloads key one workload is assumed. A value that is not an
            // integer makes int.Parse throw.
            int numberOfProfiles    = app.ContainsKey("NumberofWorkloads") ? int.Parse(app["NumberofWorkloads"]) : 1;
            int totalProfiles       = 4;

            util.SetDocumentProperty(doc, "AppFullName",                                        app.ContainsKey("Application")                  ?   app["Application"]                  :   string.Empty);
            util.SetDocumentProperty(doc, "AppInstanceName",                                    app.ContainsKey("AppInstanceName")              ?   app["AppInstanceName"]              :   string.Empty);
            util.SetDocumentProperty(doc, "ReqNotes",                                           requirement.Notes);
            for(int index = 1; index <= numberOfProfiles; index++)
            {
                util.SetDocumentProperty(doc, "Profile" + index + "_Protocol",                  app.ContainsKey("Protocol"+index)               ?   app["Protocol"+index]               :   string.Empty);
                util.SetDocumentProperty(doc, "Profile" + index + "_DataSize",                  app.ContainsKey("Datasize"+index)               ?   app["Datasize"+index]               :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_SeqReadPct",                app.ContainsKey("LargeSeqRead"+index)           ?   app["LargeSeqRead"+index]           :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_SeqWritePct",               app.ContainsKey("LargeSequentialWrite"+index)   ?   app["LargeSequentialWrite"+index]   :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomReadPct",             app.ContainsKey("SmallRandomRead"+index)        ?   app["SmallRandomRead"+index]        :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomWritePct",            app.ContainsKey("SmallRandomWrite"+index)       ?   app["SmallRandomWrite"+index]       :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomWriteWorkingSet",     app.ContainsKey("RandomWriteWorkingSet"+index)  ?   app["RandomWriteWorkingSet"+index]  :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_ThroughputValue",           app.ContainsKey("ThroughputValue"+index)        ?   app["ThroughputValue"+index]        :   "0");
                // A missing throughput unit is shown as "0", like the numeric fields.
                util.SetDocumentProperty(doc, "Profile" + index + "_ThroughputUnit",            app.ContainsKey("ThroughputType"+index)         ?   app["ThroughputType"+index]         :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_SeqReadSize",               app.ContainsKey("SequentialReadSize"+index)     ?   app["SequentialReadSize"+index]     :   "0");                
                util.SetDocumentProperty(doc, "Profile" + index + "_SeqWriteSize",              app.ContainsKey("SequentialWriteSize"+index)    ?   app["SequentialWriteSize"+index]    :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomReadSize",            app.ContainsKey("RandomReadSize"+index)         ?   app["RandomReadSize"+index]         :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomWriteSize",           app.ContainsKey("RandomWriteSize"+index)        ?   app["RandomWriteSize"+index]        :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_RandomReadLatency",         app.ContainsKey("RandomReadLatency"+index)      ?   app["RandomReadLatency"+index]      :   "0");
            }

            RemoveUndefinedProfiles(doc, numberOfProfiles + 1, totalProfiles);

            //Force repagination of pages
            doc.Range.UpdateFields();
        }
        
        /// <summary>
        /// The basic database template needs only the shared database properties.
        /// </summary>
        private void CopyDatabaseRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            // Field refresh happens afterwards, here rather than in the shared method, so each
            // caller refreshes once after all of its properties are set.
            CopyCommonDatabaseRequirements(util, doc, requirement);
            

            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Fills the shared database properties first, then the advanced I/O, rate, latency and
        /// growth properties the advanced template adds.
        /// </summary>
        private void CopyDatabaseAdvancedRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;

            CopyCommonDatabaseRequirements(util, doc, requirement);
            util.SetDocumentProperty(doc, "ReadIOPct",                                           app.ContainsKey("ReadIO")            ? app["ReadIO"]            : "0");
            util.SetDocumentProperty(doc, "RandomIOPct",                                         app.ContainsKey("RandomIO")          ? app["RandomIO"]          : "0");
            util.SetDocumentProperty(doc, "DBReadRate",                                          app.ContainsKey("DatabaseReadRate")  ? app["DatabaseReadRate"]  : "0");
            util.SetDocumentProperty(doc, "DBWriteRate",                                         app.ContainsKey("DatabaseWriteRate") ? app["DatabaseWriteRate"] : "0");
            util.SetDocumentProperty(doc, "DBLogRate",                                           app.ContainsKey("LogRate")           ? app["LogRate"]           : "0");
            // Latency defaults to "1", unlike the other numeric fields here, which default to "0".
            util.SetDocumentProperty(doc, "Latency",                                             app.ContainsKey("Latency")           ? app["Latency"]           : "1");
            util.SetDocumentProperty(doc, "ReadGrowthPct",                                       app.ContainsKey("ReadGrowthRate")    ? app["ReadGrowthRate"]    : "0");
            util.SetDocumentProperty(doc, "WriteGrowthPct",                                      app.ContainsKey("WriteGrowthRate")   ? app["WriteGrowthRate"]   : "0");
            util.SetDocumentProperty(doc, "LogsMultiplexed",                                     app.ContainsKey("IsLogsMultiplexed") ? app["IsLogsMultiplexed"] : string.Empty);
            util.SetDocumentProperty(doc, "ReqNotes",                                           requirement.Notes);

            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Properties used by both database templates. Sizes and counts default to "0" and text
        /// fields to empty when their key is absent.
        /// </summary>
        private void CopyCommonDatabaseRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;


            util.SetDocumentProperty(doc, "AppFullName",                                         app.ContainsKey("Application")                  ?   app["Application"]                  :   string.Empty);
            util.SetDocumentProperty(doc, "AppInstanceName",                                     app.ContainsKey("AppInstanceName")              ?   app["AppInstanceName"]              :   string.Empty);
            util.SetDocumentProperty(doc, "Protocol",                                            app.ContainsKey("Protocol")                     ?   app["Protocol"]                     :   string.Empty);
            util.SetDocumentProperty(doc, "NewOrExisting",                                       app.ContainsKey("DatabaseType")                 ?   app["DatabaseType"]                 :   string.Empty);
            util.SetDocumentProperty(doc, "WorkloadType",                                        app.ContainsKey("WorkloadType")                 ?   app["WorkloadType"]                 :   string.Empty);
            util.SetDocumentProperty(doc, "SizeOfDatabase",                                      app.ContainsKey("DatabaseSizeInGB")             ?   app["DatabaseSizeInGB"]             :   "0");
            util.SetDocumentProperty(doc, "TransactionLogSize",                                  app.ContainsKey("TransactionLogSizeInMB")       ?   app["TransactionLogSizeInMB"]       :   "0");
            util.SetDocumentProperty(doc, "ArchiveLogsKeptOnline",                               app.ContainsKey("ArchiveLogsKeptOnline")        ?   app["ArchiveLogsKeptOnline"]        :   "0");
            util.SetDocumentProperty(doc, "ArchiveLogDestinations",                              app.ContainsKey("ArchiveLogDestinations")       ?   app["ArchiveLogDestinations"]       :   "0");
            util.SetDocumentProperty(doc, "ExtraSpace",                                          app.ContainsKey("ExtraSpaceInGB")               ?   app["ExtraSpaceInGB"]               :   "0");
            util.SetDocumentProperty(doc, "SnapshotCount",                                       app.ContainsKey("SnapshotsKeptOnline")          ?   app["SnapshotsKeptOnline"]          :   "0");
            util.SetDocumentProperty(doc, "ChangeRate",                                          app.ContainsKey("ChangeRatePerSnapshot")        ?   app["ChangeRatePerSnapshot"]        :   "0");                
            util.SetDocumentProperty(doc, "SnapMirrored",                                        app.ContainsKey("IsSnapMirrored")               ?   app["IsSnapMirrored"]               :   string.Empty);
            util.SetDocumentProperty(doc, "ReqNotes",                                           requirement.Notes);
        }

        /// <summary>
        /// Fills the virtual desktop template with general options and NumberofUserProfiles
        /// numbered profiles, out of eight slots, then removes the unused slots.
        /// </summary>
        private void CopyVirtualDesktopRequirements(AsposeWordsUtil util, Aspose.Words.Document doc, Requirement requirement)
        {
            OptionDictionary app = requirement.ApplicationSpecificRequirements;

            // Same parsing rule as CIFS: the profile count must parse as an integer or the build
            // stops with an exception.
            int numberOfProfiles    = int.Parse(app["NumberofUserProfiles"]);
            int totalProfiles       = 8;

            util.SetDocumentProperty(doc, "AppFullName",            app.ContainsKey("Application")      ? app["Application"]        : string.Empty);
            util.SetDocumentProperty(doc, "AppInstanceName",        app.ContainsKey("AppInstanceName")  ? app["AppInstanceName"]    : string.Empty);
            util.SetDocumentProperty(doc, "Protocol",               app.ContainsKey("Protocol")         ? app["Protocol"]           : string.Empty);
            util.SetDocumentProperty(doc, "SnapReserve",            app.ContainsKey("SnapReserve")      ? app["SnapReserve"]        : "0");
            util.SetDocumentProperty(doc, "ReqNotes"               ,requirement.Notes);

            for(int index = 1; index <= numberOfProfiles; index++)
            {
                util.SetDocumentProperty(doc, "Profile" + index + "_UserType",                                     app.ContainsKey("UserType"+index)                   ?   app["UserType"+index]                   :   string.Empty);
                // This type stores user counts under NumberofUsersforProfile, not NumberOfUsers as
                // CIFS does.
                util.SetDocumentProperty(doc, "Profile" + index + "_UserCount",                                    app.ContainsKey("NumberofUsersforProfile" + index)  ?   app["NumberofUsersforProfile" + index]  :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_CDriveSize",                                   app.ContainsKey("CDriveSize"+index)                 ?   app["CDriveSize"+index]                 :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_ReadPct",                                      app.ContainsKey("Read"+index)                       ?   app["Read"+index]                       :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_WritePct",                                     app.ContainsKey("Write"+index)                      ?   app["Write"+index]                      :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_WorkingSetSize",                               app.ContainsKey("WorkingSetSize"+index)             ?   app["WorkingSetSize"+index]             :   "0");                
                util.SetDocumentProperty(doc, "Profile" + index + "_IOPS",                                         app.ContainsKey("NumberofIOPS"+index)               ?   app["NumberofIOPS"+index]               :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_VMMemorySize",                                 app.ContainsKey("VMMemorySize"+index)               ?   app["VMMemorySize"+index]               :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_UniqueDataPerVM",                              app.ContainsKey("UniqueDataperVM"+index)            ?   app["UniqueDataperVM"+index]            :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_ReadIOSize",                                   app.ContainsKey("ReadIOSize"+index)                 ?   app["ReadIOSize"+index]                 :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_WriteIOSize",                                  app.ContainsKey("WriteIOSize"+index)                ?   app["WriteIOSize"+index]                :   "0");
                util.SetDocumentProperty(doc, "Profile" + index + "_ReadLatency",                                  app.ContainsKey("RandomReadLatency"+index)          ?   app["RandomReadLatency"+index]          :   "0");
            }

            // With 8 slots and, say, 3 profiles, profileCount is 4, so top-level paragraphs 5
            // through 9 are removed.
            RemoveUndefinedProfiles(doc, numberOfProfiles + 1, totalProfiles);

            //Force repagination of pages
            doc.Range.UpdateFields();
        }

        /// <summary>
        /// Counts only the direct paragraph children of the first section's body, numbering them
        /// from 1. It keeps paragraphs 1 to profileCount, removes those numbered profileCount + 1
        /// through totalProfiles + 1, and keeps the rest. Tables and the paragraphs inside them are
        /// not counted, and later sections are untouched.
        /// </summary>
        private void RemoveUndefinedProfiles(Aspose.Words.Document doc, int profileCount, int totalProfiles)
        {
            // Only the first section is examined, so profile paragraphs in any later section are
            // never removed.
            Section section = doc.Sections[0];
            Body body = section.Body;

            // Retrieve the first node in the body.
            Node curNode = body.FirstChild;

            // Prepare to keep track of which paragraph we are in.
            int paraCount = 0;

            // Go through all nodes in the body.
            while (curNode != null)
            {
                // Store next node first, because we may be removing the current node.
                Node nextNode = curNode.NextSibling;

                // Is this a paragraph?
                if (curNode.NodeType.Equals(NodeType.Paragraph))
                {
                    // The count increases for removed paragraphs too, so positions always refer to
                    // the original template layout.
                    paraCount++;
                    if ((paraCount > profileCount) && (paraCount <= totalProfiles + 1))
                        curNode.Remove();

                }
                // Find the next node in the body.
                curNode = nextNode;
            }
        }

        /// <summary>
        /// Rebuilds the document from the templates and saves it. Aspose picks the output format
        /// from the file name's extension. Failures surface as exceptions, so the result is true
        /// whenever the method returns.
        /// </summary>
        public bool ExportToWord(string strFilename)
        {

            Aspose.Words.Document doc = BuildDocument();
            doc.Save(strFilename);
            return true;
        }



        /// <summary>
        /// Same build as ExportToWord, but always written as PDF regardless of extension. It also
        /// returns true whenever it returns, with errors raised as exceptions.
        /// </summary>
        public bool ExportToPDF(string strFilename)
        {

            Aspose.Words.Document doc = BuildDocument();            
            doc.SaveToPdf(strFilename);
            
            return true;
        }
                

    }
}
