/*
 * Reads the DF section into each known volume's provisioned size: the volume row's kilobytes
 * plus its snapshot row's (the snapshot reserve), in bytes. Volumes VOL-STATUS did not record are
 * passed over.
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesDF : ParsesAsupSections
    {
        public ParsesDF(AsupParser parser, string df)
            : base(parser, df)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            var match = Expressions.DF.LookForVolumeDetails.Match(line);
            if (!match.Success) return;

            var volume = FindVolume(match.Groups["vol"].Value);
            if (volume == null) return;

            long bytes = Convert.ToInt64(match.Groups["size"].Value) * 1024;
            volume.ProvisionedSize_Bytes = (volume.IsProvisionedSize_BytesNull() ? 0 : volume.ProvisionedSize_Bytes) + bytes;
        }
    }
}
