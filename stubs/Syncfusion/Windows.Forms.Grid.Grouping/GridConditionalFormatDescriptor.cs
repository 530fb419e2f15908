// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): a style for the records an expression matches.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>Expression is a DataColumn filter expression, for example "[isZeroLevel] LIKE 'true'".</summary>
    public class GridConditionalFormatDescriptor
    {
        public string Expression { get; set; }
        public GridAppearance Appearance { get; } = new GridAppearance();
    }
}
