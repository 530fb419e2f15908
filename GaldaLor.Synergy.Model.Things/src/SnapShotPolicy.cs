/*
 * Holds a policy's default snapshot reserve as a Proportion, which is set to 0.02 on construction;
 * the base Policy adds storage-system scope and cloning, and the class attributes add change
 * notification and serialization.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Logging.Aspects;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.Model.Things
{
	/// <summary>Controls whether and how many snapshots should be taken and at what usage threshold.</summary>
	[AutoNotifyPropertyChanged]
	[ElsatraModelLogging(Mode = ElsatraModelLoggingMode.CopyAndPaste)]
	[Serializable]
	public class SnapShotPolicy : Policy
	{
		public SnapShotPolicy()
		{
			DefaultSnapReserve = (Proportion)0.02M;    // default 2%
		}

		/// <summary>The snapshot reserve applied by default.</summary>
		[AutoNotifyPropertyChanged("SnapShotPolicy.DefaultSnapReserve")]
		public Proportion DefaultSnapReserve { get; set; }
	}
}
