// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the shown columns of a grouping grid.
using System.Collections.Generic;
using System.Linq;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridColumnDescriptorCollection : List<GridColumnDescriptor>
    {
        public GridColumnDescriptor this[string name] => this.FirstOrDefault(c => c.Name == name || c.MappingName == name);
    }
}
