/*
 * An HTML text editor: a WebBrowser whose document is editable, with a tool strip for bold, italic,
 * underline, lists and the font size. BodyHtml and BodyText are the document body's HTML and
 * text; until the browser has a document (or when it has no HTML engine, as under Mono) they are
 * kept by the control.
 */
using System;
using System.Drawing;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace GaldaLor.eSOW.ControlLibrary
{
    public class RichTextBox : UserControl
    {
        private readonly WebBrowser browser = new WebBrowser { Dock = DockStyle.Fill, IsWebBrowserContextMenuEnabled = false, AllowWebBrowserDrop = false };
        private readonly ToolStrip toolStrip = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden };
        private string bodyHtml = string.Empty;
        private FontSize fontSize = FontSize.Three;

        public RichTextBox()
        {
            AddCommand("B", "Bold", FontStyle.Bold);
            AddCommand("I", "Italic", FontStyle.Italic);
            AddCommand("U", "Underline", FontStyle.Underline);
            AddCommand("1.", "InsertOrderedList", FontStyle.Regular);
            AddCommand("•", "InsertUnorderedList", FontStyle.Regular);
            Controls.Add(browser);
            Controls.Add(toolStrip);
            browser.DocumentCompleted += Browser_DocumentCompleted;
            browser.PreviewKeyDown += (s, e) => OnKeyDown(new KeyEventArgs(e.KeyData));
        }

        private void AddCommand(string text, string command, FontStyle style)
        {
            ToolStripButton button = new ToolStripButton(text) { Font = new Font(toolStrip.Font, style) };
            button.Click += (s, e) => { if (browser.Document != null) browser.Document.ExecCommand(command, false, null); };
            toolStrip.Items.Add(button);
        }

        private void Browser_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
        {
            browser.Document.ExecCommand("EditMode", false, null);
            if (browser.Document.Body != null)
            {
                browser.Document.Body.InnerHtml = bodyHtml;
                browser.Document.Body.Style = "font-size:" + FontSizePoints + "pt;color:" + ColorTranslator.ToHtml(EditorForeColor) + ";background-color:" + ColorTranslator.ToHtml(EditorBackColor);
            }
        }

        private int FontSizePoints => new[] { 8, 10, 12, 14, 18, 24, 36 }[(int)fontSize - 1];

        /// <summary>The document being edited (null while the browser has none).</summary>
        public HtmlDocument Document => browser.Document;

        public string DocumentText
        {
            get => browser.DocumentText;
            set => browser.DocumentText = value;
        }

        public bool ShowToolStrip
        {
            get => toolStrip.Visible;
            set => toolStrip.Visible = value;
        }

        public Color EditorBackColor { get; set; } = Color.White;

        public Color EditorForeColor { get; set; } = Color.Black;

        public FontSize FontSize
        {
            get => fontSize;
            set
            {
                fontSize = value;
                if (browser.Document != null) browser.Document.ExecCommand("FontSize", false, ((int)value).ToString());
            }
        }

        /// <summary>The HTML of the document's body.</summary>
        public string BodyHtml
        {
            get => browser.Document?.Body != null ? browser.Document.Body.InnerHtml : bodyHtml;
            set
            {
                bodyHtml = value ?? string.Empty;
                if (browser.Document?.Body != null) browser.Document.Body.InnerHtml = bodyHtml;
            }
        }

        /// <summary>The text of the document's body.</summary>
        public string BodyText
        {
            get => browser.Document?.Body != null ? browser.Document.Body.InnerText : WebUtility.HtmlDecode(Regex.Replace(bodyHtml, "<[^>]*>", string.Empty));
            set => BodyHtml = WebUtility.HtmlEncode(value ?? string.Empty);
        }
    }
}
