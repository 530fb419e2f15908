// Stand-in for the ICreate.Controls library: a gap between the buttons of a ButtonBar.
using System.ComponentModel;
using System.Windows.Forms;

namespace ICreate.Controls.Bars
{
    [DesignTimeVisible(false)]
    public class ButtonBarSeparator : Component
    {
        private readonly Control gap = new Control { Width = 8 };
        private ButtonBar parent;

        public string Name { get; set; }
        public object Tag { get; set; }
        public int Index { get; set; }

        public ButtonBar Parent
        {
            get => parent;
            set
            {
                parent?.Controls.Remove(gap);
                parent = value;
                parent?.Place(gap, Index);
            }
        }
    }
}
