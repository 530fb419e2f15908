/*
 * Builds typed datasets from gzip-compressed XML snapshots stored as byte arrays in
 * SESDatabaseResources. This gives the database adapters' tables without a server connection. Each
 * method wraps one array in a MemoryStream, decompresses it through GZipStream and reads the XML
 * into a new empty dataset. Nothing is cached: every call decompresses and parses again and
 * returns a separate dataset.
 */
using System.Resources;
using System.IO;
using System.IO.Compression;
using GaldaLor.eSOW.Schema;
using System.Security.Cryptography;
using SESDatabaseResource;

namespace GaldaLor.eSOW.DataAccessComponent
{
    public static class ResourceLoader
    {
        /// <summary>
        /// Returns the same category, service, task, subtask and deliverable tables that the wbs
        /// adapters fill from views, but taken from the snapshot.
        /// </summary>
        public static wbs LoadWBSDataManagerBasics()
        {
            // Passing false makes the stream read-only over the resource array.
            MemoryStream ms = new MemoryStream(SESDatabaseResources.wbs, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                wbs result = new wbs();
                // IgnoreSchema keeps the compiled typed schema: any inline schema in the XML is
                // skipped, and data that matches no known table or column is dropped. A resource that
                // is not valid gzip fails here while decompressing.
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

        public static solutions LoadSolutionsDataManagerBasics()
        {
            MemoryStream ms = new MemoryStream(SESDatabaseResources.Solutions, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                solutions result = new solutions();
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

        public static zone LoadZoneDataManagerBasics()
        {
            MemoryStream ms = new MemoryStream(SESDatabaseResources.zone, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                zone result = new zone();
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

        public static SeedDataSet LoadSeedDataManagerBasics()
        {
            MemoryStream ms = new MemoryStream(SESDatabaseResources.seeddata, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                SeedDataSet result = new SeedDataSet();
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

        public static exclusions LoadExclusionDataManagerBasics()
        {
            MemoryStream ms = new MemoryStream(SESDatabaseResources.exclusion, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                exclusions result = new exclusions();
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

        public static assumptions LoadAssumptionDataManagerBasics()
        {
            MemoryStream ms = new MemoryStream(SESDatabaseResources.assumption, false);
            using (GZipStream decompressStream = new GZipStream(ms, CompressionMode.Decompress))
            {
                assumptions result = new assumptions();
                result.ReadXml(decompressStream, System.Data.XmlReadMode.IgnoreSchema);

                return result;
            }
        }

    }
}
