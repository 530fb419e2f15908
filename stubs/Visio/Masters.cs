// Stand-in for Visio's Masters: a stencil's master shapes, found by name (the stencils here are blank
// placeholders, so each name asked for stands for a master).
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Visio
{
    public class Masters
    {
        readonly Dictionary<string, Master> masters = new Dictionary<string, Master>();

        public Master ItemU(string name)
        {
            name = name.Trim('"');
            Master master;
            if (!masters.TryGetValue(name, out master)) masters[name] = master = new Master(name);
            return master;
        }

        public Master this[string name] { get { return ItemU(name); } }
    }
}
