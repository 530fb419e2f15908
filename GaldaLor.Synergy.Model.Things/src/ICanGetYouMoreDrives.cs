/*
 * Defines a source that can report on and hand out extra drives, and a filter that such a source
 * receives. The filter picks suitable drives and puts them in order of preference. The count
 * argument says how many drives the caller needs.
 */
using System.Collections.Generic;

namespace GaldaLor.Synergy.Model.Things
{
    public interface ICanGetYouMoreDrives
    {
        /// <summary>
        /// Checks whether there are more drives available to fulfil the specified drive filter
        /// </summary>
        /// <param name="filter">Details of the drive filter to check.</param>
        /// <param name="count">The number of drives required.</param>
        /// <returns>True - if the additional drives are available.</returns>
        bool MoreDrivesAreAvailable(IFilterDrives filter, int count);

        /// <summary>
        /// Gets a list of additional drives available.
        /// </summary>
        /// <param name="filter">Details of the drive filter.</param>
        /// <param name="count">The number of drives required.</param>
        /// <returns>Additional drives which are available.</returns>
        IEnumerable<Drive> GetMoreDrives(IFilterDrives filter, int count);
    }

    public interface IFilterDrives
    {
        /// <summary>
        /// Returns the drives that pass the filter, most preferred first.
        /// </summary>
        IEnumerable<Drive> FilterAndOrderByPreference(IEnumerable<Drive> drives);
    }
}
