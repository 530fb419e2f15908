// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): an entry of a grid's selected records.
namespace Syncfusion.Grouping
{
    public class SelectedRecord
    {
        internal SelectedRecord(Record record)
        {
            Record = record;
        }

        public Record Record { get; }
    }
}
