// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools.MultiColumnTreeView): a named style of a MultiColumnTreeView.
namespace Syncfusion.Windows.Forms.Tools.MultiColumnTreeView
{
    public class StyleNamePair
    {
        public StyleNamePair(string name, object style)
        {
            Name = name;
            Style = style;
        }

        public string Name { get; }

        public object Style { get; }
    }
}
