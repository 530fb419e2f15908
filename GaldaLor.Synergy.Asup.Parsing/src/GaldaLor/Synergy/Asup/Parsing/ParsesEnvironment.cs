/*
 * Reads the shelf blocks of the ENVIRONMENT section: a block header names the channel and shelf
 * number, and the shelf's serial number then places that SYSCONFIG-M shelf on the channel, with
 * its drives (see ParsesAsupSections.PlaceShelf).
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesEnvironment : ParsesAsupSections
    {
        private string channel;
        private int shelfNumber;

        public ParsesEnvironment(AsupParser parser, string environment)
            : base(parser, environment)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            var header = Expressions.EnvironmentSection.NewShelfBlockHeader.Match(line);
            if (header.Success)
            {
                channel = header.Groups["channel"].Value;
                shelfNumber = Convert.ToInt32(header.Groups["shelf"].Value);
                return;
            }

            var serial = Expressions.EnvironmentSection.ShelfSerialNumberInBlockHeader.Match(line);
            if (serial.Success && channel != null)
            {
                PlaceShelf(serial.Groups["serial"].Value, channel, shelfNumber);
                channel = null;
            }
        }
    }
}
