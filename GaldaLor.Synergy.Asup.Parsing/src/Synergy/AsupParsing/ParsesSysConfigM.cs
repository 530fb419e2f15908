/*
 * Builds controller, disk, shelf and shelf-module rows from the hardware inventory section by
 * switching NextLineHandler between phases. FirstLineHandler seeds three serial caches from the
 * model, then handles its line as part of the system phase. LookForSystemDefinitions gathers
 * serial and model until the System ID entry creates the controller. From then on
 * LookForShelfAndDiskDefinitions records disks and opens shelf blocks. ContinueShelfDefinitions
 * adds modules to currentShelf until the block ends and control goes back.
 */
using System.Collections.Generic;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Asup.Parsing.Expressions;
using DiskDriveRow = GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow;
using ShelfRow = GaldaLor.Synergy.Model.Portability.PortableModel.ShelfRow;
using ShelfModuleRow = GaldaLor.Synergy.Model.Portability.PortableModel.ShelfModuleRow;
using StorageSystemRow = GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow;
using ControllerRow = GaldaLor.Synergy.Model.Portability.PortableModel.ControllerRow;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSysConfigM : ParsesAsupSections
    {
        /// <summary>
        /// Seeded from existing rows by their stored serial; drives added by this parser are keyed
        /// by the raw column text.
        /// </summary>
        private Dictionary<string, DiskDriveRow> drivesBySerial;
        private Dictionary<string, ShelfRow> shelvesBySerial;
        private Dictionary<string, ShelfModuleRow> modulesBySerial;

        /// <summary>
        /// Both values are captured from earlier entries and consumed when System ID is seen, so
        /// only values listed before that entry reach the controller.
        /// </summary>
        private string controllerSerial;
        private string controllerModel;

        private StorageSystemRow system;
        private ControllerRow controller;
        /// <summary>
        /// The shelf that module lines attach to; set when a shelf block opens and cleared when it
        /// ends.
        /// </summary>
        private ShelfRow currentShelf;

        public ParsesSysConfigM(AsupParser parser, string sysConfigM) : base(parser, sysConfigM)
        {
            this.NextLineHandler = FirstLineHandler;
        }

        private void FirstLineHandler(string line)
        {
            InitializeDriveCache();
            InitializeShelfCache();
            InitializeShelfModuleCache();
            LookForSystemDefinitions(line);
        }

        /// <summary>
        /// Handler used after "No medium changers": every later line, including the final null, is
        /// ignored.
        /// </summary>
        private void SkipRemainder(string line)
        {
        }

        private void LookForSystemDefinitions(string line)
        {
            if (line == null)
            {
                return;
            }

            // This marker is checked only in the system phase, and once it is seen no disks or
            // shelves are read.
            if (line.StartsWith("No medium changers"))
            {
                NextLineHandler = SkipRemainder;
                return;
            }

            if (line.Length == 0 || line[0] != '!')
            {
                return;
            }

            // Splitting on '!' leaves an empty first entry: "!Model Name!M1!" gives "", "Model
            // Name", "M1", "", so the item is columns[1].
            string[] columns = SysConfigM.LineSplitter.Split(line);
            string itemID = columns[1];
            string serial = columns[2];

            switch (itemID)
            {
                case "System Serial Number":
                    // A repeated identity entry fails the section through the Messenger instead of
                    // overwriting the first.
                    if (controllerSerial != null)
                    {
                        throw Messenger.MakeFailureException(">1 System Serial Number entry in SYSCONFIG-M");
                    }
                    controllerSerial = serial;
                    break;
                case "Model Name":
                    if (controllerModel != null)
                    {
                        throw Messenger.MakeFailureException(">1 Model Name entry in SYSCONFIG-M");
                    }
                    controllerModel = serial;
                    break;
                case "System ID":
                    if (controller != null)
                    {
                        throw Messenger.MakeFailureException(">1 System ID entry in SYSCONFIG-M");
                    }
                    // Model and serial are whatever arrived before this entry and may still be
                    // null.
                    controller = PortableModel.AssertNewSystemFromImport(controllerModel, serial);
                    controller.ImportedSerialNumber = controllerSerial;
                    if (controller.Name == null)
                    {
                        controller.Name = string.Empty;
                    }
                    system = controller.StorageSystemRow;
                    // After this switch, identity entries are no longer examined.
                    NextLineHandler = LookForShelfAndDiskDefinitions;
                    break;
                default:
                    return;
            }
        }

        private void LookForShelfAndDiskDefinitions(string line)
        {
            if (line == null)
            {
                return;
            }

            if (line.Length == 0 || line[0] != '!')
            {
                return;
            }

            string[] columns = SysConfigM.LineSplitter.Split(line);
            // A disk serial that is already cached creates nothing and falls through to the shelf
            // matcher, which a disk entry does not satisfy.
            if (columns[1].Equals("Disk Serial Number") && !drivesBySerial.ContainsKey(columns[2]))
            {
                CreateDiskDriveRow(columns);
                return;
            }

            Match shelfIdentifierMatch = SysConfigM.ShelfIdentifierMatcher.Match(columns[1]); // shelf model
            if (shelfIdentifierMatch.Success)
            {
                // Shelf entries are read with serial, model and firmware columns, so the line must
                // split into at least five entries.
                StartShelfDefinitions(shelfIdentifierMatch, columns[2], columns[3], columns[4]);
            }
        }

        private void CreateDiskDriveRow(string[] columns)
        {
            // Both serial and model must be present; "!Disk Serial Number!Failed!!!" has an empty
            // model and yields no row.
            if (!(string.IsNullOrEmpty(columns[2]) || string.IsNullOrEmpty(columns[3]))) // No serial, no row
            {
                DiskDriveRow diskDriveRow = PortableModel.DiskDrive.NewDiskDriveRow();
                diskDriveRow.StorageSystemRow = system;
                // The stored serial is trimmed with its spaces removed, while the cache key is the
                // untouched column.
                diskDriveRow.ImportedSerialNumber = columns[2].Trim().Replace(" ", string.Empty);
                diskDriveRow.ImportedModelIdentifier = columns[3].Trim();
                PortableModel.DiskDrive.AddDiskDriveRow(diskDriveRow);
                drivesBySerial[columns[2]] = diskDriveRow;
            }
        }

        private void StartShelfDefinitions(Match shelfIdentifierMatch, string serial, string model, string firmware)
        {
            string shelfSerialNumber = serial.TrimEnd();
            // A serial that is already known reopens that shelf instead of creating another.
            if (!shelvesBySerial.ContainsKey(shelfSerialNumber))
            {
                ShelfRow shelfRow = PortableModel.Shelf.NewShelfRow();
                shelfRow.StorageSystemId = system.StorageSystemId;
                shelfRow.ImportedSerialNumber = shelfSerialNumber;
                shelfRow.ImportedModelIdentifier = shelfIdentifierMatch.Groups["shelf_model"].Value;
                shelfRow.SetShelfIdAndDriveSlotCountFromDM(PortableModel.DataManagerBasics);
                PortableModel.Shelf.AddShelfRow(shelfRow);
                shelvesBySerial.Add(shelfSerialNumber, shelfRow);
                currentShelf = shelfRow;
            }
            else
            {
                currentShelf = shelvesBySerial[shelfSerialNumber];
            }
            NextLineHandler = ContinueShelfDefinitions;
        }

        private void ContinueShelfDefinitions(string line)
        {
            // A null line, a line under two characters or a line with no '!' closes the block;
            // that line is consumed and not re-examined.
            if (line == null || line.Length < 2 || !line.Contains("!")) // End of shelf definition 
            {
                WrapShelfDefinition(true); // prepare for next disk OR next shelf (whatevs)
                return;
            }

            string[] columns = SysConfigM.LineSplitter.Split(line);

            Match shelfIdentifierMatch = SysConfigM.ShelfIdentifierMatcher.Match(columns[1]);
            // Any '!' line that isn't a shelf entry also closes the block, so a disk entry
            // directly after a shelf block creates no row.
            if (!shelfIdentifierMatch.Success)
            {
                WrapShelfDefinition(true);
                return;
            }

            string shelf_part = shelfIdentifierMatch.Groups["shelf_part"].Value;
            // A shelf entry without a part starts the next shelf. For example, after
            // "DS14-Mk2-FC-LRC" lines, a bare "DS14-Mk2-FC" line makes that line's shelf current.
            if (shelf_part.Length == 0) // No subsystem. End of thishelf. Prepare for next shelf
            {
                WrapShelfDefinition(false);
                StartShelfDefinitions(shelfIdentifierMatch, columns[2], columns[3], columns[4]);
                return;
            }

            // Only LRC, SCM and ESH parts become modules; "Pwr-Supply" entries are passed over,
            // and a module serial already cached is not added again.
            if (CanCreateShelfModuleRow(shelf_part))
            {
                if (!modulesBySerial.ContainsKey(columns[2]))
                {
                    CreateShelfModule(columns[2]);
                }
            }
        }

        private static bool CanCreateShelfModuleRow(string shelf_part)
        {
            return shelf_part.Equals("LRC") || shelf_part.Equals("SCM") || shelf_part.Equals("ESH");
        }

        private void CreateShelfModule(string serial)
        {
            ShelfModuleRow shelfModule = PortableModel.ShelfModule.NewShelfModuleRow();
            shelfModule.ShelfRow = currentShelf;
            shelfModule.ImportedSerialNumber = serial;
            PortableModel.ShelfModule.AddShelfModuleRow(shelfModule);
            modulesBySerial.Add(serial, shelfModule);
        }

        /// <summary>
        /// Clears currentShelf. With false, the caller stays in the shelf phase, which
        /// StartShelfDefinitions selects again anyway.
        /// </summary>
        private void WrapShelfDefinition(bool startLookingAgain)
        {
            if (currentShelf != null)
            {
                currentShelf = null;
            }
            if (startLookingAgain)
            {
                NextLineHandler = LookForShelfAndDiskDefinitions;
            }
        }

        /// <summary>
        /// Each cache is built once, on the first line, from all rows already in the model.
        /// </summary>
        private void InitializeDriveCache()
        {
            if (drivesBySerial == null)
            {
                drivesBySerial = new Dictionary<string, DiskDriveRow>();
                foreach (DiskDriveRow drive in PortableModel.DiskDrive)
                {
                    drivesBySerial[drive.ImportedSerialNumber] = drive;
                }
            }
        }

        private void InitializeShelfCache()
        {
            if (shelvesBySerial == null)
            {
                shelvesBySerial = new Dictionary<string, ShelfRow>();
                foreach (ShelfRow shelf in PortableModel.Shelf)
                {
                    shelvesBySerial[shelf.ImportedSerialNumber] = shelf;
                }
            }
        }

        private void InitializeShelfModuleCache()
        {
            if (modulesBySerial == null)
            {
                modulesBySerial = new Dictionary<string, ShelfModuleRow>();
                foreach (ShelfModuleRow modules in PortableModel.ShelfModule)
                {
                    modulesBySerial[modules.ImportedSerialNumber] = modules;
                }
            }
        }
    }
}
