/*
 * Finds storage systems for a search query, each as a dictionary of its fields (HostName,
 * SerialNumber, Domain, SYSTEM_ID, SYS_ID, TopDomain).
 */
using System.Collections.Generic;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public interface IFindSystems
    {
        IEnumerable<Dictionary<string, string>> Search(string query);
    }
}
