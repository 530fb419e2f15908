// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): a display element (caption or record) of a grouping grid.
namespace Syncfusion.Grouping
{
    public class Element
    {
        internal Element(DisplayElementKind kind, object parentGroup, int groupLevel)
        {
            Kind = kind;
            ParentGroup = parentGroup;
            GroupLevel = groupLevel;
        }

        public DisplayElementKind Kind { get; }

        /// <summary>The group the element belongs to (its caption's group for a caption).</summary>
        public object ParentGroup { get; }

        public int GroupLevel { get; }

        /// <summary>The record shown by this element, or null for a caption.</summary>
        public virtual Record GetRecord() => null;
    }
}
