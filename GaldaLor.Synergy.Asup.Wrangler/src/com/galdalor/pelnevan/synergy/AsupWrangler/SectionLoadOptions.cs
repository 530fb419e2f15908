/*
 * Bundles the report row to load with the inherited filter options and exposes the skip setting as
 * this namespace's own SectionSkipOptions enum.
 */
using System.Security;
using System.Security.Cryptography;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
	[System.Obsolete("Switch to AsupSectionFilterOptions.")]
	public class SectionLoadOptions : AsupSectionFilterOptions
	{
		/// <param name="asup"></param>
		public SectionLoadOptions(AsupSearchResults.FoundAsupRow asup)
		{
			Asup = asup;
		}

		public AsupSearchResults.FoundAsupRow Asup { get; private set; }
		
		public new SectionSkipOptions SkipOptions
		{
			get 
			{ 
				// Both directions convert through the integer value, so each member maps to the
				// member of the other enum that has the same number.
				int synergyValue = (int)base.SkipOptions;
				return (SectionSkipOptions)synergyValue;
			}
			
			set
			{
				int synergyValue = (int)value;
				base.SkipOptions = (Synergy.AsupFetch.SectionSkipOptions)synergyValue;
			}
		}

	}
}
