/*
 * Turns each directory-tree status line into volume and qtree rows owned by the sending
 * controller. ExtractInfo stores the matched volume, tree and style in fields that the insert
 * helpers then read, so those fields must be set before the helpers run. A line with an empty tree
 * name describes the volume itself and sets its security style. A line with a tree name makes sure
 * the volume exists and adds the qtree under it. Lines that don't match, and the final null, are
 * ignored.
 */
using System.Linq;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Asup.Parsing.Expressions;
using VolumeRow = GaldaLor.Synergy.Model.Portability.PortableModel.VolumeRow;
using QtreeRow = GaldaLor.Synergy.Model.Portability.PortableModel.QtreeRow;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParseQtreeStatus : ParsesAsupSections
    {
        private string volumeName;
        private string qtreeName;
        private string securityStyle;

        public ParseQtreeStatus(AsupParser parser, string qtreeStatus)
            : base(parser, qtreeStatus)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null)
            {
                return;
            }
            ExtractInfo(line);
        }
        private void ExtractInfo(string line)
        {
            Match match = QtreeStatus.LineSplitter.Match(line);
            if (!match.Success)
            {
                return;
            }
            volumeName = match.Groups["vol"].Value;
            qtreeName = match.Groups["tree"].Value;
            securityStyle = match.Groups["style"].Value;
            if (IsTraditional(volumeName))
                return;

            var volumeID = InsertVolumeRowIfNotExistAndReturnVolumeId();
            // A tree name made only of spaces neither sets the volume's style, which needs an
            // empty name, nor creates a qtree.
            if (qtreeName.Trim() != string.Empty)
                InsertQtreeRowAndReturnQtreeId(volumeID);
        }

        private VolumeRow FindExistingVolumeOwnedByOurController(string volumeName)
        {
            // Only volumes whose ControllerId equals the sending controller's are considered, so a
            // same-named volume belonging to another controller is never reused here.
            var volumeRow = PortableModel.Volume.Cast<VolumeRow>()
                .Where(VolumeIsFromOurController)
                .Where(vr => vr.Name.Equals(volumeName))
                .FirstOrDefault();
            return volumeRow;
        }

        private bool VolumeIsFromOurController(VolumeRow vr)
        {
            return !vr.IsControllerIdNull() && vr.ControllerId.Equals(SendingController.ControllerId);
        }

        private int InsertVolumeRowIfNotExistAndReturnVolumeId()
        {
            var volumeRow = FindExistingVolumeOwnedByOurController(volumeName);
            if (volumeRow == null)
            {
                volumeRow = PortableModel.Volume.NewVolumeRow();
                volumeRow.Name = volumeName;
                volumeRow.ControllerRow = SendingController;
                PortableModel.Volume.AddVolumeRow(volumeRow);
            }
            if (string.IsNullOrEmpty(qtreeName))
            {
                volumeRow.SecurityStyle = securityStyle;
            }
            return volumeRow.VolumeId;
        }

        private QtreeRow GetQtreeRow(int volumeId, string qtreeName)
        {
            return
                PortableModel.Qtree.Cast<QtreeRow>()
                    .FirstOrDefault(qr => qr.Name.Equals(qtreeName) && qr.VolumeId.Equals(volumeId));
        }

        private int InsertQtreeRowAndReturnQtreeId(int volumeId)
        {
            var qtreeRow = GetQtreeRow(volumeId, qtreeName);
            // An existing qtree is returned as it is; its security style is not updated from this
            // line.
            if (qtreeRow == null)
            {

                qtreeRow = PortableModel.Qtree.NewQtreeRow();
                qtreeRow.VolumeId = volumeId;
                qtreeRow.Name = qtreeName;
                qtreeRow.SecurityStyle = securityStyle;
                PortableModel.Qtree.AddQtreeRow(qtreeRow);
            }
            return qtreeRow.QtreeId;
        }
    }
}
