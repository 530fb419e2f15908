// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the columns a data-bound grid shows, by index or mapping name.
using System.Collections.Generic;
using System.Linq;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridInternalColumns : List<GridBoundColumn>
    {
        public GridBoundColumn this[string mappingName] => this.FirstOrDefault(c => c.MappingName == mappingName);

        internal int IndexOf(string mappingName) => FindIndex(c => c.MappingName == mappingName);
    }
}
