namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using CommonMath.Units;

    /// <summary>
    /// Used to expose the storage requirement.
    /// </summary>
    public interface IExposeTheStoragePoolRequirement
    {
        /// <summary>
        /// Gets the total number of tebibytes of usable cluster capacity required.
        /// </summary>
        TiB StoragePoolRequirement { get; }

        /// <summary>
        /// Gets the total number of tebibytes of usable NAS cluster capacity required.
        /// </summary>
        TiB NASPoolRequirement { get; }

        /// <summary>
        /// Gets the total number of tebibytes of usable SAN cluster capacity required.
        /// </summary>
        TiB SANPoolRequirement { get; }
    }
}
