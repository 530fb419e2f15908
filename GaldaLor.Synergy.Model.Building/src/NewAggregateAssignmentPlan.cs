/*
 * Builds a drive-by-drive layout for a new aggregate and then applies it. The constructor first
 * builds one plex template: an ordered list of RAID group number and role slots, with policy
 * spares at the end. It then takes enough drives from each pool and zips each pool's drives onto
 * that template, using the pool value as the plex number. CreatePlannedAggregateAndPolicySpares
 * later consumes the stored assignments. It marks the spare drives on the controller and wires the
 * remaining drives into new RAID groups of a new Aggregate.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.Model.Building
{
	public class NewAggregateAssignmentPlan : IEnumerable<NewAggregateAssignmentPlan.PlannedAssignment>
	{
		/// <summary>
		/// One drive's planned place: which plex, which RAID group within that plex, and which role
		/// string it will take.
		/// </summary>
		public class PlannedAssignment
		{
			public PlannedAssignment(Drive drive, int plexNumber, int raidGroupNumber, string role)
			{
				Drive = drive;
				PlexNumber = plexNumber;
				RaidGroupNumber = raidGroupNumber;
				Role = role;
			}

			public Drive Drive { get; private set; }
			public int PlexNumber { get; private set; }
			public int RaidGroupNumber { get; private set; }
			public string Role { get; private set; }
		}

		/// <summary>
		/// The template must be built before the assignment plan, because DetermineAssignmentPlan
		/// reads plexTemplate.
		/// </summary>
		public NewAggregateAssignmentPlan(IEnumerable<Drive> driveSource, Controller controller, RaidType raidType, int raidSize, int plexCount, int drivesPerPlex, int newSparesRequired, AggregateType aggrType)
		{
			this.controller = controller;
			this.raidType = raidType;
			this.raidSize = raidSize;
			this.plexCount = plexCount;
			this.drivesPerPlex = drivesPerPlex;
			this.newSparesRequired = newSparesRequired;
			this.aggrType = aggrType;

			plexTemplate = BuildPlexTemplate();

			assignments = DetermineAssignmentPlan(driveSource);
		}

		/// <summary>
		/// Pools are looked up as plex numbers 0 to plexCount-1, so each of those must appear as a
		/// Drive.Pool value. A missing one makes the dictionary indexer throw KeyNotFoundException.
		/// </summary>
		private List<PlannedAssignment> DetermineAssignmentPlan(IEnumerable<Drive> driveSource)
		{
			List<PlannedAssignment> assignments = new List<PlannedAssignment>();

			Dictionary<int, IEnumerable<Drive>> poolDrivesMap = TakeEnoughDrivesForEachPool(driveSource);

			foreach(int plexNumber in Enumerable.Range(0, plexCount))
			{
				IEnumerable<Drive> plexDrives = poolDrivesMap[plexNumber];
				assignments.AddRange(GetPlexAssignments(plexTemplate, plexNumber, plexDrives));
			}
			
			return assignments;
		}

		/// <summary>
		/// Zip pairs drives and slots in order and stops at the shorter sequence. If a pool has too
		/// few drives, the trailing slots are left unfilled, and the spare slots go first.
		/// </summary>
		private static IEnumerable<PlannedAssignment> GetPlexAssignments(IEnumerable<Tuple<int, string>> plexMap, int plexNumber, IEnumerable<Drive> driveSource)
		{
			return
				driveSource.Zip(
					plexMap,
					(drive, raidGroupNumberAndRole) => new PlannedAssignment(drive, plexNumber, raidGroupNumberAndRole.Item1, raidGroupNumberAndRole.Item2));
		}

		/// <summary>
		/// Each pool keeps only its first drivesPerPlex + newSparesRequired drives in source order,
		/// which is exactly the template length. ToList freezes the selection.
		/// </summary>
		private Dictionary<int, IEnumerable<Drive>> TakeEnoughDrivesForEachPool(IEnumerable<Drive> driveSource)
		{
			return
				driveSource
					.GroupBy(d => d.Pool)
					.ToDictionary(
						group => group.Key,
						group => (IEnumerable<Drive>)group.Take(drivesPerPlex + newSparesRequired).ToList());
		}

		/// <summary>
		/// Evens out RAID group sizes when drivesPerPlex is not a multiple of the RAID size.
		/// Example: drivesPerPlex 23 and raidSize 16 give remainder 7, a deficiency of 9 and 2
		/// groups. The while loop shrinks the size to 12 and leaves a deficiency of 1. Group 0 then
		/// gets 11 drives and group 1 gets 12, which makes 23.
		/// </summary>
		private List<Tuple<int, string>> BuildPlexTemplate()
		{
			int actualRaidSize = Math.Min(drivesPerPlex, raidSize);
			// The role map is built at the unshrunk size, so it is always long enough for the Take
			// calls below.
			List<string> raidGroupRoleMap = GetRaidGroupRoleMap(raidType, actualRaidSize);
			List<Tuple<int, string>> plexRaidConfig = new List<Tuple<int, string>>();

			int drivesPerPlexRemainder = drivesPerPlex % actualRaidSize;
			int driveDeficiency = drivesPerPlexRemainder == 0 ? 0 : actualRaidSize - drivesPerPlex % actualRaidSize;

			if(driveDeficiency > 0 && raidSize == raidType.GetParityCountPerGroup() + 1)
			{
				//  It is too hard to deal with this.
				throw new InvalidOperationException("Cannot adapt for deficiencies if RAID size is only one greater than the parity count");
			}

			// This is the number of RAID groups the plex needs. Each step of the following loop
			// removes one drive from every group.
			int raidGroupsThatNeedDeficiencyAdaptation = (int)Math.Ceiling(drivesPerPlex / (decimal) actualRaidSize);
			while(driveDeficiency >= raidGroupsThatNeedDeficiencyAdaptation)
			{
				driveDeficiency -= raidGroupsThatNeedDeficiencyAdaptation;
				actualRaidSize--;
			}

			int drivesRemainingNeedingAssignment = drivesPerPlex;
			int raidGroupNumber = 0;
			// The loop ends once every data drive has a slot. Groups with a number below the
			// leftover deficiency are one drive smaller.
			while(drivesRemainingNeedingAssignment > plexRaidConfig.Count)
			{
				int deficiencyAdaptation = raidGroupNumber < driveDeficiency ? 1 : 0;
				int sizeOfThisRaidGroup = actualRaidSize - deficiencyAdaptation;

				var raidGroup = raidGroupRoleMap.Take(sizeOfThisRaidGroup).ToList();
				plexRaidConfig.AddRange(
					raidGroup.Select(
						role => new Tuple<int, string>(raidGroupNumber, role)));

				raidGroupNumber++;
			}

			// Spare slots come after all data slots and carry RAID group 0 as a placeholder. They
			// are separated out by role, not by group.
			for(int i = 0; i < newSparesRequired; ++i)
			{
				plexRaidConfig.Add(new Tuple<int, string>(0, "policyspare"));
			}
			
			return plexRaidConfig;
		}

		/// <summary>
		/// The raid type's leading roles come first, and the rest of the group is padded with
		/// "data".
		/// </summary>
		private List<string> GetRaidGroupRoleMap(RaidType raidType, int raidSize)
		{
			List<string> roles = raidType.GetRolesForFirstDrivesOfNewRaidGroup().ToList();

			roles.AddRange(Enumerable.Repeat("data", raidSize - roles.Count));

			return roles;
		}

		/// <summary>
		/// Spares are marked first. Both Where queries are lazy and are evaluated against the
		/// stored assignments.
		/// </summary>
		public Aggregate CreatePlannedAggregateAndPolicySpares(string name)
		{
			var spareAssignments = assignments.Where(a => a.Role == "policyspare");
			var dataAssignments = assignments.Where(a => a.Role != "policyspare");
			spareAssignments.ToList().ForEach(MakePolicySpareAssignment);

			return CreatePlannedAggregate(name, dataAssignments);
		}

		private void MakePolicySpareAssignment(PlannedAssignment assignment)
		{
			assignment.Drive.OwningController = this.controller;
			assignment.Drive.Role = assignment.Role;
		}

		private Aggregate CreatePlannedAggregate(string name, IEnumerable<PlannedAssignment> assignments)
		{
			Aggregate aggr = new Aggregate
			{
				Controller = this.controller,
				Name = name,
				RaidSize = raidSize,
				RAIDType = raidType,
				AggrType = aggrType
			};

			Dictionary<int, RaidGroup[]> raidGroupsByPlexNumber = new Dictionary<int, RaidGroup[]>();

			List<int> plexNumbers =
				assignments
					.GroupBy(a => a.PlexNumber)
					.Select(g => g.Key)
					.ToList();

			foreach(int plexNumber in plexNumbers)
			{
				// Every plex gets as many groups as the highest data assignment group number across
				// all plexes plus one.
				RaidGroup[] raidGroups =
					Enumerable
						.Range(0, assignments.Max(a => a.RaidGroupNumber) + 1)
						.Select(raidGroupNumber => new RaidGroup
							{
								Aggregate = aggr,
								PlexNumber = plexNumber,
								RaidGroupNumber = raidGroupNumber
							})
						.ToArray();

				raidGroupsByPlexNumber[plexNumber] = raidGroups;
			}

			assignments
				.ToList()
				.ForEach(assignment =>
					{
						assignment
							.Drive
							.AssignToRaidGroup(
								raidGroupsByPlexNumber[assignment.PlexNumber][assignment.RaidGroupNumber],
								assignment.Role);
					});

			// The requested raidSize is overwritten with the drive count of the largest RAID group
			// across all plexes after assignment.
			aggr.RaidSize = raidGroupsByPlexNumber
				.Values
				.SelectMany(seq => seq)
				.OrderByDescending(r => r.Drives.Count)
				.First().Drives.Count;

			// The aggregate is flagged sync-mirrored only when exactly two distinct plex numbers
			// received data drives.
			if(plexNumbers.Count() == 2)
			{
				aggr.IsSyncMirrored = true;
			}
			return aggr;
		}
		private readonly Controller controller;
		private readonly RaidType raidType;
		private readonly int raidSize;
		private readonly int plexCount;
		private readonly int drivesPerPlex;
		private readonly int newSparesRequired;
		private readonly List<Tuple<int, string>> plexTemplate;
		private readonly List<PlannedAssignment> assignments;
		private readonly AggregateType aggrType;

		public IEnumerator<PlannedAssignment> GetEnumerator()
		{
			return assignments.GetEnumerator();
		}

		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
		{
			return ((System.Collections.IEnumerable)assignments).GetEnumerator();
		}
	}
}
