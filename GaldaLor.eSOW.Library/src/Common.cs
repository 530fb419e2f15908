/*
 * Gives the Windows Forms screens shared helpers: it walks control trees to set a font and colours
 * and to hook focus colouring, clears inputs, and offers KeyPress handlers that swallow unwanted
 * characters. Validation handlers flag blank or past-dated inputs and grid cells, and record each
 * problem as a row keyed by control id in the table sesGlobal returns for the static main form;
 * filtered views and error and warning counts read that table back. ResetErrorObject must run
 * before any of that bookkeeping. Static helpers resolve folders, read settings from an XML file,
 * build the versioned title, log exceptions daily and strip pasted markup.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Windows.Forms;
using System.Drawing;
using System.Configuration;
using System.IO;
using System.Xml;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Data;
using System.Net.Mail;
using GaldaLor.eSOW.Library.Properties;

namespace GaldaLor.eSOW.Library
{
    /// <summary>
    /// Mixes per-instance styling and validation state, set per screen through ControlSetting, with
    /// static settings, paths and error-table references shared by every instance in the process.
    /// </summary>
    public class Common
    {

        #region exceptionLog

        #endregion

        #region Properties

        /// <summary>
        /// Public and static, so any code can flip these switches for the whole process at once.
        /// </summary>
        public static bool SaveLocalOutput = true;

        public static bool SaveLocalOutputAsXML = false;

        public static bool EnableAutoSave = true;

        /// <summary>
        /// Cache for the title with its version suffix cut off; while it is empty,
        /// ProjectNameWithoutVersion reloads the name from settings first.
        /// </summary>
        private static String projectNameWithoutVersion = "";

        /// <summary>
        /// Background given to controls whose Tag contains "required"; FormControlBackColor writes
        /// it.
        /// </summary>
        private Color mClrRequireFieldsBackColor = SystemColors.Info;

        /// <summary>
        /// Font applied by SetControlThemes unless the caller passes isPreventFont.
        /// </summary>
        private Font mFntControlFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point);

        /// <summary>
        /// Focus colour set on Enter.
        /// </summary>
        private Color mClrEnterEventBackColor = System.Drawing.Color.Lavender;

        /// <summary>
        /// Color.Empty assigned to BackColor on Leave returns the control to its default colour
        /// instead of a fixed one.
        /// </summary>
        private Color mClrLeaveEventBackColor = Color.Empty;

        /// <summary>
        /// Title text; SetBasePath overwrites it with the configured name plus version and instance
        /// number.
        /// </summary>
        public static String ProjectName = "Services Engagement Studio";

        /// <summary>
        /// Incremented on every SetBasePath run and shown in brackets at the end of the title.
        /// </summary>
        public static Int32 appInstanceCount = 0;

        /// <summary>
        /// Backing table behind OpendFileList.
        /// </summary>
        private static Hashtable htUsedFiles = new Hashtable();

        /// <summary>
        /// This static initializer reads GetLocalPath, so the first touch of Common creates the
        /// per-user folder tree; the value ends with a backslash.
        /// </summary>
        public static String defualtDirectoryPath = GetLocalPath + "My Projects\\";

        /// <summary>
        /// Holds the isPreventRequiredFields of the latest ControlSetting call; Control_Leave and
        /// FormControlBackColor read it later, so the most recent call on this instance wins for
        /// every control it hooked.
        /// </summary>
        private bool mIsPreventRequiredFields;

        private static Color mBorderColor = Color.Lavender;
        /// <summary>
        /// First command-line argument containing "dev" or "int", or empty; set by SetBasePath and
        /// exposed through CommandArgs.
        /// </summary>
        private static String commandArg;
        public static Hashtable projectModeCollection = new Hashtable();
        /// <summary>
        /// Its integer value is matched as text against the Tag of error providers and grids and
        /// against the type column of error rows, so changing it changes which errors are checked,
        /// listed and counted.
        /// </summary>
        public static Enumerations.ProjectMode projectMode = new Enumerations.ProjectMode();
        public static int role = 1;
        /// <summary>
        /// Reset to false after every add or delete in the error table.
        /// </summary>
        public bool errorIndicatorFlag = new bool();
        public int actionButtonClicked = new int();
        /// <summary>
        /// Empty until SetBasePath resolves it; GetBasePath treats emptiness as the signal to
        /// resolve.
        /// </summary>
        private static String baseDirectory = "";
        /// <summary>
        /// Any value other than English makes GetCultureSpecificPath insert the culture name into
        /// file names.
        /// </summary>
        public static Enumerations.CurrentLanguage CurrentCulture = Enumerations.CurrentLanguage.English;
        public static Enumerations.ProjectSource projectSource = Enumerations.ProjectSource.XML;
        /// <summary>
        /// Form handed to sesGlobal.ProjectInfo to reach the error table; static, so one form is
        /// shared by every instance.
        /// </summary>
        private static System.Windows.Forms.Control obj_main_form = null;

        #endregion

        /// <summary>
        /// Created by ResetErrorObject and null until then; every error-table method depends on it.
        /// </summary>
        public static SES_Global sesGlobal;

        /// <summary>
        /// ControlSetting with font, focus colours and required-field colours all applied.
        /// </summary>
        public void ControlSetting(Control control)
        {
            this.ControlSetting(control, false, false, false);
        }

        /// <summary>
        /// ControlSetting
        /// </summary>
        /// <param name="control">ControlSetting</param>
        public void ControlSetting(Control control, bool isPreventFont, bool isPreventEnterLeave, bool isPreventRequiredFields)
        {
            // Walks the tree depth first: containers are only descended into, while leaf controls
            // are themed and, unless isPreventEnterLeave, given Enter and Leave handlers. Types
            // are compared exactly, so a class derived from Button or TextBox is not treated as
            // one. Each call subscribes again, so running it twice on one form attaches the
            // handlers twice. Every recursion level has its own catch, so an exception on one
            // control is swallowed there and its siblings are still processed.
            try
            {
                // Stored before the walk because the Leave handlers run later and read this call's
                // choice.
                mIsPreventRequiredFields = isPreventRequiredFields;

                // A grid is themed here even when it owns child controls, since otherwise only
                // childless controls would be.
                if (control.GetType() == typeof(DataGridView))
                {
                    this.SetControlThemes(control, isPreventFont, isPreventRequiredFields);
                }

                // Childless controls are the ones that get the font, the required colour and focus
                // handling.
                if (control.Controls.Count == 0)
                {
                    this.SetControlThemes(control, isPreventFont, isPreventRequiredFields);

                    // Or only they (GUI)
                    if (control.GetType() == typeof(Button)
                        || (control.GetType() == typeof(UserControl))
                        || (control.GetType() == typeof(Label))
                        || (control.GetType() == typeof(LinkLabel))
                        || (control.GetType() == typeof(Panel))
                        || (control.GetType() == typeof(TableLayoutPanel))
                        || control.GetType().ToString().ToLower().Contains("syncfusion.windows.forms")
                        )
                    {
                        // The listed leaf types, and any type whose full name contains the
                        // third-party forms namespace, keep the font and required colour but get
                        // no focus colouring.
                        return;
                    }

                    if (!isPreventEnterLeave)
                    {
                        // Attach EnterLeave events to the BaseControls
                        control.Enter += new EventHandler(Control_Enter);
                        control.Leave += new EventHandler(Control_Leave);
                    }

                }
                else
                {
                    // Containers receive no styling of their own; every child is processed with
                    // the same three flags.
                    foreach (Control c in control.Controls)
                    {
                        this.ControlSetting(c, isPreventFont, isPreventEnterLeave, isPreventRequiredFields);
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Writes the static mBorderColor, so the value is shared by all instances.
        /// </summary>
        private void SetBorderColor(Color clrColor)
        {

            mBorderColor = clrColor;
        }

        /// <summary>
        /// Changes the color of the BaseControl enter
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        public void Control_Enter(object sender, EventArgs e)
        {
            // Any control may raise this; sender must be a Control or the cast throws.
            Control ccSender = (Control)sender;
            ccSender.BackColor = mClrEnterEventBackColor;
        }

        /// <summary>
        /// Changes the color of the BaseControl leave
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        public void Control_Leave(object sender, EventArgs e)
        {
            Control ccSender = (Control)sender;

            //Readonly color white is appiled
            if (ccSender.GetType() == typeof(TextBox))
            {
                TextBox txt = (TextBox)ccSender;
                if (txt.ReadOnly)
                {
                    txt.BackColor = Color.White;
                }
                else
                {
                    ccSender.BackColor = this.mClrLeaveEventBackColor;
                }
            }
            else
            {
                ccSender.BackColor = this.mClrLeaveEventBackColor;
            }

            // Applied after the reset above so a required field keeps its highlight instead of
            // losing it after the first visit.
            if (!mIsPreventRequiredFields)
            {
                this.SetRequiredFieldsBackColor(ccSender);
            }
        }

        // This method is called in this class ControlSetting method.
        /// <summary>
        /// Sets the control themes.
        /// </summary>
        /// <param name="control">The control.</param>
        private void SetControlThemes(Control control, bool isPreventFont, bool isPreventRequiredFields)
        {
            // Change formcontrols style (if set to change)
            if (!isPreventFont)
            {
                // For a grid the font goes onto the header and default cell styles rather than
                // onto the control.
                if (control.GetType() == typeof(DataGridView))
                {
                    DataGridView dgr = (DataGridView)control;
                    dgr.ColumnHeadersDefaultCellStyle.Font = this.mFntControlFont;
                    dgr.DefaultCellStyle.Font = this.mFntControlFont;
                }
                else
                {
                    control.Font = this.mFntControlFont;
                }
            }

            // The required colour is applied here and again on every Leave, unless prevented.
            if (!isPreventRequiredFields)
            {
                this.SetRequiredFieldsBackColor(control);
            }
        }

        /// <summary>
        /// Sets the color of the Required fields back.
        /// </summary>
        /// <param name="control">The control.</param>
        private void SetRequiredFieldsBackColor(Control control)
        {
            // A case-sensitive substring test on the Tag text, so a Tag such as "required;other"
            // matches and "Required" does not.
            if (control.Tag != null && control.Tag.ToString().Contains("required"))
            {
                control.BackColor = this.mClrRequireFieldsBackColor;
            }
        }

        #region "Clear All Controls"
        /// <summary>
        /// Clears all the Text boxes and combo boxes.
        /// </summary>
        /// <param name="control">Sorce Control</param>
        public void ClearAllControls(Control control)
        {
            // Only childless controls are cleared; containers are recursed into. Exact type tests
            // mean derived text or combo boxes are left as they are.
            if (control.Controls.Count == 0)
            {
                if (control.GetType() == typeof(TextBox))
                {
                    control.Text = "";
                }
                else if (control.GetType() == typeof(ComboBox))
                {
                    ComboBox cbo = (ComboBox)control;
                    cbo.SelectedIndex = -1;

                    // The second reset runs only when the first assignment did not leave the box
                    // unselected.
                    if (cbo.SelectedIndex != -1)
                    {
                        cbo.SelectedIndex = -1;
                    }
                    // Text is cleared too so an editable combo shows nothing.
                    cbo.Text = "";
                }
            }
            else
            {
                foreach (Control c in control.Controls)
                {
                    // Each container's combo with TabIndex 0 receives focus before being cleared,
                    // so focus ends on the last such combo reached in traversal order.
                    if ((c.TabIndex == 0) && (c.GetType() == typeof(ComboBox)))
                    {
                        c.Focus();
                    }
                    this.ClearAllControls(c);
                }
            }
        }
        #endregion

        #region Other Methods
        /// <summary>
        /// The AppDomain base directory, which normally ends with a separator.
        /// </summary>
        public static String GetExecutablePath()
        {
            return AppDomain.CurrentDomain.BaseDirectory;
        }

        /// <summary>
        /// Replaces sesGlobal with a new SES_Global built for main_form and rebinds the static
        /// form; call it before any validation or error-table method.
        /// </summary>
        public static void ResetErrorObject(System.Windows.Forms.Control main_form)
        {
            obj_main_form = main_form;
            sesGlobal = new SES_Global(main_form);
        }


        /// <summary>
        /// Rebinds only the static form used for table lookups and leaves sesGlobal as it is;
        /// though an instance method, it changes state shared by all instances.
        /// </summary>
        public void SetMainFormForErrorIndicator(System.Windows.Forms.Control main_form)
        {
            obj_main_form = main_form;
        }

        public static String GetSelectedSESFilePath()
        {
            // Returns the first command-line entry whose lower-cased text contains "csw"; the
            // executable path at index 0 is checked too. Empty string when nothing matches.
            String[] arguments = Environment.GetCommandLineArgs();
            if (arguments != null && arguments.Length > 0)
            {
                foreach (String arg in arguments)
                {
                    if (arg.ToLower().Contains("csw"))
                    {
                        return arg;
                    }
                }
            }
            return "";
        }

        public static String GetSpecialFolderPath(Environment.SpecialFolder paramSpFolder)
        {
            String strSpFolderPath = "";

            // Scans every defined SpecialFolder value and resolves the matching one; a value not
            // defined in the enum yields an empty string, and aliases sharing a number resolve to
            // the same path.
            Array enumValues = Enum.GetValues(typeof(Environment.SpecialFolder));

            foreach (Environment.SpecialFolder value in enumValues)
            {
                if (value == paramSpFolder)
                {
                    strSpFolderPath = Environment.GetFolderPath(value);
                }
            }

            return strSpFolderPath;
        }

        public static string ConvertRTFtoPlainText(string rtfText)
        {
            // Empty input returns empty. Text without the rich-text header is not parsed and only
            // loses its line breaks.
            if (rtfText != "")
            {
                RichTextBox rich = new RichTextBox();
                string strFinal = rtfText;

                // A hidden RichTextBox parses the rich text, and its plain Text is trimmed.
                if (rtfText.IndexOf("\\rtf") != -1)
                {
                    rich.Rtf = rtfText;
                    strFinal = rich.Text.Trim();
                }

                // Line breaks are deleted, not turned into spaces, so "a", a line break, then "b"
                // becomes "ab".
                strFinal = strFinal.Replace("\n", "");
                strFinal = strFinal.Replace("\r", "");

                rich.Dispose();
                return strFinal;
            }

            return "";
        }
        /// <summary>
        /// Updates the CSW file icon.
        /// </summary>
        public static void UpdateCSWFileIcon()
        {

            FileAssociation fa = new FileAssociation();

            FileAssociation.Extension = "csw";
            FileAssociation.ContentType = "application/Notepad";
            FileAssociation.FullName = "Services Engagement Studio";
            FileAssociation.ProperName = "SES";

            // GetBasePath may run SetBasePath(true) here, which also rewrites the title and raises
            // the instance count.
            FileAssociation.IconPath = Common.GetBasePath + "ses_short.ico";

            // Add a command to "Open With..." menu
            FileAssociation.AddCommand("open", Common.GetSpecialFolderPath(Environment.SpecialFolder.System) + "\\notepad.exe %1");

            // Create all associations
            FileAssociation.Create();
        }

        public static string GetCultureSpecificPath(string path)
        {

            // English paths pass through unchanged; otherwise the enum name goes between file name
            // and extension, so with a culture named X, dir\help.xml becomes dir\help_X.xml.
            if (Common.CurrentCulture != Enumerations.CurrentLanguage.English)
            {

                string culturePath = Path.GetDirectoryName(path) + @"\" + Path.GetFileNameWithoutExtension(path) + "_" + Common.CurrentCulture + Path.GetExtension(path);

                return culturePath;

            }
            else
            {
                return path;
            }

        }

        public static void SetBasePath(bool blnIsSynergyParent)
        {

            // Cleared first so a run that finds no matching argument leaves no value from an
            // earlier run.
            commandArg = "";

            try
            {
                String[] arguments = Environment.GetCommandLineArgs();
                if (arguments != null && arguments.Length > 0)
                {
                    foreach (String arg in arguments)
                    {
                        // Stops at the first argument whose lower-cased text contains "dev" or
                        // "int"; the executable path at index 0 is included in the scan.
                        if (arg.ToLower().Contains("dev") || arg.ToLower().Contains("int"))
                        {
                            commandArg = arg;
                            break;
                        }
                    }
                }
                else
                {
                    commandArg = "";
                }

                Assembly thisExeAssembly = Assembly.GetExecutingAssembly();
                // true takes the folder holding this assembly, found by cutting the module file
                // name out of its full path; false takes a Schema folder three levels above the
                // AppDomain base.
                if (blnIsSynergyParent)
                {
                    baseDirectory = thisExeAssembly.Location.Replace(thisExeAssembly.ManifestModule.Name, "");
                }
                else
                {
                    baseDirectory = AppDomain.CurrentDomain.BaseDirectory + @"..\..\..\Schema\";
                }

                // Setting the configured name first lets ProjectNameWithoutVersion, read next, cut
                // any version suffix from it.
                ProjectName = GetSESConfigData("applicationname");

                Common.appInstanceCount = Common.appInstanceCount + 1;
                Common.ProjectName = Common.ProjectNameWithoutVersion + " v" + thisExeAssembly.GetName().Version.ToString() + " (" + Convert.ToInt32(Common.appInstanceCount) + ")";
            }
            catch { }

        }

        public static string GetSESConfigData(string key)
        {
            // Reads SES.xml beside this assembly on every call; nothing is cached.
            Assembly thisExeAssembly = Assembly.GetExecutingAssembly();

            string strFilePath = thisExeAssembly.Location.Replace(thisExeAssembly.ManifestModule.Name, "");

            ConfigXmlDocument xmlDoc = new ConfigXmlDocument();

            xmlDoc.Load(strFilePath + @"SES.xml");

            // Walks every add element in the file regardless of where it sits.
            XmlNodeList xnodes = xmlDoc.GetElementsByTagName("add");
            for (int i = 0; i <= xnodes.Count - 1; i++)
            {
                if (xnodes.Item(i).Attributes["key"].Value != "")
                {
                    if (xnodes.Item(i).Attributes["value"].Value != "")
                    {
                        // Returns the value of the first add element whose key equals key ignoring
                        // case; entries with an empty key or value are skipped.
                        if ((xnodes.Item(i).Attributes["key"].Value.ToLower() == key.ToLower()) && (xnodes.Item(i).Attributes["value"].Value != ""))
                        {
                            return xnodes.Item(i).Attributes["value"].Value;
                        }
                    }
                }
            }

            // Fallbacks when the file has no usable entry: debug gives "false", applicationname a
            // built-in name, and any other key an empty string.
            if (key.ToLower() == "debug")
            {
                return "false";
            }

            if (key.ToLower() == "applicationname")
            {
                return "Services Engagement Studio";
            }

            if (key.ToLower() == "helpdeskmailaddress")
            {
                return "";
            }

            return "";
        }
        /// <summary>
		/// Utility function, to get application file path for Notepad execution 
		/// </summary>
        public static string GetBasePath
        {
            get
            {
                // Resolves with SetBasePath(true), so on this route the install folder is the
                // assembly's own directory.
                if (Common.baseDirectory == "")
                {
                    SetBasePath(true);
                }

                return Common.baseDirectory;
            }
        }

        /// <summary>
		/// Utility function, to get local application data path
		/// </summary>

        public static string GetLocalPath
        {
            get
            {

                // Every read checks and creates the base folder, the app folder and its XMLFiles
                // subfolder under roaming application data, then returns the app folder with a
                // trailing backslash.
                string localPath = GetSpecialFolderPath(Environment.SpecialFolder.ApplicationData) + "\\GaldaLor, Inc\\GaldaLor Synergy\\";
                if (!Directory.Exists(localPath))
                {
                    Directory.CreateDirectory(localPath);
                }

                if (!Directory.Exists(localPath + "Services Engagement Studio" + "\\"))
                {
                    Directory.CreateDirectory(localPath + "Services Engagement Studio" + "\\");
                }
                if (!Directory.Exists(localPath + "Services Engagement Studio" + "\\XMLFiles"))
                {
                    Directory.CreateDirectory(localPath + "Services Engagement Studio" + "\\XMLFiles");
                }
                return (localPath + "Services Engagement Studio" + "\\");

            }
        }

        /// <summary>
		/// Utility function, to get application exception file path
		/// </summary>
        public string GetExceptionLogPath
        {
            get
            {
                string exceptionLogPath = GetLocalPath + "ExceptionLog";
                if (!Directory.Exists(exceptionLogPath))
                {
                    Directory.CreateDirectory(exceptionLogPath);
                }

                // One log per day: the short date of the current culture, with slashes turned into
                // dashes, is part of the file name, so an m/d/yyyy format gives
                // SES-ExcepLogm-d-yyyy.txt.
                return exceptionLogPath + "\\SES-ExcepLog" + System.DateTime.Now.ToShortDateString().Replace("/", "-") + ".txt";
            }
        }

        // Writes the nexted exception messages to the Exception Log File
        public void WriteExceptionLog(System.Exception ex)
        {
            // Any failure, including an unwritable log file, is swallowed, so this method does not
            // throw to its caller.
            try
            {
                // A NullReferenceException is logged without a dialog; the test is on the exact
                // type, so subclasses of it take the dialog path.
                if (ex.GetType() == System.Type.GetType("System.NullReferenceException"))
                {

                    this.WriteExceptionLog(ex, false);

                }
                else
                {

                    // OpenOrCreate plus the seek to the end appends to the day's file instead of
                    // overwriting it.
                    FileStream fs = new FileStream(this.GetExceptionLogPath, FileMode.OpenOrCreate);
                    StreamWriter sw = new StreamWriter(fs);

                    //go to the end of file
                    sw.BaseStream.Seek(0, SeekOrigin.End);

                    sw.WriteLine("******************START********************");
                    sw.WriteLine("Date: " + DateTime.Now);
                    sw.WriteLine(ex.Message);
                    sw.WriteLine("STACK-TRACE");
                    sw.WriteLine(ex.StackTrace);
                    sw.WriteLine("INNER EXCEPTION");
                    // The chain walk starts at ex itself, so the outer message and stack trace are
                    // written again under the inner-exception heading before the real inner ones.
                    System.Exception innerEx = ex;
                    while (innerEx != null)
                    {
                        sw.WriteLine(innerEx.Message);
                        sw.WriteLine("STACK-TRACE");
                        sw.WriteLine(innerEx.StackTrace);
                        innerEx = innerEx.InnerException;
                    }
                    sw.WriteLine("*****************END******************");
                    sw.Close();
                    fs.Close();

                    // The dialog is modal, so the call returns only after the user closes it.
                    ExceptionDialog ed = new ExceptionDialog();
                    ed.ThrowSESException(ex);
                    ed.ShowDialog();
                    ed.Close();
                    ed.Dispose();

                }

            }
            catch
            {
            }
        }

        // Writes the nexted exception messages to the Exception Log File
        public void WriteExceptionLog(System.Exception ex, bool showDialogBox)
        {
            // Writes the same record as the one-argument overload; the dialog appears only when
            // showDialogBox is true.
            try
            {
                FileStream fs = new FileStream(this.GetExceptionLogPath, FileMode.OpenOrCreate);
                StreamWriter sw = new StreamWriter(fs);

                //go to the end of file
                sw.BaseStream.Seek(0, SeekOrigin.End);

                sw.WriteLine("******************START********************");
                sw.WriteLine("Date: " + DateTime.Now);
                sw.WriteLine(ex.Message);
                sw.WriteLine("STACK-TRACE");
                sw.WriteLine(ex.StackTrace);
                sw.WriteLine("INNER EXCEPTION");
                System.Exception innerEx = ex;
                while (innerEx != null)
                {
                    sw.WriteLine(innerEx.Message);
                    sw.WriteLine("STACK-TRACE");
                    sw.WriteLine(innerEx.StackTrace);
                    innerEx = innerEx.InnerException;
                }
                sw.WriteLine("*****************END******************");
                sw.Close();
                fs.Close();
                if (showDialogBox)
                {
                    ExceptionDialog ed = new ExceptionDialog();
                    ed.ThrowSESException(ex);
                    ed.ShowDialog();
                    ed.Close();
                    ed.Dispose();
                }
            }
            catch
            {
            }
        }


        public static Control GetParentFormByName(Control control, String strControlId)
        {
            // Starts with control itself, then walks Parent upward comparing names without regard
            // to case; null when the top is reached without a match.
            while (control != null)
            {

                if (control.Name.ToLower() == strControlId.ToLower())
                {
                    return control;
                }

                control = control.Parent;
            }
            return null;
        }

        public static TabPage GetParentTabPageControl(Control control)
        {
            while (control != null)
            {
                // Returns the first TabPage, control itself included, whose parent's name contains
                // "mainform" in any case; tab pages inside other tab controls are passed over.
                if (control.GetType() == typeof(TabPage) && control.Parent.Name.ToLower().Contains("mainform"))
                {
                    return (TabPage)control;
                }
                control = control.Parent;
            }
            return null;
        }

        #endregion

        #region validations

        /// <summary>
        /// Numeric only TextBox
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.Windows.Forms.KeyPressEventArgs"/> instance containing the event data.</param>
        public void AllowOnlyNumeric(object sender, KeyPressEventArgs e)
        {
            // Codes 48 to 57 are the digits 0 to 9 and 8 is backspace; any other character, Enter
            // and control-key characters included, is swallowed by setting Handled.
            if ((Convert.ToInt32(e.KeyChar) < 48) || (Convert.ToInt32(e.KeyChar) > 57))
            {

                if (Convert.ToInt32(e.KeyChar) == 8)
                {
                    return;
                }
                else
                {
                    e.Handled = true;
                }
            }
        }

        public void AllowNumericAndDecimal(object sender, KeyPressEventArgs e)
        {

            // Same digit and backspace rule as AllowOnlyNumeric, plus one decimal point.
            if ((Convert.ToInt32(e.KeyChar) < 48) || (Convert.ToInt32(e.KeyChar) > 57))
            {
                if (Convert.ToInt32(e.KeyChar) == 8)
                {
                    return;
                }
                else
                {
                    // 46 is the decimal point; it passes only while the text holds no point yet,
                    // so "12" accepts one and "1.2" rejects another. The sender must be a TextBox
                    // for the cast below.
                    if (Convert.ToInt32(e.KeyChar) == 46)
                    {
                        TextBox txtSender = (TextBox)sender;
                        if (txtSender.Text.IndexOf(".") == -1)
                        {
                            txtSender = null;
                            return;
                        }
                        else
                        {
                            e.Handled = true;
                            return;
                        }

                    }
                    else
                    {

                        e.Handled = true;
                        return;
                    }
                }

            }
        }

        /// <summary>
        /// Alphabets only TextBox
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.Windows.Forms.KeyPressEventArgs"/> instance containing the event data.</param>
        public void AllowOnlyAlphabets(object sender, KeyPressEventArgs e)
        {

            // 65 to 90 and 97 to 122 are A to Z and a to z; digits, accented letters and space are
            // rejected, backspace passes.
            if ((Convert.ToInt32(e.KeyChar) < 65) || (Convert.ToInt32(e.KeyChar) > 90))
            {
                if ((Convert.ToInt32(e.KeyChar) < 97) || (Convert.ToInt32(e.KeyChar) > 122))
                {
                    if (Convert.ToInt32(e.KeyChar) == 8)
                    {
                        return;
                    }
                    else
                    {
                        e.Handled = true;
                    }
                }
            }

        }

        public void AllowOnlyAlphaNumeric(object sender, KeyPressEventArgs e)
        {

            // Digits, ASCII letters, backspace and space (32) pass; everything else is swallowed.
            if ((Convert.ToInt32(e.KeyChar) < 48) || (Convert.ToInt32(e.KeyChar) > 57))
            {
                if ((Convert.ToInt32(e.KeyChar) < 65) || (Convert.ToInt32(e.KeyChar) > 90))
                {
                    if ((Convert.ToInt32(e.KeyChar) < 97) || (Convert.ToInt32(e.KeyChar) > 122))
                    {
                        if (Convert.ToInt32(e.KeyChar) != 8)
                        {
                            if (Convert.ToInt32(e.KeyChar) == 32)
                            {
                                return;
                            }

                            e.Handled = true;
                            return;
                        }

                    }
                }
            }
        }


        public void AllowOnlyNumericAndSpecialCharacters(object sender, KeyPressEventArgs e, char[] allowCharacters)
        {

            // Outside the digit range, backspace passes and any other character passes only if it
            // appears in allowCharacters; with an empty array every other character is rejected.
            // With {'-'} the text "12-34" can be typed.
            if ((Convert.ToInt32(e.KeyChar) < 48) || (Convert.ToInt32(e.KeyChar) > 57))
            {

                if (Convert.ToInt32(e.KeyChar) == 8)
                {
                    return;
                }
                else if (allowCharacters.Length >= 0)
                {
                    if (!GetCharHandleStatus(e.KeyChar, allowCharacters))
                    {
                        e.Handled = true;
                        return;
                    }
                }
                else
                {
                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// Allows all Alphabets and special characters contained in allowCharacters
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.Windows.Forms.KeyPressEventArgs"/> instance containing the event data.</param>
        /// <param name="allowCharacters">The allow characters.</param>
        public void AllowOnlyAlphabetsAndSpecialCharacters(object sender, KeyPressEventArgs e, char[] allowCharacters)
        {

            // Same pattern as the numeric variant, with ASCII letters as the always-allowed range.
            if ((Convert.ToInt32(e.KeyChar) < 65) || (Convert.ToInt32(e.KeyChar) > 90))
            {
                if ((Convert.ToInt32(e.KeyChar) < 97) || (Convert.ToInt32(e.KeyChar) > 122))
                {
                    if (Convert.ToInt32(e.KeyChar) == 8)
                    {
                        return;
                    }
                    else if (allowCharacters.Length >= 0)
                    {
                        if (!GetCharHandleStatus(e.KeyChar, allowCharacters))
                        {
                            e.Handled = true;
                            return;
                        }
                    }
                    else
                    {
                        e.Handled = true;
                    }
                }
            }
        }


        /// <summary>
        /// Allows all Alphabets, Numbers and special characters contained in allowCharacters
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.Windows.Forms.KeyPressEventArgs"/> instance containing the event data.</param>
        /// <param name="allowCharacters">The allow characters.</param>
        public void AllowOnlyAlphaNumericsAndSpecialCharacters(object sender, KeyPressEventArgs e, char[] allowCharacters)
        {

            // Digits and ASCII letters always pass; other characters follow the backspace and
            // allowCharacters rule.
            if ((Convert.ToInt32(e.KeyChar) < 48) || (Convert.ToInt32(e.KeyChar) > 57))
            {
                if ((Convert.ToInt32(e.KeyChar) < 65) || (Convert.ToInt32(e.KeyChar) > 90))
                {
                    if ((Convert.ToInt32(e.KeyChar) < 97) || (Convert.ToInt32(e.KeyChar) > 122))
                    {
                        if (Convert.ToInt32(e.KeyChar) == 8)
                        {
                            return;
                        }
                        else if (allowCharacters.Length >= 0)
                        {
                            if (!GetCharHandleStatus(e.KeyChar, allowCharacters))
                            {
                                e.Handled = true;
                                return;
                            }
                        }
                        else
                        {
                            e.Handled = true;
                        }
                    }
                }
            }
        }

        private bool GetCharHandleStatus(char chr, char[] allowCharacters)
        {
            // Linear scan that keeps going after a hit, so duplicates in allowCharacters change
            // nothing.
            bool cStatus = false;
            foreach (char c in allowCharacters)
            {

                if ((Convert.ToInt32(c) == Convert.ToInt32(chr)))
                {
                    cStatus = true;
                }
            }
            return cStatus;
        }

        /// <summary>
        /// Validates the e-mail address.
        /// </summary>
        /// <param name="strEmailAddress">The email address.</param>
        /// <returns></returns>
        public static bool ValidateEmailAddress(string strEmailAddress)
        {

            string checkemail = "^([0-9a-zA-Z]([-.\\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\\w]*[0-9a-zA-Z]\\.)+[a-zA-Z]{2,})$";

            Match emailAddressMatch = Regex.Match(strEmailAddress, checkemail, RegexOptions.IgnoreCase);

            if (emailAddressMatch.Success)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        #endregion

        #region ErrorProvider

        private bool GetControlEmptyStatus(Control ctrl)
        {

            // Whitespace-only text counts as empty here, unlike the TextBox check in
            // ValidateUserInputs, which tests for exactly empty text.
            if (ctrl.Text.Trim() == string.Empty)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public void ValidateUserInputs(Control control, ErrorProvider errorProvider, Enumerations.Errortype errorType, String control_display_name, System.ComponentModel.CancelEventArgs e)
        {
            Icon imgIcon = null;
            try
            {

                // The icon follows errorType; for any other value it stays null and the provider
                // is given no icon.
                if (errorType == Enumerations.Errortype.ErrorIcon)
                {
                    imgIcon = Resources.InfoRed;
                }
                else if (errorType == Enumerations.Errortype.WarningIcon)
                {
                    imgIcon = ConvertIntoIconFromImage(Resources.warning_icon);
                }

                String strErrorMessage = "";

                if (errorProvider.Tag != null)
                {
                    // The provider's Tag lists the project modes it applies to; when the current
                    // mode number is not found in its text, the error is cleared and e.Cancel left
                    // as it was. A null Tag applies the check in every mode.
                    if (!errorProvider.Tag.ToString().Contains(Convert.ToInt32(projectMode).ToString()))
                    {
                        errorProvider.SetError(control, "");
                        return;
                    }
                }
                // Only TextBox, ComboBox and DateTimePicker are checked, by exact type; other
                // controls are left alone and e.Cancel is not changed.
                if (control.GetType() == typeof(TextBox))
                {
                    // Only exactly empty text fails; spaces count as a value.
                    if (((TextBox)control).Text == "")
                    {
                        strErrorMessage = "Value in required field cannot be blank. Please enter some value";
                        errorProvider.Icon = imgIcon;
                        errorProvider.SetError(control, strErrorMessage);
                        // When this runs from a Validating handler, Cancel keeps focus in the
                        // invalid control.
                        e.Cancel = true;
                        // The record is keyed by control.Name, so two controls sharing a name
                        // share one row.
                        this.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, strErrorMessage, errorType);
                    }
                    else
                    {
                        errorProvider.SetError(control, "");
                        this.DeleteErrorEntry(control.Name);
                        e.Cancel = false;
                    }

                }
                else if (control.GetType() == typeof(ComboBox))
                {

                    // Blank means no SelectedValue or one whose text is "-1"; the displayed text
                    // is not examined.
                    if (((ComboBox)control).SelectedValue == null || ((ComboBox)control).SelectedValue.ToString() == "-1")
                    {
                        strErrorMessage = "Value in required field cannot be blank. Please select some value";
                        errorProvider.Icon = imgIcon;
                        errorProvider.SetError(control, strErrorMessage);
                        e.Cancel = true;
                        this.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, strErrorMessage, errorType);
                    }
                    else
                    {
                        errorProvider.SetError(control, "");
                        this.DeleteErrorEntry(control.Name);
                        e.Cancel = false;
                    }

                }
                else if (control.GetType() == typeof(DateTimePicker))
                {

                    DateTimePicker dtEndDate = (DateTimePicker)control;
                    // Only the date part is compared, so today passes and yesterday fails whatever
                    // the time.
                    if (dtEndDate.Value.Date < System.DateTime.Now.Date)
                    {
                        strErrorMessage = "Selected date must be greater than today date";
                        errorProvider.Icon = imgIcon;
                        errorProvider.SetError(control, strErrorMessage);
                        e.Cancel = true;
                        this.AddUpdateErrorEntry(errorProvider, null, control, control.Name, control_display_name, strErrorMessage, errorType);
                    }
                    else
                    {
                        errorProvider.SetError(control, "");
                        this.DeleteErrorEntry(control.Name);
                        e.Cancel = false;
                    }

                }

            }
            catch
            {
            }
        }

        // For DataGridViewcell
        public void ValidateUserInputs(DataGridViewCell dgCell, String control_display_name, Enumerations.Errortype errorType)
        {

            String strErrorMessage = "Value in required field cannot be blank. Please enter some value";
            try
            {
                if (dgCell.DataGridView.Tag != null)
                {
                    // Same mode filter as the control overload, read from the grid's Tag.
                    if (!dgCell.DataGridView.Tag.ToString().Contains(Convert.ToInt32(projectMode).ToString()))
                    {
                        dgCell.ErrorText = "";
                        return;
                    }
                }
                // Cleared in every case; grid problems show through the image column and the error
                // table rather than the cell's own error mark.
                dgCell.ErrorText = "";
                // The id is the row index text followed by the column index text, so row 3 column
                // 4 gives Cell34.
                String strCellId = dgCell.RowIndex.ToString() + dgCell.ColumnIndex.ToString();

                // A cell still holding the placeholder containing "lookup information from" counts
                // as blank.
                if (dgCell.Value == null || dgCell.Value.ToString() == "" || dgCell.Value.ToString().ToLower().Contains("lookup information from"))
                {
                    this.AddUpdateErrorEntry(null, dgCell.DataGridView, null, "Cell" + strCellId, control_display_name, strErrorMessage, errorType);
                }
                else
                {
                    DeleteErrorEntry("Cell" + strCellId);
                }

                // Runs for valid cells too, so the image column can be hidden again once the
                // required cells are filled.
                HideShowValidationImage(dgCell);
            }
            catch { }
        }
        public static void ClearErrorProvider(Control ctrl, ErrorProvider errCtrl)
        {
            // Clears the message for ctrl, then every error the provider holds.
            errCtrl.SetError(ctrl, "");
            errCtrl.Clear();
        }


        public void AddUpdateErrorEntry(ErrorProvider errorProvider, DataGridView dgGrid, Control control, String controlId, String control_display_name, String msg, Enumerations.Errortype errorType)
        {
            try
            {

                // Upsert: the row is found by control id and created only when missing, so
                // repeated failures overwrite one row. ResetErrorObject must have run; otherwise
                // the lookup throws and the catch drops the entry.
                Project.ErrorRow errorRow = sesGlobal.ProjectInfo(obj_main_form).FindBycontrol_id(controlId);
                if (errorRow == null)
                {
                    errorRow = sesGlobal.ProjectInfo(obj_main_form).NewErrorRow();
                    errorRow.control_id = controlId;
                    sesGlobal.ProjectInfo(obj_main_form).AddErrorRow(errorRow);
                }

                if ((errorProvider != null) && (control != null))
                {
                    // type stores the provider's Tag, the same mode list GetErrorDataSource
                    // filters on.
                    errorRow.type = (errorProvider.Tag != null) ? errorProvider.Tag.ToString() : Convert.ToInt32(projectMode).ToString();
                    errorRow.parent_control = errorProvider.ContainerControl.Name;
                    errorRow.control_display_name = control_display_name;
                    // The text of the enclosing main tab lets the error list say where the field
                    // lives.
                    TabPage page = GetParentTabPageControl(control);
                    if (page != null)
                    {
                        errorRow.parent_control_display_name = page.Text;
                    }
                }
                else
                {
                    // Grid entries take the mode list from the grid's Tag and always name the
                    // general-info control as parent.
                    errorRow.type = (dgGrid.Tag != null) ? dgGrid.Tag.ToString() : Convert.ToInt32(projectMode).ToString();
                    errorRow.parent_control = "ucGeneralInfo";
                    errorRow.control_display_name = control_display_name;
                    TabPage page = GetParentTabPageControl(dgGrid);
                    if (page != null)
                    {
                        errorRow.parent_control_display_name = page.Text;
                    }
                }

                errorRow.message = msg;
                errorRow.error_type = Convert.ToInt16(errorType);
                // Accepting marks the row unchanged, so it carries no pending edits.
                errorRow.AcceptChanges();
                this.errorIndicatorFlag = false;
            }
            catch { }
        }

        public void DeleteErrorEntry(String controlId)
        {
            // An empty id is ignored. There is no catch here, so sesGlobal must already be set or
            // this throws.
            if (controlId != "")
            {
                Project.ErrorRow errorRow = sesGlobal.ProjectInfo(obj_main_form).FindBycontrol_id(controlId);

                if (errorRow != null)
                {
                    errorRow.Delete();
                    // Delete followed by AcceptChanges on the table removes the row for good, so a
                    // later lookup returns null.
                    sesGlobal.ProjectInfo(obj_main_form).AcceptChanges();
                    this.errorIndicatorFlag = false;
                }
            }
        }


        public DataView GetErrorDataSource(Enumerations.Errortype error_type)
        {
            DataView dv = new DataView(sesGlobal.ProjectInfo(obj_main_form));

            if (error_type == Enumerations.Errortype.All)
            {
                // The LIKE test keeps rows whose type text contains the mode number; with mode 2
                // it reads type like '%2%'. Other error types add a match on error_type's numeric
                // value.
                dv.RowFilter = "type like '%" + Convert.ToInt32(projectMode).ToString() + "%' ";
            }
            else
            {
                dv.RowFilter = "type like '%" + Convert.ToInt32(projectMode).ToString() + "%' and error_type=" + Convert.ToInt16(error_type);
            }

            return dv;
        }

        public void GetExceptionAndWarningCount(ref int exceptionCount, ref int warningCount)
        {
            // Adds to the values passed in without resetting them, so callers must start both at
            // zero; rows of any other error_type are counted in neither.
            DataView dvProjectInfo = this.GetErrorDataSource(Enumerations.Errortype.All);
            for (int i = 0; i <= dvProjectInfo.Count - 1; i++)
            {
                if (dvProjectInfo[i]["error_type"].ToString() == Convert.ToInt16(Enumerations.Errortype.ErrorIcon).ToString())
                {
                    exceptionCount = exceptionCount + 1;
                }
                else if (dvProjectInfo[i]["error_type"].ToString() == Convert.ToInt16(Enumerations.Errortype.WarningIcon).ToString())
                {
                    warningCount = warningCount + 1;
                }
            }
        }

        [System.Runtime.InteropServices.DllImport("user32.dll")]
        private static extern bool DestroyIcon(IntPtr hIcon);

        public static Icon ConvertIntoIconFromImage(Image img)
        {
            try
            {
                // The Bitmap constructor already scales img to 16x16; the draw that follows paints
                // img again from the origin at its own size. Any failure falls through to an icon
                // built from an empty stream.
                Bitmap bmp = new Bitmap(img, 16, 16);
                Graphics gd = Graphics.FromImage(bmp);
                gd.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
                gd.DrawImage(img, new Point());
                gd.Flush();
                gd.Dispose();
                IntPtr hIcon = bmp.GetHicon();
                Icon icon = (Icon)Icon.FromHandle(hIcon).Clone();
                if (Environment.OSVersion.Platform == PlatformID.Win32NT)
                {
                    DestroyIcon(hIcon);
                }
                bmp.Dispose();
                return icon;
            }
            catch
            {
            }
            return new Icon(new MemoryStream(), 16, 16);
        }

        public static Icon ResizeIcon(Icon img, int percentage)
        {
            int imgWidth = img.Width; //original width  
            int imgHeight = img.Height;//original height  
            // Width and height are multiplied by percentage as given, so 2 turns a 16x16 icon into
            // 32x32 and 100 into 1600x1600.
            int destWidth = imgWidth * percentage; //New width  
            int destHeight = imgHeight * percentage;//New height  
            Bitmap bmp = new Bitmap(destWidth, destHeight);
            Graphics gd = Graphics.FromImage(bmp);
            gd.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
            gd.DrawIcon(img, new Rectangle(0, 0, destWidth, destHeight));
            gd.Dispose();
            return Icon.FromHandle(bmp.GetHicon());
        }

        public static void AddRemoveValidationColumn(DataGridView dgView, bool blnAddCol)
        {
            try
            {
                if (blnAddCol)
                {
                    // The Contains check keeps repeated adds from inserting a second column with
                    // the same name.
                    if (!dgView.Columns.Contains("imgCol"))
                    {
                        DataGridViewImageColumn imgColumn = new DataGridViewImageColumn();
                        imgColumn.Image = new Bitmap(16, 16);
                        imgColumn.HeaderText = " ";
                        imgColumn.Width = 15;
                        imgColumn.Name = "imgCol";
                        // Inserted at position 5 and hidden; a grid with fewer than five columns
                        // makes Insert throw, which the catch absorbs. The blank 16x16 bitmap is
                        // what cells without a value display.
                        dgView.Columns.Insert(5, imgColumn);
                        dgView.Columns["imgCol"].Visible = false;
                    }
                }
                else
                {
                    // Removal only hides the column; it stays in the grid, so a later add finds it
                    // by name and inserts nothing.
                    if (dgView.Columns.Contains("imgCol"))
                    {
                        dgView.Columns["imgCol"].Visible = false;
                    }
                }
            }
            catch { }
            // Outside the try, so the grid repaints even when the insert failed.
            dgView.Refresh();
        }


        private static void HideShowValidationImage(DataGridViewCell dgViewCell)
        {
            if (dgViewCell != null)
            {
                // A filled cell can only hide the column, and only once rows 0 and 1 both have
                // Email and Name and row 1's Name is not the placeholder; an empty cell always
                // shows it. The grid needs two rows and Email and Name columns, else this throws
                // to the caller.
                if ((dgViewCell.Value != null) && (dgViewCell.Value.ToString() != ""))
                {
                    if (dgViewCell.DataGridView.Columns.Contains("imgCol"))
                    {
                        if ((dgViewCell.DataGridView.Rows[0].Cells["Email"].Value.ToString() != "") && (dgViewCell.DataGridView.Rows[1].Cells["Email"].Value.ToString() != "") && (dgViewCell.DataGridView.Rows[0].Cells["Name"].Value.ToString() != "") && (dgViewCell.DataGridView.Rows[1].Cells["Name"].Value.ToString() != "") && !(dgViewCell.DataGridView.Rows[1].Cells["Name"].Value.ToString().ToLower().Contains("lookup information from")))
                        {
                            dgViewCell.DataGridView.Columns["imgCol"].Visible = false;
                        }
                    }
                }
                else
                {
                    if (dgViewCell.DataGridView.Columns.Contains("imgCol"))
                    {
                        dgViewCell.DataGridView.Columns["imgCol"].Visible = true;
                    }
                }
                dgViewCell.DataGridView.Refresh();
            }
        }

        #endregion

        #region Methods & Properties

        /// <summary>
        /// Gets or sets the clr control back color.
        /// </summary>
        /// <value>The clr control back color.</value>
        public Color FormControlBackColor
        {
            get
            {
                // Returns the required colour unless the latest ControlSetting call prevented
                // required fields, then the leave colour; the setter always writes the required
                // colour, so after a prevented run the value set differs from the value read.
                if (mIsPreventRequiredFields)
                {
                    return this.mClrLeaveEventBackColor;
                }
                else
                {
                    return this.mClrRequireFieldsBackColor;
                }
            }
            set
            {
                this.mClrRequireFieldsBackColor = value;
            }
        }

        /// <summary>
        /// Gets or sets the control font.
        /// </summary>
        /// <value>The control font.</value>
        public Font FormControlFont
        {

            get
            {
                return this.mFntControlFont;
            }
            // A new font reaches only controls themed after the change.
            set
            {
                this.mFntControlFont = value;
            }
        }


        public static String CommandArgs
        {
            get
            {
                return commandArg;
            }
            set
            {
                commandArg = value;
            }
        }

        public static Hashtable OpendFileList
        {
            get { return htUsedFiles; }
            set { htUsedFiles = value; }
        }

        public static String ProjectNameWithoutVersion
        {
            get
            {
                if (projectNameWithoutVersion == "")
                {
                    Common.ProjectName = GetSESConfigData("applicationname");
                }

                projectNameWithoutVersion = Common.ProjectName;

                if (projectNameWithoutVersion.IndexOf(" v") >= 0)
                {
                    projectNameWithoutVersion = projectNameWithoutVersion.Remove(projectNameWithoutVersion.IndexOf(" v"));
                }

                return projectNameWithoutVersion;
            }
        }

        public static String GetApplicationName
        {
            get
            {
                String strApp = Common.GetSESConfigData("applicationname");

                // Cuts at " beta" first, then at " v", both ignoring case, so "App Beta v2" gives
                // "App".
                if (strApp.ToLower().IndexOf(" beta") >= 0)
                {
                    strApp = strApp.Remove(strApp.ToLower().IndexOf(" beta"));
                }

                if (strApp.ToLower().IndexOf(" v") >= 0)
                {
                    strApp = strApp.Remove(strApp.ToLower().IndexOf(" v"));
                }

                return strApp;
            }
        }

        public static string ReplaceCData(string text)
        {
            // Removes every CDATA start and end marker anywhere in the text, not only at the ends,
            // then trims; it undoes AddCData for text that had no markers of its own.
            if (text == string.Empty)
            {
                return text;
            }
            string strNewValue = string.Empty;
            strNewValue = text.Trim();
            strNewValue = strNewValue.Replace("<![CDATA[", string.Empty);
            strNewValue = strNewValue.Replace("]]>", string.Empty);
            return strNewValue.Trim();
        }

        public static string AddCData(string text)
        {
            // Null or empty gives empty rather than an empty CDATA section; other text is trimmed
            // and wrapped, so " x " becomes <![CDATA[x]]>.
            if (text != null && text != string.Empty)
            {
                return "<![CDATA[" + text.Trim() + "]]>";
            }
            return string.Empty;
        }

        public static string getXml(string strXML)
        {
            XmlDocument kXmlDoc = new XmlDocument();
            string proData = "";
            strXML = strXML.Replace("&nbsp;", " ");
            // Unquoted values get quotes in two passes: a quote goes after every size=, then
            // another after the digits, so size=3 becomes size="3".
            strXML = Regex.Replace(strXML, "size=", "$&\"");
            strXML = Regex.Replace(strXML, "size=\\S\\d+", "$&\"");
            strXML = Regex.Replace(strXML, "size=\"\"", "size=\"");
            strXML = Regex.Replace(strXML, "color=", "$&\"");
            // Same two passes for colours, with an optional #, so color=#ff0000 becomes
            // color="#ff0000".
            strXML = Regex.Replace(strXML, "color=\\S(#)?[a-zA-Z0-9]+", "$&\"");
            // An already quoted colour gained a doubled quote in the first pass; collapsing the
            // doubled quote before # turns it back into color="#ff0000".
            strXML = strXML.Replace("\"\"#", "\"");
            strXML = Regex.Replace(strXML, "face=", "$&\"");
            // face=Arial becomes face="Arial"; an already quoted face gets its doubled quote
            // collapsed by the next line.
            strXML = Regex.Replace(strXML, "face=\"[a-zA-Z]+", "$&\"");
            strXML = Regex.Replace(strXML, "face=\"\"", "face=\"");
            // Drops span, xml, del and ins tags and any prefixed tag such as o:p, opening or
            // closing, while keeping their content.
            strXML = Regex.Replace(strXML, "<[/]?(span|xml|del|ins|[ovwxp]:\\w+)[^>]*?>", "", RegexOptions.IgnoreCase);
            strXML = Regex.Replace(strXML, "<([^>]*)(?:class|align|lang|style|dir|[ovwxp]:\\w+)=(?:'[^']*'|\"[^\"]*\"|[^\\s>]+)([^>]*)>", "<$1$2>", RegexOptions.IgnoreCase);
            // Each pass removes at most one class, align, lang, style, dir or prefixed attribute
            // per tag, because one match takes the whole tag; two passes clear up to two per tag.
            strXML = Regex.Replace(strXML, "<([^>]*)(?:class|align|lang|style|dir|[ovwxp]:\\w+)=(?:'[^']*'|\"[^\"]*\"|[^\\s>]+)([^>]*)>", "<$1$2>", RegexOptions.IgnoreCase);
            // Removes the namespace declaration for the o prefix left behind by the tag removal
            // above.
            strXML = Regex.Replace(strXML, "\\<\\?xml:namespace prefix = o ns = \\\"urn:schemas-microsoft-com:office:office\\\" />", "", RegexOptions.IgnoreCase);
            // One DIV around the result gives it a single root element.
            proData += "<DIV>";
            proData += strXML;
            proData += "</DIV>";
            return proData;
        }

        #endregion
    }
}
