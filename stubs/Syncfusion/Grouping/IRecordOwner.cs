// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): the grid behind a record (internal to the stand-in).
namespace Syncfusion.Grouping
{
    /// <summary>The grid that shows records and keeps their selection.</summary>
    internal interface IRecordOwner
    {
        void SetSelected(Record record, bool selected);
    }
}
