/*
 * Reads per-volume snapshot reserve lines and records each percentage on the sending controller's
 * Volume row, creating that row when the volume is not yet known. Each matching line sets the
 * volName and volSnapReservePct fields. InsertVolumeRowIfNotExist then looks the volume up by
 * controller and name and writes the reserve.
 */
using System;
using System.Text.RegularExpressions;
using System.Linq;
using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSnapReserve : ParsesAsupSections
    {
        //--- Fields

        private string volName;
        /// <summary>
        /// Not reset between lines: a line with an empty reserve capture reuses the previous line's
        /// percentage, or 0 before any.
        /// </summary>
        private int volSnapReservePct;

        //--- Constructor

        public ParsesSnapReserve(AsupParser parser, string snapReserve)
            : base(parser, snapReserve)
        {
            NextLineHandler = HandleAllLines;
        }

        //--- Private functions

        private void HandleAllLines(string line)
        {
            if(line == null) return;
            ExtractInfo(line);
        }

        private void ExtractInfo(string line)
        {
            Match match = Expressions.SnapReserve.LookForVolumeDetails.Match(line);

            if(!match.Success)
                return;

            volName = match.Groups["vol"].Value;
            if(IsTraditional(volName))
                return;
            string snapReserve = match.Groups["snapreserve"].Value;

            if(!string.IsNullOrEmpty(snapReserve))
                volSnapReservePct = Convert.ToInt32(snapReserve);

            InsertVolumeRowIfNotExist();
        }

        /// <summary>
        /// This method will attempt to get the exsiting volume owned by the controller
        /// If the volume exsits it will return it otherwise it will return null
        /// </summary>
        private VolumeRow FindExistingVolumeOwnedByOurController(string volumeName)
        {
            // Rows with a null ControllerId are excluded first, since reading that column would
            // throw.
            return (from vr in PortableModel.Volume.Cast<VolumeRow>()
                             where !vr.IsControllerIdNull() && vr.ControllerId == SendingController.ControllerId
                             select vr)
                            .Where(vr => vr.Name.Equals(volumeName))
                            .FirstOrDefault();
		}

		private void InsertVolumeRowIfNotExist()
		{
			// A blank volume capture means no row is touched.
			if (volName.Trim() != string.Empty)
			{
				VolumeRow volumeRow = FindExistingVolumeOwnedByOurController(volName);

				if (volumeRow == null)
				{
					volumeRow = PortableModel.Volume.NewVolumeRow();
					volumeRow.Name = volName;
					volumeRow.ControllerId = SendingController.ControllerId;
					PortableModel.Volume.AddVolumeRow(volumeRow);
				}

				// Written on every match, so the last line for a volume decides its reserve.
				volumeRow.SnapReserve_Pct = volSnapReservePct;
			}
		}
    }
}
