/*
 * Round-trip tests for the portability types. SerializableDictionary must come back from its own
 * text and must refuse a payload of another serialized type. A PortableModel written with WriteXml
 * and read into a new model must keep its rows, its parent relations, a channel map packed into a
 * string column, and object-valued columns such as snapshot details.
 */
using System;
using System.Collections;
using System.IO;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using GaldaLor.Synergy.Model.Portability;
using Xunit;

namespace Portability.Tests
{
    public class PortabilityTests
    {
        [Fact]
        public void SerializableDictionaryComesBackFromItsText()
        {
            var options = new SerializableDictionary { ["nfs.tcp.enable"] = "on", ["raid.timeout"] = "24" };

            // The string constructor parses what ToString produced, and the two dictionaries
            // compare equal by content.
            var copy = new SerializableDictionary(options.ToString());

            Assert.Equal(options, copy);
        }

        [Fact]
        public void SerializableDictionaryRefusesAnotherSerializedType()
        {
            var stream = new MemoryStream();
            // The input is a BinaryFormatter payload holding a Hashtable, encoded in base64. The
            // constructor must reject it with a SerializationException rather than accept a
            // different type.
            new BinaryFormatter().Serialize(stream, new Hashtable { ["a"] = "b" });

            Assert.Throws<SerializationException>(() => new SerializableDictionary(Convert.ToBase64String(stream.ToArray())));
        }

        [Fact]
        public void RowsAndRelationsSurviveWriteXmlAndReadXml()
        {
            // Builds a chain of rows: a system, two controllers, a stack, a shelf, and a drive.
            // Each child is linked through its parent-row properties before it is added to its
            // table.
            var model = new PortableModel();
            var system = model.StorageSystem.NewStorageSystemRow();
            system.ImportedModel = "FAS3240";
            system.IsImported = true;
            model.StorageSystem.AddStorageSystemRow(system);
            PortableModel.ControllerRow controller = null;
            // After the loop, controller holds the last row, filer-b, and that is the controller
            // the drive is given.
            foreach (var name in new[] { "filer-a", "filer-b" })
            {
                controller = model.Controller.NewControllerRow();
                controller.Name = name;
                controller.StorageSystemRow = system;
                model.Controller.AddControllerRow(controller);
            }
            var stack = model.Stack.NewStackRow();
            stack.StorageSystemRow = system;
            model.Stack.AddStackRow(stack);
            var shelf = model.Shelf.NewShelfRow();
            shelf.StorageSystemRow = system;
            shelf.StackRow = stack;
            // The channel map is stored as a CommaDelimitedDictionary's string form. Its value
            // contains a pipe, which must come back unchanged.
            shelf.ImportedChannel = new CommaDelimitedDictionary { ["1873500000"] = "0a|0c" }.ToString();
            model.Shelf.AddShelfRow(shelf);
            var drive = model.DiskDrive.NewDiskDriveRow();
            drive.StorageSystemRow = system;
            drive.ShelfRow = shelf;
            drive.ControllerRow = controller;
            drive.ImportedRightSizedCapacity_KiB = 278528000;
            model.DiskDrive.AddDiskDriveRow(drive);

            var writer = new StringWriter();
            // Writing to a string and reading into a new, empty model means the copy shares no
            // rows with the original.
            model.WriteXml(writer);
            var copy = new PortableModel();
            copy.ReadXml(new StringReader(writer.ToString()));

            var copiedSystem = copy.StorageSystem[0];
            Assert.Equal("FAS3240", copiedSystem.ImportedModel);
            Assert.Equal(2, copiedSystem.GetControllerRows().Length);
            // Walking from system to stack to shelf checks that the relations were rebuilt, and
            // Assert.Single also requires exactly one shelf.
            var copiedShelf = Assert.Single(copiedSystem.GetStackRows()[0].GetShelfRows());
            Assert.Equal("0a|0c", new CommaDelimitedDictionary(copiedShelf.ImportedChannel)["1873500000"]);
            var copiedDrive = Assert.Single(copiedShelf.GetDiskDriveRows());
            Assert.Equal("filer-b", copiedDrive.ControllerRow.Name);
            // Assert.Same requires the drive's parent to be the very row object found in the
            // copy's system table, not just an equal one.
            Assert.Same(copiedSystem, copiedDrive.StorageSystemRow);
            Assert.Equal(278528000m, copiedDrive.ImportedRightSizedCapacity_KiB);
        }

        [Fact]
        public void SnapShotInfoSurvivesTheModelXml()
        {
            var model = new PortableModel();
            var volume = model.Volume.NewVolumeRow();
            volume.Name = "vol1";
            // Both columns hold objects: an array of SnapShotInfo and a ConsumptionInformation.
            // Both must be written into the XML and rebuilt on read.
            volume.ImportedSnapShotsDetails = new[] { new SnapShotInfo { Month = "Mar", Day = 14, Time = "08:00", Name = "smvi_daily", SnapMirror = true } };
            volume.VolumeConsumptionInformation = new ConsumptionInformation { UsedByData = 1024, ClonesName = "vol2" };
            model.Volume.AddVolumeRow(volume);

            var writer = new StringWriter();
            model.WriteXml(writer);
            var copy = new PortableModel();
            copy.ReadXml(new StringReader(writer.ToString()));

            var snapShot = Assert.Single(copy.Volume[0].ImportedSnapShotsDetails);
            Assert.Equal("Mar", snapShot.Month);
            Assert.Equal(14, snapShot.Day);
            Assert.Equal("smvi_daily", snapShot.Name);
            Assert.True(snapShot.SnapMirror);
            // SnapVault was never set and must still read false after the round trip.
            Assert.False(snapShot.SnapVault);
            Assert.Equal(1024, copy.Volume[0].VolumeConsumptionInformation.UsedByData);
        }
    }
}
