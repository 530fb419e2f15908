/*
 * Tests of the model support layer. The woven notifications on the model classes are checked
 * first, then model membership, which spreads through member properties and moves between models.
 * Further tests cover self-registered indexes, storage mementos, serialization of an index and a
 * converted collection. Each test builds its own models and objects, and Record captures the
 * property names raised by one object, in the order they arrive.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Binary;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ModelSupport;
using Xunit;

namespace CoreModel.Tests
{
    public class ModelSupportTests
    {
        /// <summary>
        /// The returned list stays live and grows with every later notice, so it must be made
        /// before the changes it is meant to see.
        /// </summary>
        private static List<string> Record(object source)
        {
            var names = new List<string>();
            ((INotifyPropertyChanged)source).PropertyChanged += (s, e) => names.Add(e.PropertyName);
            return names;
        }

        [Fact]
        public void Setters_notify_as_the_aspect_does()
        {
            var shelf = new Shelf();
            var drive = new Drive();
            var driveNames = Record(drive);
            var shelfNames = Record(shelf);

            // The expected list below shows both Size writes raising Size and then IsLarge, even
            // though the second write repeats 5. The repeated Shelf write raises nothing.
            drive.Size = 5;
            drive.Size = 5;
            drive.Note = "suppressed";
            drive.Shelf = shelf;
            drive.Shelf = shelf;
            shelf.Scratch = "excluded";
            shelf.Name = "A";

            // Note is suppressed and Scratch is excluded, so neither shows up. The shelf only
            // reports Name.
            Assert.Equal(new[] { "Size", "IsLarge", "Size", "IsLarge", "Shelf" }, driveNames);
            Assert.Equal(new[] { "Name" }, shelfNames);
        }

        [Fact]
        public void A_class_without_notification_gets_it_from_the_aspect()
        {
            // Input is set before Record subscribes, so those first notices are not captured.
            var doubler = new Doubler { Input = 4 };
            var names = Record(doubler);

            ((IHaveOnPropertyChangedMethod)doubler).OnPropertyChanged("Input");

            Assert.Equal(8, doubler.Result);
            // The constructor's handler subscribed before Record's. On the Input notice it runs
            // first, and its assignment to Result raises a nested Result notice. The list
            // therefore gets Result before Input, and Result is 4 * 2 = 8.
            Assert.Equal(new[] { "Result", "Input" }, names);
        }

        [Fact]
        public void Setting_a_member_property_spreads_model_membership()
        {
            var model = new SimpleModel(new SimpleStorageForModels());
            var shelf = new Shelf();
            model.Add(shelf);

            // This drive was never added, but it takes its model from the shelf it is given, which
            // is already in the model.
            var pulled = new Drive { Shelf = shelf };
            var pushed = new Drive { Shelf = new Shelf() };
            model.Add(pushed);

            Assert.Same(model, pulled.Model);
            Assert.Same(model, pushed.Shelf.Model);
            // The count of 4 is the shelf, the pulled drive, the pushed drive and the new shelf
            // that came in with it.
            Assert.Equal(4, model.Count());
        }

        [Fact]
        public void A_member_moves_to_another_model_and_one_outside_any_model_deletes()
        {
            var first = new SimpleModel(new SimpleStorageForModels());
            var second = new SimpleModel(new SimpleStorageForModels());
            var shelf = new Shelf { Model = first };

            // Assigning the second model moves the shelf out of the first, which is left empty.
            shelf.Model = second;
            // A drive that belongs to no model is deleted here, and the test expects no exception.
            new Drive().Delete();

            Assert.Same(second, shelf.Model);
            Assert.Equal(new object[] { shelf }, second);
            Assert.Empty(first);
        }

        [Fact]
        public void Declared_indexes_follow_property_changes_and_deletion()
        {
            var model = new SimpleModel(new SimpleStorageForModels());
            // No reference to the notifier is kept. The index assertions below only pass if
            // building it attaches it to the model.
            new NotifiesIndexOfChangesToObservableCollection(model, new MaintainsSelfRegisteredIndexes());
            var a = new Shelf { Model = model };
            var b = new Shelf { Model = model };
            // Drives reads a lazy field that stays null until DeclareIndexes runs. Here that has
            // happened by the time each shelf joined the model.
            Assert.Empty(a.Drives);
            Assert.Empty(b.Drives);
            var actions = new List<NotifyCollectionChangedAction>();
            a.Drives.CollectionChanged += (s, e) => actions.Add(e.Action);

            var drive = new Drive { Shelf = a };
            Assert.Equal(new[] { drive }, a.Drives);

            // Moving the drive removes it from a's index and adds it to b's. The recorded actions
            // on a are the earlier Add and this Remove.
            drive.Shelf = b;
            Assert.Empty(a.Drives);
            Assert.Equal(new[] { drive }, b.Drives);
            Assert.Equal("Add,Remove", string.Join(",", actions));

            drive.Delete();
            Assert.Empty(b.Drives);
            Assert.DoesNotContain(drive, model.GetAllOf<Drive>());
        }

        [Fact]
        public void Storage_reverts_to_a_memento_with_live_objects()
        {
            var storage = new SimpleStorageForModels();
            var model = new SimpleModel(storage);
            var drive = new Drive { Size = 7 };
            model.Add(drive);
            // The memento is taken while Size is 7. The later change to 9 happens after it.
            var memento = ((IssuesMementos)storage).IssueMemento();
            drive.Size = 9;

            ((IssuesMementos)storage).RevertFrom(memento);
            // Revert replaces objects, so the drive is fetched again by its identifier string.
            var restored = model.GetById<Drive>(drive.Identifier.ToString());
            var names = Record(restored);
            restored.Size = 8;

            Assert.NotSame(drive, restored);
            Assert.Equal(drive.GetHashCode(), restored.GetHashCode());
            // The restored object still raises Size and IsLarge, so the woven notification works
            // on reverted objects.
            Assert.Equal(new[] { "Size", "IsLarge" }, names);
        }

        [Fact]
        public void A_restored_member_joins_the_model_of_a_shelf_it_is_given()
        {
            var storage = new SimpleStorageForModels();
            var model = new SimpleModel(storage);
            var drive = new Drive();
            model.Add(drive);
            var memento = ((IssuesMementos)storage).IssueMemento();
            ((IssuesMementos)storage).RevertFrom(memento);
            var restored = model.GetById<Drive>(drive.Identifier.ToString());

            // Membership spreading still works on a reverted object: the shelf is in the model, so
            // the drive joins it.
            restored.Shelf = new Shelf { Model = model };

            Assert.Same(model, restored.Model);
        }

        [Fact]
        public void An_index_keeps_its_contents_and_criterion_through_serialization()
        {
            // The criterion accepts lengths above 1. After the round trip, "c" (length 1) is
            // rejected while "ab" is kept, which shows the criterion survived serialization.
            var index = new IndexOf<string>(s => s.Length > 1);
            index.Add("ab");
            var formatter = new BinaryFormatter();
            using (var stream = new MemoryStream())
            {
                formatter.Serialize(stream, index);
                stream.Position = 0;
                var copy = (IndexOf<string>)formatter.Deserialize(stream);
                copy.Add("c");

                Assert.Equal(new[] { "ab" }, copy);
            }
        }

        [Fact]
        public void Converted_collection_mirrors_its_source_and_refuses_edits()
        {
            var source = new ObservableCollection<string> { "a", "b" };
            var converted = new ConvertedObservableCollection<string, string>(source, s => s.ToUpper());

            // The source goes a,b then a,c,b then c,b, so the mirror reads C,B.
            source.Insert(1, "c");
            source.RemoveAt(0);

            Assert.Equal(new[] { "C", "B" }, converted);
            var refused = Assert.Throws<NotSupportedException>(() => converted.Add("D"));
            Assert.Equal("This collection is read-only to direct modification.", refused.Message);
        }
    }
}
