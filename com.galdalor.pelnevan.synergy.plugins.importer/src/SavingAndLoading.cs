/*
 * Builds a portfolio root node from one found report and loads saved search results back from such
 * a node. On building, the query, the chosen system and the report identifier go under the user
 * selections. The report's whole data set is compressed into a "results" child, and the report
 * (with its partner's, if any) is parsed into a portable model. Loading finds that same "results"
 * child and decompresses its bytes back into a search-results data set, so both sides must agree
 * on the node type and the compressed XML format.
 */
using System;

using com.galdalor.pelnevan.synergy.pluginAPI;

using Synergy.AsupFetch;
using GaldaLor.Synergy.Asup.Parsing;
using GaldaLor.Synergy.Asup.Parsing.SanityChecks;
using GaldaLor.Synergy.Asup.Wrangler;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using System.Windows.Forms;
using System.Data;
using System.IO;
using System.IO.Compression;
using GaldaLor.Synergy.Plugin.Interfaces;



namespace com.galdalor.pelnevan.synergy.plugins.importer
{
    /// <summary>
    /// Holds what loading returns; ParseMyPortfolioDataRootNode only fills SearchResults, so
    /// FilterOptions keeps its default value.
    /// </summary>
    public struct MyPortfolioLoadResults
    {
        public AsupSearchResults SearchResults;
        public AsupSectionFilterOptions FilterOptions;
    }

    public class SavingAndLoading
    {
        public static MyPortfolioDataRootNode BuildMyPortfolioDataRootNode(SynergyPlugin pluginDetails, AsupSearchResults.FoundAsupRow asupRow, AsupSectionFilterOptions filterOptions)
        {
            MyPortfolioNodeFactory nodeFactory = MyPortfolioNodeFactory.Instance;

            MyPortfolioDataRootNode dataRootNode = nodeFactory.createDataRootNode(pluginDetails);
            dataRootNode.Specifications.updateSpecs(pluginDetails, "AutoSupport", string.Empty);
            dataRootNode.ImageIndex = Convert.ToInt32(SynergyImages.MyPortfolioImage.AsupIcon);
            dataRootNode.SelectedImageIndex = dataRootNode.ImageIndex;

            AsupSearchResults.FoundSystemRow systemRow = asupRow.FoundSystemRow;
            AsupSearchResults.SearchQueryRow queryRow = systemRow.QueryRow;

            // Shown as the host name followed by the system ID in parentheses.
            string SelectedSystemIdentification = string.Format("{0} ({1})", systemRow.HostName, systemRow.SYSTEM_ID);

            MyPortfolioDataContainer UserSelections = dataRootNode.UserSelections;

            nodeFactory.createDataNode(UserSelections, "query", Convert.ToInt32(SynergyImages.MyPortfolioImage.BlankPage), "Query", queryRow.QueryString, queryRow.QueryString);
            nodeFactory.createDataNode(UserSelections, "system", Convert.ToInt32(SynergyImages.MyPortfolioImage.BlankPage), "Selected System", SelectedSystemIdentification, systemRow.SYSTEM_ID);
            nodeFactory.createDataNode(UserSelections, "asup", Convert.ToInt32(SynergyImages.MyPortfolioImage.BlankPage), "Selected Asup", asupRow.AsupIdentifier, asupRow.AsupIdentifier);

            AddAsupDetailToRootNode(asupRow, dataRootNode, nodeFactory);

            // One parser takes both the report and its partner's report, so the portable model
            // covers both controllers' data.
            AsupParser asupParser = new AsupParser();
            try
            {
                asupParser.Parse(asupRow.Contents);
                if( asupRow.PartnerAsup != null )
                {
                    asupParser.Parse(asupRow.PartnerAsup.Contents);
                }
                SanityChecksAsupParsingResults sanityChecks = new SanityChecksAsupParsingResults(asupParser);
                sanityChecks.Check();

                // The model is only set when parsing and the sanity checks both finish without an
                // exception.
                dataRootNode.Model = asupParser.PortableModel;
            }
            catch( ParsingFailureException pfe )
            {
                MessageBox.Show(pfe.Message, "Parsing failed");
            }
            catch( ParsingRefusalException pre )
            {
                MessageBox.Show(pre.Message, "Parsing refused");
            }
            catch( Exception e )
            {
                MessageBox.Show(e.Message, "Parsing crashed");
            }

            // The node is returned even when parsing failed, still holding the user selections and
            // the compressed results.
            return dataRootNode;
        }

        public static MyPortfolioLoadResults ParseMyPortfolioDataRootNode(MyPortfolioDataRootNode dataRootNode)
        {
            MyPortfolioLoadResults loadedResults = new MyPortfolioLoadResults();

            loadedResults.SearchResults = new AsupSearchResults();

            // Finds the child written by AddAsupDetailToRootNode and reads its bytes as
            // gzip-compressed XML.
            MyPortfolioNode myPortfolioNode = dataRootNode.Results.FindChildNodeByType("results", false);
            using( MemoryStream memoryStream = new MemoryStream(myPortfolioNode.ByteData) )
            using( GZipStream gZipStream = new GZipStream(memoryStream, CompressionMode.Decompress) )
            {
                loadedResults.SearchResults.ReadXml(gZipStream);
            }

            return loadedResults;
        }

        private static void AddAsupDetailToRootNode(AsupSearchResults.FoundAsupRow asupRow, MyPortfolioDataRootNode rootNode, MyPortfolioNodeFactory nodeFactory)
        {
            // The value shows the section count, for example "5 section(s)".
            MyPortfolioNode asupDetailNode = nodeFactory.createDataNode(rootNode.Results, "results", Convert.ToInt32(SynergyImages.MyPortfolioImage.BlankPage), "Results", string.Format("{0} section(s)", asupRow.GetAsupSectionRows().Length), string.Empty);
            // The whole data set that holds the row's table is stored, not just this row, so
            // loading gets back every table in it.
            asupDetailNode.ByteData = DataSetCompressor.SerializeAndCompress(asupRow.Table.DataSet);
        }
    }
}
