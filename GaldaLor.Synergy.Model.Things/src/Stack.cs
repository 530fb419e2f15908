/*
 * Models a shelf stack of a storage system whose connection type sets its capacity and drive-class
 * rule. Shelves come from an index of shelves whose Stack points here, so DeclareIndexes must run
 * before Shelves or the capacity checks are used.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Core.Aspects;
using PostSharp.Aspects;

namespace GaldaLor.Synergy.Model.Things
{
	[Serializable]
	public class Stack : BelongsToScenario, IWantToRegisterIndexes
	{
		private Lazy<INotifiableCollection<Shelf>> shelves;

		[AutoNotifyPropertyChanged]
		public ShelfConnectionType Type { get; set; }

		[AutoNotifyPropertyChanged]
		public StorageSystem StorageSystem { get; set; }

		public bool IsFull { get { return Shelves.Count >= MaxShelves; } }

		public int MaxShelves
		{
			get
			{
				switch (Type)
				{
					// SAS allows 10 shelves and FC 6; any other type throws, and so do IsFull
					// and CanTakeNewShelfWithDrivesOfClass through it.
					case ShelfConnectionType.SAS: return 10;
					case ShelfConnectionType.FC: return 6;
					default: throw new NotImplementedException("unknown shelf connection type");
				}
			}
		}



		public bool CanTakeNewShelfWithDrivesOfClass(DriveType driveClass)
		{
			switch (Type)
			{
				case ShelfConnectionType.SAS: return !IsFull;
				// An FC stack takes any class when empty, otherwise only the drive class of the
				// first shelf's first drive.
				case ShelfConnectionType.FC: return !IsFull && (this.Shelves.Count == 0 || ClassOfFirstDrive == driveClass);
				default: throw new NotImplementedException("unknown shelf connection type");
			}
		}

		public DriveType ClassOfFirstDrive
		{
			// Throws on an empty stack or when the first shelf has no drives.
			get { return this.Shelves.First().Drives.First().DriveClass; }
		}

		public INotifiableCollection<Shelf> Shelves { get { return shelves.Value; } }
		void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
		{
			shelves = registry.DeclareIndex<Shelf>(this, shelf => shelf.Stack == this);
		}
		
		public override void Delete()
		{
			this.StorageSystem = null;
			// Iterates a copy, since detaching each shelf changes the indexed collection.
			this.Shelves.ToList().ForEach(shelf => shelf.Stack = null);
			base.Delete();
		}

		public Stack()
		{
			InitializeAspects();
		}

		protected override void InitializeAspects()
		{
			base.InitializeAspects();
		}

		[System.Runtime.Serialization.OnDeserializing]
		public void OnDeserializing(System.Runtime.Serialization.StreamingContext streamingContext)
		{
			this.InitializeAspects();
		}
	}
}
