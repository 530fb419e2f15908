// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): named node styles of a TreeViewAdv.
namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>Style settings for tree nodes; the stand-in tree draws plain nodes.</summary>
    public class TreeNodeAdvStyleInfo
    {
        public bool EnsureDefaultOptionedChild { get; set; }
        public bool ShowCheckBox { get; set; }
        public bool InteractiveCheckBox { get; set; }
    }

    public class StyleNamePair
    {
        public StyleNamePair(string name, TreeNodeAdvStyleInfo style)
        {
            Name = name;
            Style = style;
        }

        public string Name { get; }

        public TreeNodeAdvStyleInfo Style { get; }
    }
}
