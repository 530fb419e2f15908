/*
 * Represents a shelf module that can be attached to a shelf, with a name and an imported serial
 * number, all marked for change notification. Deleting it first detaches it from its shelf, and
 * aspects are set up both at construction and before deserialization.
 */
using System;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Core.Aspects;
using PostSharp.Aspects;

namespace GaldaLor.Synergy.Model.Things
{
	[Serializable]
	public class ShelfModule : BelongsToScenario
	{
		// These members are serialized despite their lack of attributes.
		string name;
		Shelf shelf;
		string importedSerialNumber;

		[AutoNotifyPropertyChanged]
		public string Name
		{
			get { return name; }
			set { name = value; }
		}
		
		[AutoNotifyPropertyChanged]
		public Shelf Shelf
		{
			get { return shelf; }
			set { shelf = value; }
		}

		[AutoNotifyPropertyChanged]
		public string ImportedSerialNumber
		{
			get { return importedSerialNumber; }
			set { importedSerialNumber = value; }
		}

		public ShelfModule()
		{
			InitializeAspects();
			// Set after aspect setup so new modules start with an empty serial number rather than
			// null; deserialized modules keep their stored value because the constructor does not
			// run for them.
			this.ImportedSerialNumber = string.Empty;
		}

		public override void Delete ()
		{
			this.Shelf = null;
			base.Delete ();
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
