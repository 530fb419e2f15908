/*
 * Packs a data set into bytes for a My Portfolio node: its XML (data only, the reading data set
 * brings the schema) through GZip, as SavingAndLoading.ParseMyPortfolioDataRootNode reads it back.
 */
using System.Data;
using System.IO;
using System.IO.Compression;

namespace com.galdalor.pelnevan.synergy.plugins.importer
{
    public static class DataSetCompressor
    {
        public static byte[] SerializeAndCompress(DataSet dataSet)
        {
            using (var memoryStream = new MemoryStream())
            {
                using (var gZipStream = new GZipStream(memoryStream, CompressionMode.Compress))
                {
                    dataSet.WriteXml(gZipStream);
                }
                return memoryStream.ToArray();
            }
        }
    }
}
