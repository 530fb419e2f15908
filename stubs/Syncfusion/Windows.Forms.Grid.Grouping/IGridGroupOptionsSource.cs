// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): an element that has group options.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public interface IGridGroupOptionsSource
    {
        GridGroupOptions GroupOptions { get; }
    }
}
