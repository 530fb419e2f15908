// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): a shown column of a grouping grid.
using System;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridColumnDescriptor
    {
        private int width = 100;

        public string Name { get; set; }
        public string MappingName { get; set; }
        public string HeaderText { get; set; }
        public bool ReadOnly { get; set; }

        public int Width
        {
            get => width;
            set
            {
                width = value;
                Changed?.Invoke(this, EventArgs.Empty);
            }
        }

        internal event EventHandler Changed;
    }
}
