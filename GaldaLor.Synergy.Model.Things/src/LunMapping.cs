/*
 * Links one Lun to one IGroup with an optional address, where the constructor's -1 stands for no
 * address. Delete clears both links on this mapping before it hands removal to the base class.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Logging.Aspects;

namespace GaldaLor.Synergy.Model.Things
{
	/// <summary>Associates a LUN with the list of clients that will access this LUN and what address to use for the 
    /// clients to access the LUN.</summary>
	[AutoNotifyPropertyChanged]
	[ElsatraModelLogging]
	[Serializable]
	public class LunMapping : BelongsToScenario
	{
		public LunMapping()
		{
			Address = -1;
		}

		/// <summary>The name of this mapping, by default the IGroup name follwed by the LUN name.</summary>
		[AutoNotifyPropertyChanged("LunMapping.Name")]
		public string Name { get; set; }

		/// <summary>They LUN to mapped to the IGroup.</summary>
		[AutoNotifyPropertyChanged("LunMapping.Lun")]
		public Lun Lun { get; set; }

		/// <summary>The mapped client or group of clients that will access the LUN.</summary>
		[AutoNotifyPropertyChanged("LunMapping.IGroup")]
		public IGroup IGroup { get; set; }

		/// <summary>The LUN address forr the IGroup.  -1 indicates no setting.</summary>
		[AutoNotifyPropertyChanged("LunMapping.Address")]
		public int Address { get; set; }

		/// <summary> Deletes the object from its parent collection. (Does not delink any
		/// references to the objects located in the child controllers; all links are
		/// forced from the child to this object, not from this object to children.) </summary>
		public override void Delete()
		{
			// Only this mapping's own references are cleared, and the Lun and IGroup objects are
			// left unchanged. base.Delete runs afterwards, so it sees a mapping whose two links
			// are already null.
			this.Lun = null;
			this.IGroup = null;
			base.Delete();
		}
	}
}
