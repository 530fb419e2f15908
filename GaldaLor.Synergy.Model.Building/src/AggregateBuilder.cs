/*
 * Builds aggregates for a storage system in a fixed order. FillWithAggregates can first give each
 * controller a RAID-DP root aggregate with three drives per plex. It then sets each controller's
 * policy spares to the spare calculator's count. After that it keeps picking the controller with
 * the fewest non-spare owned drives and plans the largest aggregate that its biggest group of
 * unowned matching drives allows. Plans are sized by AggregateLimitFinder, capped by the smallest
 * pool, and made smaller so that enough drives stay behind for new policy spares. The controller
 * and group chosen last are kept in fields, and the half-size retry reuses them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Spares;

namespace GaldaLor.Synergy.Model.Building
{
	public class AggregateBuilder
	{
		public AggregateBuilder(StorageSystem system)
		{
			this.system = system;
		}

		private readonly StorageSystem system;
		/// <summary>
		/// The controller chosen by the last least-loaded selection;
		/// MakeNewPlanWithHalfTheOriginalDrives relies on it still being set.
		/// </summary>
		private Controller currentController;
		/// <summary>
		/// The largest unowned group on currentController, or null when no unowned drives are left.
		/// </summary>
		private MatchedDriveGroup currentDriveGroup;
		/// <summary>
		/// Cache of DriveSpec per drive, created on first use. It is never cleared, so each drive's
		/// spec is worked out once per builder.
		/// </summary>
		private Dictionary<Drive, DriveSpec> driveSpecsByDrive;

		/// <summary>
		/// Gets the <see cref="StorageSystem"/> the <see cref="AggregateBuilder"/> is working with.
		/// </summary>
		public StorageSystem StorageSystem { get { return system; } }

		/// <summary>
		/// Gets all of the groups of one type of drive connected to <c>controller</c> that are <br/>
		/// currently unowned (spare or unassigned).  Groups are ordered by decreasing size.
		/// </summary>
		/// <param name="controller">
		/// The controller for which to obtain <see cref="MatchedDriveGroup"/>s.
		/// </param>
		/// <returns>
		/// A collection of <see cref="MatchedDriveGroup"/>s.
		/// </returns>
		public IEnumerable<MatchedDriveGroup> GetDriveGroupsForController(Controller controller)
		{
			// The result is lazy, so each enumeration reads the current unassigned and spare
			// drives. The drives come from the whole system, and the controller is only attached
			// to each group.
			return GetGroupsOfMatchedAvailableDrives(controller);
		}

		/// <summary>
		/// Gets all of the groups of one type of drive connected to any controller in the  <br/>
		/// system that are currently unowned (spare or unassigned).  The groups of each     <br/>
		/// controller are ordered from highest drive count to lowest.
		/// </summary>
		/// <returns>
		/// A collection of <see cref="MatchedDriveGroup"/>s.
		/// </returns>
		public IEnumerable<MatchedDriveGroup> GetDriveGroupsForSystem()
		{
			// Every controller receives the same system-wide drives grouped and tagged with
			// itself, so one drive can appear once per controller.
			return system.Controllers.SelectMany(controller => GetGroupsOfMatchedAvailableDrives(controller));
		}

		/// <summary>
		/// If <see cref="currentController"/> has a group of matching unowned drives, choose the <br/>
		/// largest one and return an assignment plan for it.  Otherwise return <c>null</c>.
		/// </summary>
		/// <returns></returns>
		private NewAggregateAssignmentPlan BuildNewBiggestAggregatePlanOnControllerWithLeastDrives()
		{
			// The controller must be chosen first, because the group is then looked up for that
			// controller.
			SetCurrentControllerToThatWithLeastAllocatedDrives();
			SetCurrentDriveGroupToLargestGroupOnCurrentController();

			return
				currentDriveGroup == null
				? null
				: BuildNewBiggestAggregatePlan(currentDriveGroup);
		}

		private void SetCurrentControllerToThatWithLeastAllocatedDrives()
		{
			// Drives whose role contains "spare" (both "spare" and "policyspare") are not counted.
			// OrderBy is stable, so on a tie the earliest controller in Controllers wins. First
			// throws if the system has no controllers.
			currentController =
				StorageSystem
					.Controllers
					.OrderBy(c => c.OwnedDrives.Where(d => !d.Role.Contains("spare")).Count())
					.First();
		}

		private void SetCurrentDriveGroupToLargestGroupOnCurrentController()
		{
			// FirstOrDefault gives null when there are no unassigned or spare drives, and the
			// caller stops on that.
			currentDriveGroup = GetDriveGroupsForController(currentController).OrderByDescending(group => group.Count).FirstOrDefault();
		}

		/// <summary>
		/// Fills the rest of <see cref="StorageSystem"/> with new <see cref="Aggregate"/>s
		/// </summary>
		/// 
		public void FillWithAggregates(bool needsDedicatedRootAggregates = true)
		{
			// Root aggregates are created before the snapshot below, so they count as pre-existing
			// and turn off the half-size retry.
			if (needsDedicatedRootAggregates)
			{
				EnsureControllersHaveRootAggregates();
			}

			// Spares are balanced before any data aggregate is planned, so the planning counts
			// later see the policy spares already owned.
			AssignOrUnassignPolicySparesToMeetPolicy();

			// Copied into a new list, so aggregates created in the loop do not change this count.
			var preExistingAggregates = new List<Aggregate>(StorageSystem.Controllers.SelectMany(c => c.Aggregates));
			var newAggregates = new List<Aggregate>();
			var halfSizeRetryDone = false;

			while (true)
			{
				// The loop ends only when this returns null and the retry condition does not hold.
				var newAssignments = BuildNewBiggestAggregatePlanOnControllerWithLeastDrives();

				if (newAssignments == null)
				{
					// Retry rule: if the only aggregate in an otherwise empty system is the first
					// one built here, it is deleted and rebuilt from half the drives, or at full size
					// when half the drives are too few. A flag records the retry, so the next null
					// result breaks the loop and the retry happens at most once.
					if (!halfSizeRetryDone && newAggregates.Count == 1 && preExistingAggregates.Count == 0)
					{
						halfSizeRetryDone = true;
						newAggregates.DeleteAll();
						newAggregates.Clear();

						newAssignments = MakeNewPlanWithHalfTheOriginalDrives(newAggregates)
							?? BuildNewBiggestAggregatePlanOnControllerWithLeastDrives();
						if (newAssignments == null)
							break;
					}
					else
						break;
				}

				// The name prefix goes to the controller's own naming method, not to the static
				// helper further down.
				var aggrName = currentController.GetNextUncontestedAggregateName("auto_aggr");
				var aggr = newAssignments.CreatePlannedAggregateAndPolicySpares(aggrName);
				newAggregates.Add(aggr);
			}
		}

		private NewAggregateAssignmentPlan MakeNewPlanWithHalfTheOriginalDrives(List<Aggregate> newAggregates)
		{
			SetCurrentDriveGroupToLargestGroupOnCurrentController();

			// Each pool keeps the same number of drives so that the plexes stay even. For example,
			// pools of 10 and 7 give 7 / 2 = 3 drives taken from each pool.
			var drivesByPool = currentDriveGroup.ToLookup(d => d.Pool);
			var halfSizeOfSmallestPool = drivesByPool.Select(g => g.Count()).Min() / 2;

			var drivesToUse =
				drivesByPool
				.SelectMany(p => p.Take(halfSizeOfSmallestPool));

			var matchingDrives = new MatchedDriveGroup(currentController, currentDriveGroup.DriveSpec, drivesToUse);
			return BuildNewBiggestAggregatePlan(matchingDrives);
		}

		/// <summary>
		/// true if the plan consumes all the remaining drives in the system, and that
		/// system is clustered.
		/// </summary>
		/// <param name="plan"></param>
		/// <returns></returns>
		private bool PlanConsumesAllDrivesInClusteredSystem(NewAggregateAssignmentPlan plan)
		{
			// The && short-circuits, so the platform model is only read when the plan's count
			// equals the system's total drive count.
			return plan.Count() == StorageSystem.AllDrives.Count
				&& StorageSystem.BoundPlatformIfKnown.PlatformModelRow.IsClustered == "yes";
		}

		/// <summary>
		/// Builds a plan to create a new <see cref="Aggregate"/> based on the given   <br/>
		/// <paramref name="group"/> of <see cref="Drive"/>s, a number of slices equal to   <br/>
		/// <paramref name="driveCount"/>/<paramref name="plexCount"/>, and a <see cref="RaidType"/> <br/>
		/// <paramref name="raidType"/>. Optionally, specify the number of new spares	 <br/>
		/// needed to be added per pool (<paramref name="newSparesRequired"/>) and the number <br/>
		/// of plexes (<paramref name="plexCount"/>, defaults to one).
		/// </summary>
		/// <param name="group"></param>
		/// <param name="raidType"></param>
		/// <param name="raidSize"></param>
		/// <param name="driveCount"></param>
		/// <param name="aggrType"></param>
		/// <param name="newSparesRequired"></param>
		/// <param name="plexCount"></param>
		/// <returns></returns>
		public NewAggregateAssignmentPlan BuildNewAggregatePlan(MatchedDriveGroup group, RaidType raidType, int raidSize, int driveCount, AggregateType aggrType, int newSparesRequired = 0, int plexCount = 1)
		{
			// The plan takes a per-plex drive count, and integer division drops any remainder. For
			// example, 7 drives and 2 plexes give 3 drives per plex.
			return new NewAggregateAssignmentPlan(group, group.Controller, raidType, raidSize, plexCount, driveCount / plexCount, newSparesRequired, aggrType);
		}

		/// <summary>
		/// Builds an assignment plan based on the given <see cref="MatchedDriveGroup"/>. It     <br/>
		/// makes the <see cref="Aggregate"/> as big as the platform limits and the smallest   <br/>
		/// pool of matching drives allow. Reduces the drive count if necessary so that the    <br/>
		/// needed policy spares can be created. If it cannot make an aggregate of the required <br/>
		/// size, returns null.
		/// </summary>
		/// 
		/// 
		/// <param name="group"></param>
		/// <returns></returns>
		private NewAggregateAssignmentPlan BuildNewBiggestAggregatePlan(MatchedDriveGroup group)
		{
			var raidPolicy = system.GetEffectivePolicy<RaidPolicy>();
			system.GetEffectivePolicy<SpareDrivePolicy>();
			var driveSummary = group.GetOverallDriveSummary();
			var limitFinder = new AggregateLimitFinder(system.BoundPlatformIfKnown, driveSummary);

			// Two plexes when the system is mirrored; each plex needs drives from its own pool.
			var plexCount = ExtendsModelObjectsToProvideBuildingBehavior.IsMirrored(StorageSystem) ? 2 : 1;

			var drivesByPool = group.GroupBy(d => d.Pool).ToDictionary(g => g.Key, g => g.ToList());
			if (drivesByPool.Count < plexCount)
				return null; // not enough pools to do mirroring

			// Sizing follows the smallest pool, even when there is only one plex, so every pool
			// can supply the per-plex count.
			var drivesInSmallestPool =
				drivesByPool
				.Values
				.OrderBy(drives => drives.Count)
				.First();

			if (limitFinder.SmallestPossibleDriveCount > drivesInSmallestPool.Count)
				return null; // not enough matching drives

			// For example, pools of 20 and 14 drives with a platform maximum of 28 give a count of
			// 14 per plex, before the spare adjustment.
			var driveCount = Math.Min(limitFinder.LargestPossibleDriveCount, drivesInSmallestPool.Count);

			// This can lower driveCount, so the minimum is checked again below.
			var newPolicySpareCount = GetNewPolicySpareCountAndAdjustRequestedDriveCountDownIfNecessary(group, ref driveCount);
			if (driveCount < limitFinder.SmallestPossibleDriveCount)
				return null; // insufficient resources leftover to make spares and match the given drive count

			limitFinder.SelectedDriveCount = driveCount;

			// Constrain the custom raid size for the drive type to the allowed range
			var customRaidSize = raidPolicy.GetCustomLimitOnRaidSizeByDriveType(driveSummary.DriveType);
			// The policy's custom raid size for this drive type is clamped between the finder's
			// minimum and maximum raid sizes.
			limitFinder.SelectedRaidSize = 
				customRaidSize.Constrain(limitFinder.RaidSizeMinimum, limitFinder.RaidSizeMaximum);

			return new NewAggregateAssignmentPlan(group, group.Controller,
				limitFinder.SelectedRaidType, limitFinder.SelectedRaidSize, plexCount, limitFinder.SelectedDriveCount, newPolicySpareCount, limitFinder.SelectedAggregateType);
		}

		/// <summary>
		/// Gives the number of new policy spares needed for the drives about to be used, taking the
		/// largest count over the pools of the group. Adjusts the requested drive count down if necessary
		/// so there are enough drives left behind to create those spares.
		/// </summary>
		/// <param name="group"></param>
		/// <param name="newDriveCount"></param>
		/// <returns></returns>
		private int GetNewPolicySpareCountAndAdjustRequestedDriveCountDownIfNecessary(MatchedDriveGroup group, ref int newDriveCount)
		{
			// Spares are counted per pool. The same driveCount is passed through each pool in
			// turn, so a cut made for one pool carries over to the pools after it.
			var poolsInMatchedGroup = group.GroupBy(d => d.Pool).Select(g => g.Key);
			var drivesByPoolInController = 
				group
				.Controller
				.OwnedDrives
				.Where(d => GetDriveSpec(d).Equals(group.DriveSpec))
				.ToLookup(d => d.Pool);

			var newPolicySparesRequired = 0;
			foreach (var pool in poolsInMatchedGroup)
			{
				var thisGroup = new MatchedDriveGroup(group.Controller, group.DriveSpec, group.Where(d => d.Pool == pool));

				var policySparesRequired = 
					GetNewPolicySpareCountForJustOnePoolAndAdjustRequestedDriveCountDownIfNecessary(
						thisGroup, ref newDriveCount, drivesByPoolInController[pool]);
				// The highest need over all pools is kept, so each pool gets at least that many
				// new spares.
				if (policySparesRequired > newPolicySparesRequired)
					newPolicySparesRequired = policySparesRequired;
			}

			return newPolicySparesRequired;
		}

		/// <summary>
		/// Given the matched drive group, which should be of a single pool, computes how many new policy
		/// spares are needed for the drives already owned plus <paramref name="newDriveCount"/>. If the
		/// group cannot supply those spares besides the requested drives, the requested drive count is
		/// lowered until it can or until it reaches zero.
		/// </summary>
		/// <param name="group"></param>
		/// <param name="newDriveCount"></param>
		/// <param name="matchingDrives"></param>
		/// <returns></returns>
		private static int GetNewPolicySpareCountForJustOnePoolAndAdjustRequestedDriveCountDownIfNecessary(MatchedDriveGroup group, 
			ref int newDriveCount,
			IEnumerable<Drive> matchingDrives)
		{
			// Counts the drives of this spec and pool that the controller already owns, including
			// existing policy spares, which reduce the number of new ones needed.
			var ownedMatchedDrivesPerPool = matchingDrives.Count();
			var ownedPolicySparesPerPool = matchingDrives.Where(d => d.Role == "policyspare").Count();

			var spareCalculator = group.Controller.GetSingleUseSparesCalculator();

			var policySparesRequired = 0;
			do
			{
				// Spares are worked out for owned drives plus the drives about to be added.
				spareCalculator.DriveCount = ownedMatchedDrivesPerPool + newDriveCount;
				policySparesRequired = Math.Max(0, (spareCalculator.QualifyingSparesRequired - ownedPolicySparesPerPool));

				// New spares must come from the group's drives that are not used by the aggregate.
				// For example, if the calculator asks for 2 on a group of 10 with 10 requested,
				// then 0 are left and 9 leaves 1, so both fail; 8 leaves 2 and the loop stops at 8
				// drives with 2 spares.
				var canCreate = (group.Count - newDriveCount) >= policySparesRequired;

				// If no policy spares are required or we can create them...
				if ((policySparesRequired <= 0) || (canCreate))
					break;
				else
					newDriveCount--;
			} while (newDriveCount != 0);

			// If the count reaches zero, the loop stops without recalculating, so the value
			// returned is the one from the last pass.
			return policySparesRequired;
		}

		/// <summary>
		/// Make sure each Controller has at least one root aggregate.
		/// This function should be called before trying to build the rest of the aggregates.
		/// ---> The purpose of this function is to get dedicated root aggregates for each node in the cluster.
		/// </summary>
		public void EnsureControllersHaveRootAggregates()
		{
			foreach (var controller in system.Controllers)
				EnsureControllerHasRootAggregate(controller);
		}

		private void EnsureControllerHasRootAggregate(Controller controller)
		{
			// A root is any aggregate with a "root" option, the dedicated flag or a root volume.
			// SingleOrDefault throws if more than one aggregate matches.
			var rootAggregate = controller
				.Aggregates
				.SingleOrDefault(a => a.Options.ContainsKey("root") || a.IsDedicatedRoot || a.ContainsRootVolume());

			// no root aggregate, make one
			if (rootAggregate == null)
				AddRootAggregateForController(controller);
		}

		private void AddRootAggregateForController(Controller controller)
		{
			var plexCount = ExtendsModelObjectsToProvideBuildingBehavior.IsMirrored(StorageSystem) ? 2 : 1;

			// Choose the drive group with enough drives that is preferred for root aggregates
			var chosenGroup = ChooseDriveGroupForRootAggregate(controller);
			if (chosenGroup == null)
				return;

			// Raid size of 3 with 3 drives on every plex
			var newAssignments = BuildNewAggregatePlan(chosenGroup,
				RaidType.RaidDp,
				3,
				3 * plexCount,
				AggregateType.Standard,
				0, 
				plexCount);

			var aggrName = controller.GetNextUncontestedAggregateName("auto_aggr");
			var aggr = newAssignments.CreatePlannedAggregateAndPolicySpares(aggrName);
			// Both markers are set so that later calls to EnsureControllerHasRootAggregate find
			// this aggregate and do not build another.
			aggr.IsDedicatedRoot = true;
			aggr.Options["root"] = null; // sets existence of the key
		}

		private MatchedDriveGroup ChooseDriveGroupForRootAggregate(Controller controller)
		{
			// Lower root preference values come first. OrderBy is stable, so on a tie the larger
			// group, listed first by GroupDrivesBySpec, wins. The result is null when no group has
			// enough drives.
			return
				GetDriveGroupsForController(controller)
				.Where(HasEnoughDrivesForRootAggregate)
				.OrderBy(p => p.DriveSpec.DriveType.GetRootPreference())
				.FirstOrDefault();
		}

		private bool HasEnoughDrivesForRootAggregate(MatchedDriveGroup group)
		{
			var plexCount = ExtendsModelObjectsToProvideBuildingBehavior.IsMirrored(StorageSystem) ? 2 : 1;

			// at least 3 drives on every plex for root aggregates
			var driveGroupsByPool = group.ToLookup(d => d.Pool);
			// For example, on a mirrored system, pools with 4 and 2 drives give only one pool with
			// at least 3 drives, which is fewer than 2 plexes, so the group is rejected.
			var driveGroupsWithEnoughDrivesForRoot =
				driveGroupsByPool
				.Where(pool => (pool.Count() >= 3))
				.Count()
				;

			var hasEnoughToRunRootOnEachPlex = (driveGroupsWithEnoughDrivesForRoot >= plexCount);

			return hasEnoughToRunRootOnEachPlex;
		}

		private static string GetNextUncontestedAggregateName(Controller controller)
		{
			// The search starts at the aggregate count and moves up past names already in use. For
			// example, with aggr0 and aggr2 present, it tries aggr2 and then returns aggr3.
			var n = controller.Aggregates.Count;
			var inUse = new HashSet<string>(controller.Aggregates.Select(a => a.Name));
			string aggrName;
			do
			{
				aggrName = string.Format("aggr{0}", n++);
			}
			while (inUse.Contains(aggrName));

			return aggrName;
		}

		/// <summary>
		/// Ensures that, for every <see cref="Controller"/>, pool and type of owned <see cref="Drive"/>, <br/>
		/// enough drives have the role "policyspare" to meet the spares requirement, converting    <br/>
		/// unowned drives to "policyspare" or surplus "policyspare" drives to "spare".
		/// </summary>
		public void AssignOrUnassignPolicySparesToMeetPolicy()
		{
			foreach (var controller in StorageSystem.Controllers)
				AssignOrUnassignPolicySparesToMeetPolicy(controller);
		}

		public void AssignOrUnassignPolicySparesToMeetPolicy(Controller controller)
		{
			// Only pools 0 and 1 are looked at; owned drives in any other pool are left as they
			// are.
			foreach (var pool in Enumerable.Range(0, 2))
			{
				var ownedDriveGroup = controller.OwnedDrives.Where(d => d.Pool == pool);
				foreach (var groupOfOwnedDrives in ownedDriveGroup.GroupBy(GetDriveSpec))
					AssignOrUnassignPolicySparesForOneGroupAndPool(controller, groupOfOwnedDrives);
			}
		}

		private void AssignOrUnassignPolicySparesForOneGroupAndPool(Controller controller, IGrouping<DriveSpec, Drive> groupOfOwnedDrives)
		{
			// role -> enumerable of drives
			var driveSource = groupOfOwnedDrives.Where(d => d.Role != "spare").ToLookup(d => d.Role);
			// The group was already filtered to one pool, so Single always finds exactly one key.
			int pool = groupOfOwnedDrives.GroupBy(d => d.Pool).Select(g => g.Key).Single();
			var policySparesInEachMatchingGroup = driveSource.Contains("policyspare") ?
			   driveSource["policyspare"].Count() : 0;

			// Ask the spare calculator for the spares required for this number of drives
			var spareCalculator = controller.GetSingleUseSparesCalculator();
			spareCalculator.DriveCount = groupOfOwnedDrives.Count();

			// The result is positive when policy spares are short and negative when there are too
			// many. For example, a requirement of 2 with 3 existing policy spares gives -1.
			var sparesRequired = spareCalculator.QualifyingSparesRequired - policySparesInEachMatchingGroup;

			// is there an imbalance of spares by comparison to the policy setting?
			if (sparesRequired == 0)
				return;

			if (sparesRequired > 0)
			{
				// too few policy spares,
				// so convert "sparesRequired" unowned drives to "policyspare" + belonging to "controller" and return.
				var candidates = GetDriveGroupsForController(controller).Single(p => p.DriveSpec.Equals(groupOfOwnedDrives.Key)).Where(d => d.Pool == pool);
				SetDriveRolesAndCrashOnInsufficientCount(candidates, controller, "policyspare", sparesRequired);
			}
			else if (sparesRequired < 0)
			{
				// There are more policyspare drives than required... so convert the surplus to regular spares and be done
				SetDriveRolesAndCrashOnInsufficientCount(driveSource["policyspare"], controller, "spare", -sparesRequired);
			}
		}

		private static void SetDriveRolesAndCrashOnInsufficientCount(IEnumerable<Drive> driveSource, Controller controller, string role, int count)
		{
			// ToList fixes the chosen drives once, so the check at the end measures exactly the
			// drives that were changed.
			var drivesToSetRole = driveSource.Take(count).ToList();
			foreach (var drive in drivesToSetRole)
			{
				drive.Role = role;
				drive.OwningController = controller;
			}

			// The drives already taken keep their new role and owner when this throws.
			if (drivesToSetRole.Count < count)
				throw new ArgumentOutOfRangeException(Properties.Resources.CouldNotReAssignDrivesToMeetSparesPolicy);
		}

		private IEnumerable<MatchedDriveGroup> GetGroupsOfMatchedAvailableDrives(Controller controller)
		{
			// Unassigned and spare drives from the whole system are both treated as available for
			// any controller.
			return GroupDrivesBySpec(controller, StorageSystem.UnassignedDrives.Concat(StorageSystem.AllSpareDrives));
		}

		private void InitializeDriveSpecCache()
		{
			if (driveSpecsByDrive == null)
				driveSpecsByDrive = new Dictionary<Drive, DriveSpec>();
		}

		private DriveSpec GetDriveSpec(Drive drive)
		{
			InitializeDriveSpecCache();
			if (!driveSpecsByDrive.ContainsKey(drive))
			{
				var spec = DriveSpec.For(drive);
				// The spec is stored on first request; later calls return the cached spec even if
				// the drive has changed since.
				driveSpecsByDrive[drive] = spec;
				return spec;
			}
			else
				return driveSpecsByDrive[drive];
		}

		private IEnumerable<MatchedDriveGroup> GroupDrivesBySpec(Controller controller, IEnumerable<Drive> drives)
		{
			// Sort the drive groups so that the biggest one comes first.
			return
				drives
					.GroupBy(GetDriveSpec)
					.OrderByDescending(g => g.Count())
					.Select(g => new MatchedDriveGroup(controller, g));
		}
	}
}
