// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): how the groups of a grouping grid show.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>CaptionText may name {Category} (the group's value) and {RecordCount}.</summary>
    public class GridGroupOptions
    {
        public string CaptionText { get; set; }
        public bool IsExpandedInitialValue { get; set; } = true;
        public bool ShowCaption { get; set; } = true;
        public bool ShowCaptionPlusMinus { get; set; } = true;
        public bool ShowCaptionSummaryCells { get; set; }
        public bool ShowGroupPreview { get; set; }
        public bool ShowAddNewRecordBeforeDetails { get; set; }
        public bool RepaintCaptionWhenItemsChanged { get; set; } = true;
        public string CaptionSummaryRow { get; set; }
        public bool ShowSummaries { get; set; } = true;
    }
}
