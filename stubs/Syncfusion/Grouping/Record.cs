// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): a record of a grouping grid (one row of its data).
using System.Data;

namespace Syncfusion.Grouping
{
    public class Record : Element
    {
        private readonly IRecordOwner owner;

        internal Record(IRecordOwner owner, DataRow row, object parentGroup, int groupLevel) : base(DisplayElementKind.Record, parentGroup, groupLevel)
        {
            this.owner = owner;
            Row = row;
        }

        internal DataRow Row { get; }

        public override Record GetRecord() => this;

        /// <summary>The value of the record's field (column) name.</summary>
        public object GetValue(string name) => Row[name];

        public void SetSelected(bool selected) => owner.SetSelected(this, selected);
    }
}
