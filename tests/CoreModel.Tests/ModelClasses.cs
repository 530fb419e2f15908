/*
 * Model classes in the style of GaldaLor.Synergy.Model.Things, woven by AspectWeaving.props as that assembly is.
 */
using System;
using System.ComponentModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace CoreModel.Tests
{
    [Serializable, AutoNotifyPropertyChanged(AttributeExclusions = new[] { "Scratch" })]
    public class Shelf : BelongsToModel, IWantToRegisterIndexes
    {
        // Null until DeclareIndexes runs, including after deserialization since the field is not
        // serialized, so reading Drives before then throws NullReferenceException.
        [NonSerialized] private Lazy<INotifiableCollection<Drive>> drives;

        public string Name { get; set; }
        public string Scratch { get; set; }
        public INotifiableCollection<Drive> Drives { get { return drives.Value; } }

        public void DeclareIndexes(IHandleIndexRegistrations registry)
        {
            // The index collects the drives whose Shelf property refers to this shelf.
            drives = registry.DeclareIndex<Drive>(this, drive => drive.Shelf == this);
        }
    }

    [Serializable, AutoNotifyPropertyChanged]
    public class Drive : BelongsToModel
    {
        /// <summary>
        /// IsLarge has no setter, so its change is tied to Size here.
        /// </summary>
        [AlsoNotifyForDerivedProperties("IsLarge")]
        public int Size { get; set; }
        /// <summary>
        /// Strictly greater: a Size of 100 gives false, and 101 gives true.
        /// </summary>
        public bool IsLarge { get { return Size > 100; } }
        public Shelf Shelf { get; set; }
        [SuppressAutoNotification]
        public string Note { get; set; }
    }

    /// <summary>Like the spare calculators: no INotifyPropertyChanged of its own, listens to itself.</summary>
    [AutoNotifyPropertyChanged]
    public class Doubler
    {
        /// <summary>
        /// Skipping "Result" keeps the Result assignment from re-entering this handler; for
        /// example, setting Input to 5 makes Result 10. The cast fails at runtime unless the woven
        /// class implements INotifyPropertyChanged.
        /// </summary>
        public Doubler()
        {
            ((INotifyPropertyChanged)this).PropertyChanged += (s, e) => { if (e.PropertyName != "Result") Result = Input * 2; };
        }

        public int Input { get; set; }
        public int Result { get; private set; }
    }

    [AutoNotifyPropertyChanged]
    public class SaveViewModel
    {
        public bool CanSave { get; set; }
    }
}
