/*
 * Dialog that loads a source rich text box's HTML into its own editor, checks on Save that the
 * edited markup parses as XML, and only then writes the markup back to the source.
 */
using System;
using System.Windows.Forms;
using System.Xml;
using System.Text.RegularExpressions;
using GaldaLor.eSOW.Library;
using RichTextBox = GaldaLor.eSOW.ControlLibrary.RichTextBox;

namespace GaldaLor.eSOW.UserControls
{
    public partial class EditorWindow : Form
    {
        /// <summary>
        /// Box whose BodyHtml is read on the first timer tick and written by a valid Save.
        /// </summary>
        private RichTextBox source;
        public EditorWindow()
        {
            InitializeComponent();
        }

        public EditorWindow(RichTextBox source) {
            InitializeComponent();
            this.source = source;            
        }

        private void btnDone_Click(object sender, EventArgs e) {
            bool isValid = CheckValidity(richTextBox1.BodyHtml);
            if (isValid) {
                // Markup that does not start with a bare div, p or ul tag is wrapped. For example,
                // "hello" is saved as "<DIV>hello</DIV>", and so is "<div class=x>hi</div>",
                // because the pattern allows no attributes.
                Regex r = new Regex(@"^(\<div\>|\<p\>|\<ul\>)",RegexOptions.IgnoreCase);
                if (!r.IsMatch(richTextBox1.BodyHtml)) {
                    source.BodyHtml = "<DIV>" + richTextBox1.BodyHtml + "</DIV>";
                }
                else {
                    source.BodyHtml = richTextBox1.BodyHtml;
                }
                this.Close();
            }
            else {
                eSOWMessageBox.Show("Formatting of the text is invalid."+"\n"+" Hence, text formatting will not be saved.", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // On invalid markup the dialog stays open.
                richTextBox1.BodyText = richTextBox1.BodyText;
            }
        }


        private void EditorWindow_Load(object sender, EventArgs e) {
            // Loading the source is put off until the first tick, after the form has loaded.
            timer1.Enabled = true;
            timer1.Start();
        }

        private void btnCancel_Click(object sender, EventArgs e) {
            this.Close();
        }

        private bool CheckValidity(string htmlText) {
            string xmlDoc = Common.getXml(htmlText);
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            doc.XmlResolver = null;
            bool isValid = true;
            try {
                // Any parse exception marks the markup invalid; only the well-formedness of
                // Common.getXml's output is checked.
                doc.LoadXml(xmlDoc);
            }
            catch {
                isValid = false;
            }
            return isValid;
        }

        private void timer1_Tick(object sender, EventArgs e) {
            // Stopping the timer first makes the tick run only once.
            timer1.Stop();
            HtmlDocument doc = richTextBox1.Document;
            string emptyPage = "<html><head></head><body></body></html>";
            // An empty page is written before BodyHtml is set, so the editor has a body to fill.
            doc.Write(emptyPage);
            richTextBox1.Refresh();
            richTextBox1.BodyHtml = source.BodyHtml;
        }
    }
}
