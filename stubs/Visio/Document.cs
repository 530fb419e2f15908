// Stand-in for Visio's Document: its pages and masters, saved as a record of what was drawn.
using System.IO;
using System.Xml.Linq;

namespace Microsoft.Office.Interop.Visio
{
    public class Document
    {
        internal Document(string fullName)
        {
            FullName = fullName;
            Pages = new Pages(this);
            Masters = new Masters();
        }

        public string FullName { get; private set; }
        public Pages Pages { get; private set; }
        public Masters Masters { get; private set; }

        /// <summary>Writes the drawing: its pages, each shape's master, position, text, cells and glue.</summary>
        public void SaveAs(string fileName)
        {
            var root = new XElement("VisioDocument", new XAttribute("template", Path.GetFileName(FullName)));
            foreach (Page page in Pages.All) root.Add(page.ToXml());
            root.Save(fileName);
        }
    }
}
