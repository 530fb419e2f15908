/*
 * What a repository search found, as a typed DataSet: each query (SearchQuery), the storage
 * systems it found (FoundSystem, by SYSTEM_ID), their ASUPs in the repository (FoundAsup, by
 * AsupIdentifier, each with the URL of its web folder and the identifier of its partner
 * controller's ASUP), and the sections loaded from an ASUP (AsupSection: Section and Contents).
 * Tables and rows are named as the typed DataSet generator names them; rows reach their parents
 * and children through the named relations below.
 */
using System;
using System.Data;
using GaldaLor.Synergy.Asup.Parsing;
using GaldaLor.Synergy.Data;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    [Serializable]
    public class AsupSearchResults : DataSet
    {
        public AsupSearchResults()
        {
            DataSetName = "AsupSearchResults";
            Tables.AddRange(new DataTable[] { new SearchQueryDataTable(), new FoundSystemDataTable(), new FoundAsupDataTable(), new AsupSectionDataTable() });
            Relations.Add("FK_SearchQuery_FoundSystem", SearchQuery.Columns["QueryString"], FoundSystem.Columns["QueryString"]);
            Relations.Add("FK_FoundSystem_FoundAsup", FoundSystem.Columns["SYSTEM_ID"], FoundAsup.Columns["SYSTEM_ID"]);
            Relations.Add("FK_FoundAsup_AsupSection", FoundAsup.Columns["AsupIdentifier"], AsupSection.Columns["AsupIdentifier"]);
        }

        public SearchQueryDataTable SearchQuery => (SearchQueryDataTable)Tables["SearchQuery"];
        public FoundSystemDataTable FoundSystem => (FoundSystemDataTable)Tables["FoundSystem"];
        public FoundAsupDataTable FoundAsup => (FoundAsupDataTable)Tables["FoundAsup"];
        public AsupSectionDataTable AsupSection => (AsupSectionDataTable)Tables["AsupSection"];

        /// <summary>
        /// Adds the other results' rows; a row whose key is here already is updated, not repeated.
        /// </summary>
        public void ImportOtherResultsWithoutDuplication(AsupSearchResults otherResults)
        {
            Merge(otherResults);
        }

        public class SearchQueryDataTable : CatalogueTable<SearchQueryRow>
        {
            public SearchQueryDataTable() : base("SearchQuery", "QueryString") { }
        }

        public class SearchQueryRow : CatalogueRow
        {
            internal SearchQueryRow(DataRowBuilder builder) : base(builder) { }
            public string QueryString => Get<string>("QueryString");
        }

        public class FoundSystemDataTable : CatalogueTable<FoundSystemRow>
        {
            public FoundSystemDataTable() : base("FoundSystem", "SYSTEM_ID QueryString HostName SerialNumber Domain SYS_ID TopDomain") { }
            public FoundSystemRow FindBySYSTEM_ID(string systemId) => (FoundSystemRow)Rows.Find(systemId);
        }

        public class FoundSystemRow : CatalogueRow
        {
            internal FoundSystemRow(DataRowBuilder builder) : base(builder) { }
            public string SYSTEM_ID => Get<string>("SYSTEM_ID");
            public string HostName => Get<string>("HostName");
            public string SerialNumber => Get<string>("SerialNumber");
            public SearchQueryRow QueryRow => Parent<SearchQueryRow>("FK_SearchQuery_FoundSystem");
            public FoundAsupRow[] GetFoundAsupRows() => Children<FoundAsupRow>("FK_FoundSystem_FoundAsup");
        }

        public class FoundAsupDataTable : CatalogueTable<FoundAsupRow>
        {
            public FoundAsupDataTable() : base("FoundAsup", "AsupIdentifier SYSTEM_ID AsupFetchUrl Subject Date:DateTime PartnerAsupIdentifier") { }
            public FoundAsupRow FindByAsupIdentifier(string asupIdentifier) => (FoundAsupRow)Rows.Find(asupIdentifier);
        }

        public class FoundAsupRow : CatalogueRow
        {
            internal FoundAsupRow(DataRowBuilder builder) : base(builder) { }
            public string AsupIdentifier => Get<string>("AsupIdentifier");
            public string AsupFetchUrl => Get<string>("AsupFetchUrl");
            public string Subject => Get<string>("Subject");
            public DateTime Date => Get<DateTime>("Date");

            /// <summary>Null for an ASUP found only as another's partner.</summary>
            public FoundSystemRow FoundSystemRow => Parent<FoundSystemRow>("FK_FoundSystem_FoundAsup");

            /// <summary>The partner controller's ASUP, when it is among the results.</summary>
            public FoundAsupRow PartnerAsup => IsNull("PartnerAsupIdentifier") ? null : ((FoundAsupDataTable)Table).FindByAsupIdentifier((string)this["PartnerAsupIdentifier"]);

            public AsupSectionRow[] GetAsupSectionRows() => Children<AsupSectionRow>("FK_FoundAsup_AsupSection");

            /// <summary>The loaded sections, ready for the parser.</summary>
            public AsupContents Contents
            {
                get
                {
                    var contents = new AsupContents(AsupIdentifier);
                    foreach (var section in GetAsupSectionRows())
                        contents.SectionContents[section.Section] = section.Contents;
                    return contents;
                }
            }
        }

        public class AsupSectionDataTable : CatalogueTable<AsupSectionRow>
        {
            public AsupSectionDataTable() : base("AsupSection", "AsupIdentifier Section Contents")
            {
                PrimaryKey = new[] { Columns["AsupIdentifier"], Columns["Section"] };
            }
        }

        public class AsupSectionRow : CatalogueRow
        {
            internal AsupSectionRow(DataRowBuilder builder) : base(builder) { }
            public string Section => Get<string>("Section");
            public string Contents => IsNull("Contents") ? null : (string)this["Contents"];
        }
    }
}
