/*
 * The sectional details data set that SectionalManager reads from the file AppPath.xml names
 * (sectionalfilePath): the Version table, one row per release of a sectional, by sectional ID and
 * release status (ReleaseStatus: 0 old, 1 current).
 */
using System;
using System.Data;

namespace BRANOVEL.Schema
{
    public class SectionalDetails : DataSet
    {
        public SectionalDetails()
        {
            DataSetName = "SectionalDetails";
            Tables.Add(new VersionDataTable());
        }

        public VersionDataTable Version
        {
            get { return (VersionDataTable)Tables["Version"]; }
        }

        public class VersionDataTable : DataTable
        {
            public VersionDataTable() : base("Version")
            {
                Columns.Add("SectionalID", typeof(string));
                Columns.Add("ReleaseStatus", typeof(int));
            }

            protected override Type GetRowType()
            {
                return typeof(VersionRow);
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new VersionRow(builder);
            }
        }

        public class VersionRow : DataRow
        {
            internal VersionRow(DataRowBuilder builder) : base(builder)
            {
            }

            public string SectionalID
            {
                get { return (string)this["SectionalID"]; }
                set { this["SectionalID"] = value; }
            }

            public int ReleaseStatus
            {
                get { return (int)this["ReleaseStatus"]; }
                set { this["ReleaseStatus"] = value; }
            }
        }
    }
}
