/*
 * Contracts for choosing storage hardware per site. A determiner takes an allocator and a
 * model-hint callback and returns one hardware description per site, each holding site-wide
 * storage system details and per-pool hardware.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.Collections.Generic;

	/// <summary>
	/// Called for each site and storage pool to supply the platform model request that steers the
	/// choice of hardware.
	/// </summary>
	public delegate PlatformModelRequest GetsModelHint(Site site, StoragePool pool);

	public interface IDeterminesSiteHardware
	{
		IEnumerable<ISiteHardware> DetermineSiteHardwareToMeetCapacityRequirements(SiteAndPoolAllocator allocator, GetsModelHint modelHinter);
	}

	public interface ISiteHardware
	{
		Site Site { get; }
		StorageSystemInformation SiteSharedStorageSystemInformation { get; }
		System.Collections.ObjectModel.ReadOnlyCollection<IPoolHardware> PoolHardware { get; }

		IEnumerable<DriveAndShelfInformation> SummarizeShelfInformation();
		IEnumerable<DriveInformation> SummarizeDriveInformation();
		IEnumerable<StorageSystemInformation> SummarizeStorageSystemInformation();
	}

	public interface IPoolHardware
	{
		StoragePool StoragePool { get; }
		DriveAndShelfInformation ShelfInformation { get; }
		DriveInformation DriveInformation { get; }
		StorageSystemInformation PoolDedicatedStorageSystemInformation { get; }
	}

	/// <summary>
	/// Has the same site and hardware members as ISiteHardware, but without the summary methods.
	/// </summary>
	public interface IGaldaLorSiteSolutionDetails
	{
		Site Site { get; }
		System.Collections.ObjectModel.ReadOnlyCollection<IPoolHardware> PoolHardware { get; }
		StorageSystemInformation SiteSharedStorageSystemInformation { get; }
	}
}
