/*
 * Edits one use case's properties in a property grid, with the names, descriptions and categories
 * the use case carries; RefreshPropertyGrid shows them again after the options changed what can be
 * edited.
 */
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class UseCaseEditPanel : UserControl
    {
        private readonly PropertyGrid grid = new PropertyGrid { Dock = DockStyle.Fill, ToolbarVisible = false, PropertySort = PropertySort.Categorized };

        public UseCaseEditPanel()
        {
            Controls.Add(grid);
        }

        public IUseCase UseCase
        {
            get { return (IUseCase)grid.SelectedObject; }
            set { grid.SelectedObject = value; }
        }

        public void RefreshPropertyGrid()
        {
            grid.Refresh();
        }
    }
}
