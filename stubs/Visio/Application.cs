// Stand-in for Visio's Application (ProgId Visio.Application): its documents and undo scopes.
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Visio
{
    [ProgId("Visio.Application")]
    public class Application
    {
        int undoScopes;

        public Application() { Documents = new Documents(); }

        public Documents Documents { get; private set; }

        /// <summary>The drawing last added (stencils are not drawings).</summary>
        public Document ActiveDocument { get { return Documents.Drawing; } }

        public int BeginUndoScope(string name) { return ++undoScopes; }

        public void EndUndoScope(int scopeId, bool commit) { }
    }
}
