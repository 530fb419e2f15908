/*
 * Keeps one storage system's platform details and gives live views of the controllers, drives,
 * shelves, stacks and policies that point back to it. The registry fills those views through
 * DeclareIndexes, which stores each one as a lazy collection. Every collection property needs that
 * call to have run first. Drive methods pick from the unassigned view through a caller-supplied
 * filter, and policy lookups prefer a policy bound to this system over one with no system. The
 * platform model id, OS id and their imported names are set together from a bound platform row, or
 * reset together when it is cleared.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Model;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.Model.Things
{
	/// <summary>
	/// The lazy index fields and the bound row are marked NonSerialized, so after deserialization
	/// they are null until indexes are declared again.
	/// </summary>
	[Serializable]
	public class StorageSystem
		: BelongsToScenario, IWantToRegisterIndexes, ICanGetYouMoreDrives
	{
		#region Construction

		public StorageSystem()
		{
			Name = string.Empty;
			// Starts with no known platform: both ids at -1 and both imported strings empty.
			SetBoundPlatformDetailDefaults();
			IsImported = false;
		}

		#endregion


		#region Persistent attributes

		/// <summary>
		/// Not serialized, so after a round trip the copied ids and strings remain but this row is
		/// null.
		/// </summary>
		[NonSerialized]
		private BoundPlatformOSRow boundPlatformIfKnown;

		private int platformModelId;

		private int releaseId;

		private string importedModel;

		private string importedOperatingSystemVersion;

		/// <summary>
		/// Gets or sets the name for the instance.
		/// </summary>
		/// <value>The name.</value>
		public string Name { get; set; }

		/// <summary>
		/// Determines whether this instance has two controllers.
		/// </summary>
		// ReSharper disable once ConvertPropertyToExpressionBody
		public bool HasTwoControllers
		{
			// True for any count above one, so three controllers also count.
			get { return Controllers.Count > 1; }
		} 

		/// <summary>
		/// Gets or sets the DM platform model id.
		/// </summary>
		/// <value>The DM id of the platform model.</value>
		public int DM_PlatformModelId
		{
			get { return platformModelId; }
			set { platformModelId = value; }
		}

		/// <summary>
		/// Gets or sets the DM id of the operating system in use.
		/// </summary>
		/// <value>The DM_OS id.</value>
		public int DM_OSId
		{
			get { return releaseId; }
			set { releaseId = value; }
		}

		/// <summary>
		/// Gets or sets the imported model.
		/// </summary>
		/// <value>The imported model.</value>
		public string ImportedModel
		{
			get { return importedModel; }
			set { importedModel = value; }
		}

		/// <summary>
		/// Gets or sets a value indicating whether this instance is imported.
		/// </summary>
		/// <value>
		/// 	<c>true</c> if this instance is imported; otherwise, <c>false</c>.
		/// </value>
		public bool IsImported { get; set; }

		/// <summary>
		/// Gets or sets a value indicating whether this instance has IO expansion module.
		/// </summary>
		/// <value>
		/// 	<c>true</c> if this instance has IO expansion module; otherwise, <c>false</c>.
		/// </value>
		public bool HasIOExpansionModule { get; set; }

		/// <summary>
		/// Gets or sets the imported operating system version.
		/// </summary>
		/// <value>The imported operating system version.</value>
		public string ImportedOperatingSystemVersion
		{
			get { return importedOperatingSystemVersion; }
			set { importedOperatingSystemVersion = value; }
		}

		/// <summary>
		/// Gets or sets the bound platform if known.
		/// </summary>
		/// <remarks>
		/// Setting a row copies its platform model and OS details; setting null resets them to their defaults.
		/// </remarks>
		/// <value>The bound platform if known.</value>
		public BoundPlatformOSRow BoundPlatformIfKnown
		{
			get { return boundPlatformIfKnown; }
			set
			{
				// Every assignment rewrites all five platform fields at once, so the ids, strings
				// and row never come from different sources; assigning null sets both ids back to
				// -1.
				if (value == null)
					SetBoundPlatformDetailDefaults();
				else
					CopyBoundPlatformDetails(value);
			}
		}

		private void SetBoundPlatformDetailDefaults()
		{
			releaseId = -1;
			platformModelId = -1;
			importedModel = string.Empty;
			importedOperatingSystemVersion = string.Empty;
			boundPlatformIfKnown = null;
		}

		/// <summary>
		/// Reads through OperatingSystemReleaseRow and PlatformModelRow, so both must be reachable
		/// from the row passed in.
		/// </summary>
		private void CopyBoundPlatformDetails(BoundPlatformOSRow value)
		{
			releaseId = value.OSId;
			platformModelId = value.PlatformModelId;
			importedOperatingSystemVersion = value.OperatingSystemReleaseRow.Version;
			importedModel = value.PlatformModelRow.Name;
			boundPlatformIfKnown = value;
		}

		#endregion

		/// <summary>
		/// Requires model membership and a bound platform. Each new Controller is not stored here;
		/// setting StorageSystem is what makes it appear in Controllers through the index. Returns
		/// this so calls can chain.
		/// </summary>
		public StorageSystem WithControllers()
		{
			this.ContractRequiresModelMembership();
			var controllerCount = BoundPlatformIfKnown.PlatformModelRow.GetControllerCount();
			foreach (int i in Enumerable.Range(0, controllerCount))
			{
				new Controller
				{
					StorageSystem = this
				};
			}
			return this;
		}

		public bool MoreDrivesAreAvailable(IFilterDrives filter, int count)
		{
			var matchingUnassignedDrives = filter.FilterAndOrderByPreference(UnassignedDrives);
			// Take stops after count matches instead of counting every match; a count of zero
			// always gives true.
			return matchingUnassignedDrives.Take(count).Count() == count;
		}

		public IEnumerable<Drive> GetMoreDrives(IFilterDrives filter, int count)
		{
			var drives = filter.FilterAndOrderByPreference(UnassignedDrives).Take(count).ToList();
			// Asking for 3 when only 2 match throws instead of returning a short list. The drives
			// are only returned, not assigned, so they stay in UnassignedDrives until something
			// sets their OwningController.
			if (drives.Count < count)
				throw new ArgumentOutOfRangeException("count");
			return drives;
		}

		public TPolicy GetEffectivePolicy<TPolicy>() where TPolicy : Policy
		{
			// A null StorageSystem sorts below any system, so descending order puts a policy bound
			// to this system ahead of a global one.
			var setPolicy = (from policy in Policies.OfType<TPolicy>()
						 where policy.StorageSystem == null || policy.StorageSystem == this
						 orderby policy.StorageSystem descending
						 select policy).FirstOrDefault();

			// With no matching policy, a fresh default instance is returned; it is not added to
			// Policies.
			return setPolicy ?? Activator.CreateInstance<TPolicy>();
		}

		public TPolicy GetSystemSpecificPolicy<TPolicy>()
				where TPolicy : Policy
		{
			var effectivePolicy = GetEffectivePolicy<TPolicy>();
			//Model will be null if GetEffectivePolicy returned a constructed instance (so that the returned instance never is null)
			if (effectivePolicy.Model == null)
			{
				effectivePolicy.StorageSystem = this;
				return effectivePolicy;
			}
			// A global policy is cloned and bound to this system, so later edits to the result do
			// not change the shared one.
			if (effectivePolicy.StorageSystem == null)
			{
				var nodeSpecificPolicy = (TPolicy) effectivePolicy.Clone();
				nodeSpecificPolicy.Model = Model;
				nodeSpecificPolicy.StorageSystem = this;
				return nodeSpecificPolicy;
			}
			// Already bound to this system, so it is returned as is.
			return effectivePolicy;
		}

		[Obsolete("Use SummarizeDriveCounts extension method on system.AllDrives")]
		public DriveCountSummary SummarizeDriveCounts()
		{
			return ExtendsModelObjectsToProvideCapacitySummaries.SummarizeDriveCounts(AllDrives);
		}

		#region Anonymous backing fields

		/// <summary>
		/// These stay null until DeclareIndexes runs; reading any index property before then fails
		/// on a null reference.
		/// </summary>
		[NonSerialized]
		private Lazy<INotifiableCollection<Controller>> controllers;

		[NonSerialized]
		private Lazy<INotifiableCollection<Drive>> allDrives;

		[NonSerialized]
		private Lazy<INotifiableCollection<Drive>> allSpareDrives;

		[NonSerialized]
		private Lazy<INotifiableCollection<Drive>> unassignedDrives;

		[NonSerialized]
		private Lazy<INotifiableCollection<Shelf>> shelves;

		[NonSerialized]
		private Lazy<INotifiableCollection<Stack>> stacks;

		[NonSerialized]
		private Lazy<INotifiableCollection<Policy>> policies;

		#endregion

		#region Index properties

		public INotifiableCollection<Controller> Controllers
		{
			get { return controllers.Value; }
		} 

		public INotifiableCollection<Drive>     AllDrives
		{
			get { return allDrives.Value; }
		}
		
		public INotifiableCollection<Drive>     AllSpareDrives
		{
			get { return allSpareDrives.Value; }
		}

		public INotifiableCollection<Drive>     UnassignedDrives
		{
			get { return unassignedDrives.Value; }
		}
		
		public INotifiableCollection<Shelf> Shelves
		{
			get { return shelves.Value; }
		}

		public INotifiableCollection<Stack> Stacks
		{
			get { return stacks.Value; }
		}

		/// <summary>
		/// Private, so policies are reached from outside only through the two policy getters.
		/// </summary>
		private INotifiableCollection<Policy> Policies
		{
			get { return policies.Value; }
		}

		#endregion

		#region  IWantToRegisterIndexes Members

		void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
		{
			controllers = registry.DeclareIndex<Controller>(this, controller => controller.StorageSystem == this);
			// A drive counts as unassigned while it belongs here and has no OwningController,
			// which is the pool GetMoreDrives draws from.
			unassignedDrives = registry.DeclareIndex<Drive>(this, drive => drive.StorageSystem == this && drive.OwningController == null);
			allDrives = registry.DeclareIndex<Drive>(this, drive => drive.StorageSystem == this);
			// Spare membership depends on Role being exactly the string "spare".
			allSpareDrives = registry.DeclareIndex<Drive>(this, drive => drive.StorageSystem == this && drive.Role == "spare");
			shelves = registry.DeclareIndex<Shelf>(this, shelf => shelf.StorageSystem == this);
			stacks = registry.DeclareIndex<Stack>(this, stack => stack.StorageSystem == this);
			// Unlike the other indexes, this one also includes policies with no StorageSystem.
			// That is what lets GetEffectivePolicy fall back to them.
			policies = registry.DeclareIndex<Policy>(this, policy => policy.StorageSystem == null || policy.StorageSystem == this);
		}

		#endregion

		#region Delete/Clear

		public void Clear()
		{
			Shelves.DeleteAll();
			AllDrives.DeleteAll();
			Stacks.DeleteAll();
			Controllers.DeleteAll();
			foreach (var policy in Policies.Where(policy => policy.StorageSystem == this).ToList())
				policy.Delete();
		}

		public override void Delete()
		{
			// Clears the owned items first, while this system still exists for their index
			// predicates.
			Clear();
			base.Delete();
		}

		#endregion


		#region IAmSerializable Members
		/// <summary>
		/// Runs before the serializer fills fields, which lets InitializeAspects run before any
		/// state is restored.
		/// </summary>
		[OnDeserializing]
		public void OnDeserializing(System.Runtime.Serialization.StreamingContext streamingContext)
		{
			InitializeAspects();
		}
		#endregion
	}
}
