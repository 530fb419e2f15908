/*
 * The Output tab: the user picks the reports to generate; Generate saves the project (with the same
 * validation as a save), runs each report's stylesheet over the project data (with ReportHelper as
 * the extension object report:helper), writes the reports to the output folder, uploads them and
 * lists them in ReportGeneratedInformation. The statement of work takes the legal text of the
 * customer's country.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Xsl;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;

namespace GaldaLor.eSOW.UserControls
{
    /// <summary>
    /// The Output tab. The user checks the reports to produce, and Generate saves the project,
    /// transforms it once per checked report and lists the files it wrote.
    /// </summary>
    public class ucOutputForms : UserControl
    {
        public ManagerClass managerClass;
        private readonly Common oCommon = new Common();
        private readonly Synchronization sync = new Synchronization();

        /// <summary>
        /// The reports: name, stylesheet and extension of the written file.
        /// </summary>
        private readonly List<Tuple<CheckBox, Func<string>, string>> reports = new List<Tuple<CheckBox, Func<string>, string>>();

        /// <summary>
        /// The reports list and its checkboxes are built in InitializeComponent, so they exist as
        /// soon as the constructor returns.
        /// </summary>
        public ucOutputForms(ManagerClass manager)
        {
            managerClass = manager;
            InitializeComponent();
        }

        /// <summary>
        /// The report files of the last generation, separated by '&lt;'.
        /// </summary>
        public string GeneratedReports { get; private set; } = string.Empty;

        /// <summary>
        /// Unchecks the reports (New).
        /// </summary>
        public void ClearTab()
        {
            // Only the checkboxes and the last generation's file list are reset; files already
            // written stay on disk.
            foreach (Tuple<CheckBox, Func<string>, string> report in reports)
            {
                report.Item1.Checked = false;
            }
            GeneratedReports = string.Empty;
        }

        /// <summary>
        /// The legal text of the statement of work: by the customer's country.
        /// </summary>
        private string LegalFilePath()
        {
            // Null values become empty and are lower-cased, so the checks below are
            // case-insensitive substring tests.
            string country = (managerClass.General_Information_Manager.GeneralInformation.CustomerInfo.Country ?? "").ToLower();
            string company = (managerClass.General_Information_Manager.GeneralInformation.CustomerInfo.CompanyName ?? "").ToLower();
            // The company check comes before the country checks, so a matching company gets its
            // own legal text whatever its country.
            if (company.Contains("valdera")) return ReportManager.VALDERA_SOW_LEGAL_FILE_PATH;
            if (country.Contains("germany")) return ReportManager.GERMANY_SOW_LEGAL_FILE_PATH;
            if (country.Contains("united states") || country.Contains("canada") || country.Contains("brazil") || country.Contains("mexico")) return ReportManager.AMERICAS_SOW_LEGAL_FILE_PATH;
            // Any country not matched above, including an empty one, falls back to the English
            // legal text.
            return ReportManager.ENGLSIH_SOW_LEGAL_FILE_PATH;
        }

        private void btnGenerate_Click(object sender, EventArgs e)
        {
            try
            {
                MainForm mainForm = (MainForm)Common.GetParentFormByName(this.Parent, "MainForm");
                // Generation needs a MainForm ancestor and at least one checked report; either one
                // missing shows the same warning.
                if (mainForm == null || !reports.Exists(r => r.Item1.Checked))
                {
                    eSOWMessageBox.Show("Please select the reports to generate.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
                // Generating checks the data as a save by the user does.
                Common.projectMode = Library.Enumerations.ProjectMode.USER_SELECTION;
                mainForm.AddUpdateProjectMode();
                // An empty string from SaveTabData stops generation before any report file is
                // written.
                string projectXml = mainForm.SaveTabData();
                if (projectXml == "")
                {
                    return;
                }
                XmlDocument project = new XmlDocument();
                // The saved project XML is parsed once and the same document feeds every checked
                // report.
                project.LoadXml(projectXml);
                string projectName = managerClass.General_Information_Manager.GeneralInformation.ProjectInfo.ProjectName;
                StringBuilder generated = new StringBuilder();
                foreach (Tuple<CheckBox, Func<string>, string> report in reports)
                {
                    if (!report.Item1.Checked) continue;
                    // Example: project "Alpha" with Work Order checked writes "Alpha - Work
                    // Order.doc" in the output folder, replacing any existing file of that name.
                    string file = Path.Combine(ReportManager.OUTPUT_FOLDER_PATH, projectName + " - " + report.Item1.Text + report.Item3);
                    XslCompiledTransform transform = new XslCompiledTransform();
                    // The settings enable the XSLT document() function and keep embedded script
                    // disabled. The resolver lets the stylesheet load external files such as the
                    // legal text.
                    transform.Load(report.Item2(), new XsltSettings(true, false), new XmlUrlResolver());
                    XsltArgumentList args = new XsltArgumentList();
                    args.AddExtensionObject("report:helper", new ReportHelper(managerClass));
                    // The legal text's path is passed as an absolute URI to every report, not only
                    // the statement of work.
                    args.AddParam("v_legal", "", new Uri(LegalFilePath()).AbsoluteUri);
                    args.AddParam("v_report_name", "", report.Item1.Text);
                    // UTF8Encoding(false) writes the report without a byte-order mark.
                    using (StreamWriter writer = new StreamWriter(file, false, new UTF8Encoding(false)))
                    {
                        transform.Transform(project, args, writer);
                    }
                    // The file is read back only after the writer is disposed, so the sync step
                    // gets the complete output.
                    sync.SyncOnReportGeneration(File.ReadAllText(file), file);
                    // Every file is followed by '<', so two reports give "a.doc<b.xls<" with a
                    // trailing separator.
                    generated.Append(file).Append('<');
                }
                // If any report throws, this line is never reached, so GeneratedReports keeps its
                // old value while earlier files from this run stay on disk.
                GeneratedReports = generated.ToString();
                using (ReportGeneratedInformation info = new ReportGeneratedInformation())
                {
                    info.GeneratedReports = GeneratedReports;
                    info.ShowDialog(this);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }

        public void Sethelp(HelpProvider SESHelpProvider, HelpContext.output_formDataTable dtHelp)
        {
            if (SESHelpProvider != null && dtHelp != null)
            {
                foreach (HelpContext.output_formRow row in dtHelp.Rows)
                {
                    // An empty control name binds the help to the whole tab. Otherwise the first
                    // control found by a recursive search is used, and rows naming no existing
                    // control are skipped.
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

        #region Designer
        private GroupBox grpReports;
        private FlowLayoutPanel pnlReports;
        private Button btnGenerate;

        /// <summary>
        /// The order of the AddReport calls sets both the checkbox order and the order in which
        /// reports are generated.
        /// </summary>
        private void AddReport(string name, string controlName, Func<string> stylesheet, string extension)
        {
            CheckBox check = new CheckBox { Text = name, Name = controlName, AutoSize = true, Margin = new Padding(6) };
            pnlReports.Controls.Add(check);
            reports.Add(Tuple.Create(check, stylesheet, extension));
        }

        private void InitializeComponent()
        {
            this.grpReports = new GroupBox { Text = "Reports", Dock = DockStyle.Top, Height = 200, Name = "grpReports" };
            this.pnlReports = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown };
            this.btnGenerate = new Button { Text = "Generate", Name = "btnGenerate", AutoSize = true, Dock = DockStyle.Top };
            AddReport("Statement of Work", "chkStatementOfWork", () => ReportManager.STATEMENT_OF_WORK_FILE_PATH, ".doc");
            AddReport("Project Plan", "chkProjectPlan", () => ReportManager.PROJECTPLAN_FILE_PATH, ".doc");
            AddReport("Work Order", "chkWorkOrder", () => ReportManager.WORKORDER_FILE_PATH, ".doc");
            AddReport("Proposal", "chkProposal", () => ReportManager.PROPOSAL_FILE_PATH, ".doc");
            AddReport("Deliverables List", "chkDeliverablesList", () => ReportManager.DELIVERABLESLIST_FILE_PATH, ".doc");
            AddReport("Financial Summary", "chkFinancialSummary", () => ReportManager.FINANCIAL_SUMMARY_FILE_PATH, ".xls");
            this.grpReports.Controls.Add(this.pnlReports);
            this.btnGenerate.Click += new EventHandler(this.btnGenerate_Click);
            this.Controls.Add(this.btnGenerate);
            this.Controls.Add(this.grpReports);
            this.Name = "ucOutputForms";
            this.Size = new Size(1000, 600);
        }
        #endregion
    }
}
