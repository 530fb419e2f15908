// Stand-in for Visio's Documents: drawings made from a template, and stencils opened from a file.
using System.IO;

namespace Microsoft.Office.Interop.Visio
{
    public class Documents
    {
        internal Document Drawing { get; private set; }

        /// <summary>A new drawing with one page, from a template file that must exist.</summary>
        public Document Add(string templateFile)
        {
            CheckExists(templateFile);
            var doc = new Document(templateFile);
            doc.Pages.Add().Name = "Page-1";
            Drawing = doc;
            return doc;
        }

        /// <summary>A stencil; it must exist unless it is one of Visio's own (a bare file name).</summary>
        public Document OpenEx(string fileName, short flags)
        {
            if (Path.GetFileName(fileName) != fileName) CheckExists(fileName);
            return new Document(fileName);
        }

        static void CheckExists(string fileName)
        {
            if (!File.Exists(fileName)) throw new COMExceptionStandIn("File not found: " + fileName);
        }
    }

    /// <summary>The error Visio raises for a file it cannot open.</summary>
    public class COMExceptionStandIn : System.Runtime.InteropServices.COMException
    {
        public COMExceptionStandIn(string message) : base(message) { }
    }
}
