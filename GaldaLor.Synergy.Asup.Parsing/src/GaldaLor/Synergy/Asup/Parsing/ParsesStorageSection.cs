/*
 * Reads the shelf blocks of the STORAGE section: each block's channel, shelf id and serial number
 * place that SYSCONFIG-M shelf on the channel, with its drives (see ParsesAsupSections.PlaceShelf).
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesStorageSection : ParsesAsupSections
    {
        private string channel;
        private int shelfNumber;

        public ParsesStorageSection(AsupParser parser, string storage)
            : base(parser, storage)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            if (Expressions.Storage.ShelfNameLine.IsMatch(line))
            {
                channel = null;
                return;
            }

            var match = Expressions.Storage.ChannelLine.Match(line);
            if (match.Success)
            {
                channel = match.Groups["channel"].Value;
                return;
            }

            match = Expressions.Storage.ShelfIdLine.Match(line);
            if (match.Success)
            {
                shelfNumber = Convert.ToInt32(match.Groups["shelf"].Value);
                return;
            }

            match = Expressions.Storage.ShelfSerialLine.Match(line);
            if (match.Success && channel != null)
            {
                PlaceShelf(match.Groups["serial"].Value, channel, shelfNumber);
            }
        }
    }
}
