/*
 * Works out how many qualifying spare drives a system should carry from its drive count, RAID
 * group count, spares level and entry-level flag, and keeps the answer in
 * QualifyingSparesRequired. The class listens to its own property-changed notifications, so
 * setting any input recalculates the result straight away. Callers just set the inputs and read
 * the result; there is no separate compute call.
 */
#pragma warning disable 1591

namespace GaldaLor.Synergy.CommonMath.Spares
{
	using System;

	using GaldaLor.Synergy.Core.Aspects;

	/// <summary>
	/// This class provide the logic for determining the number of qualifying spare drives
	/// recommended to be contained in a ESeries system.  
	/// It's source is TR 3838.
	/// </summary>
	[AutoNotifyPropertyChanged]
	public class TR3838SpareCountCalculator : ICalculateSpareDriveRequirements
	{
		public TR3838SpareCountCalculator()
		{
			this.DriveCount = 0;
			this.RaidGroupCount = 0;
			this.SparesLevel = SparesLevel.Balanced;
			this.IsQualifiedEntryLevelSystem = false;
			((System.ComponentModel.INotifyPropertyChanged)(object)this).PropertyChanged += this.My_PropertyChanged;
			// Needed because the defaults above are assigned before the subscription and so raise
			// no recalculation; with DriveCount 0 the result starts at 0.
			Recalculate();
		}

		public int QualifyingSparesRequired { get; private set; }

		public int DriveCount { get; set; }

		[System.ComponentModel.DefaultValue(SparesLevel.Balanced)]
		public SparesLevel SparesLevel { get; set; }

		[System.ComponentModel.DefaultValue(false)]
		public bool IsQualifiedEntryLevelSystem { get; set; }

		[System.ComponentModel.DefaultValue(0)]
		public int RaidGroupCount { get; set; }

		private int SparesRequiredForBigSystem
		{
			get
			{
				switch (this.SparesLevel)
				{
					case Spares.SparesLevel.Minimum:
						return 4;
					case Spares.SparesLevel.Balanced:
						return 6;
					case Spares.SparesLevel.Maximum:
						return 8;
					default:
						// Reached only when DriveCount is nonzero and SparesLevel is not one of
						// the three named values, so assigning such a level then throws from the
						// recalculation.
						throw new InvalidOperationException();
				}
			}
		}

		private int SparesRequiredForMediumSystem
		{
			get
			{
				switch (this.SparesLevel)
				{
					case Spares.SparesLevel.Minimum:
						return 2;
					case Spares.SparesLevel.Balanced:
						return 4;
					case Spares.SparesLevel.Maximum:
						return 6;
					default:
						throw new InvalidOperationException();
				}
			}
		}

		private int SparesRequiredForSmallSystem
		{
			get
			{
				switch (this.SparesLevel)
				{
					case Spares.SparesLevel.Minimum:
						return 2;
					case Spares.SparesLevel.Balanced:
						return 2;
					case Spares.SparesLevel.Maximum:
						return 4;
					default:
						throw new InvalidOperationException();
				}
			}
		}

		private int SparesRequiredForEntryLevelSystem
		{
			get
			{
				switch (this.SparesLevel)
				{
					case Spares.SparesLevel.Minimum:
						return 1;
					case Spares.SparesLevel.Balanced:
						return 2;
					case Spares.SparesLevel.Maximum:
						return 2;
					default:
						throw new InvalidOperationException();
				}
			}
		}

		private int SparesRequiredForSingleRaidGroup
		{
			get
			{
				return 2;
			}
		}

		private void Recalculate()
		{
			this.QualifyingSparesRequired = this.DetermineSparesRequirement();
		}

		/// <summary>
		/// Implementation of TR 3838 "3 SIMPLE SPARING RULES".
		/// </summary>
		private int DetermineSparesRequirement()
		{
			// Drive count is checked first, so entry-level status and RAID group count matter only
			// below 300 drives. For example, 500 drives at Balanced gives 4 even for an
			// entry-level system, while 200 non-entry drives in 0 or 1 RAID groups gives 2 at any
			// level.
			if (this.DriveCount == 0)
			{
				return 0;
			}

			if (this.DriveCount >= 1200)
			{
				return this.SparesRequiredForBigSystem;
			}

			if (this.DriveCount >= 300)
			{
				return this.SparesRequiredForMediumSystem;
			}

			if (this.IsQualifiedEntryLevelSystem)
			{
				return this.SparesRequiredForEntryLevelSystem;
			}

			if (this.RaidGroupCount < 2)
			{
				return this.SparesRequiredForSingleRaidGroup;
			}

			return this.SparesRequiredForSmallSystem;
		}

		private void My_PropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
		{
			// Skipping the result's own name stops the assignment inside Recalculate from starting
			// another recalculation.
			if (e.PropertyName != "QualifyingSparesRequired")
			{
				this.Recalculate();
			}
		}
	}
}
