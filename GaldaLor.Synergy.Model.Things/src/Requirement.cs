/*
 * Holds one capacity requirement of a scenario: a type identifier, a rough size in TiB, notes,
 * application-specific options and a changed flag, each marked for change notification. Aspect
 * setup runs both in the constructor and before deserialization, because deserialization does not
 * run the constructor.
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
	public class Requirement : BelongsToScenario
	{
		/// <summary>
		/// Not serialized, so a deserialized requirement always starts with IsChanged false.
		/// </summary>
		[NonSerialized]
		private bool isChanged;

		[AutoNotifyPropertyChanged]
        public string RequirementTypeIdentifier { get; set; }

		[AutoNotifyPropertyChanged]
		public TiB RoughSize { get; set; }

		[AutoNotifyPropertyChanged]
		public string Notes { get; set; }
		
		[AutoNotifyPropertyChanged]
		public bool IsChanged
		{
			get { return isChanged; }
			set { isChanged = value; }
		}

		[AutoNotifyPropertyChanged]
		public OptionDictionary ApplicationSpecificRequirements { get; set; }

		public Requirement()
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
