// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the columns chosen for a data-bound grid.
using System.Collections.Generic;
using System.Linq;

namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>When it holds columns, the grid shows only these, in this order.</summary>
    public class GridBoundColumnsCollection : List<GridBoundColumn>
    {
        public GridBoundColumn this[string mappingName] => this.FirstOrDefault(c => c.MappingName == mappingName);

        public bool Contains(string mappingName) => this[mappingName] != null;
    }
}
