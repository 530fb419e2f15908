/*
 * Edits the solution options (costs, rack and power figures, Data ONTAP version) in a property grid,
 * with the names, descriptions and categories the options carry. PropertyChanged is raised after
 * each edit, naming the property changed.
 */
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class SolutionOptionsEditPanel : UserControl
    {
        private readonly PropertyGrid grid = new PropertyGrid { Dock = DockStyle.Fill, ToolbarVisible = false, PropertySort = PropertySort.Categorized };

        public SolutionOptionsEditPanel()
        {
            grid.PropertyValueChanged += (s, e) => PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(e.ChangedItem.PropertyDescriptor?.Name));
            Controls.Add(grid);
        }

        public event PropertyChangedEventHandler PropertyChanged;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public SolutionOptions Options
        {
            get { return (SolutionOptions)grid.SelectedObject; }
            set { grid.SelectedObject = value; }
        }
    }
}
