using System;
using System.Linq;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using Xunit;

namespace AsupWrangler.Tests
{
    /// <summary>
    /// The system search that the wizard, 059 and 013 use, against the stand-in REST search service.
    /// </summary>
    public class RepositoryTests
    {
        [Fact]
        public void A_query_finds_systems_by_serial_name_or_system_ID_in_the_forms_the_service_knows()
        {
            Func<string, string> hostsFound = query => string.Join(" ", new FindsSystemsUsingRestApi().Search(query).Select(f => f["HostName"]));

            Assert.Equal("filer02", hostsFound("serial:700000123402"));
            // Names are also tried in lower and upper case, system IDs padded with zeros to ten digits.
            Assert.Equal("filer01", hostsFound("name:FILER01"));
            Assert.Equal("filer01", hostsFound("system_id:151700001"));
            // Without a prefix every kind of search runs (each that matches yields the system).
            Assert.Equal("filer02 filer02", hostsFound("0151700002"));
            Assert.Equal("filer02", hostsFound("FILER02"));
            Assert.Equal("", hostsFound("nosuchfiler"));
        }

        [Fact]
        public void A_second_search_with_the_same_finder_runs_only_its_own_kinds_of_search()
        {
            var finder = new FindsSystemsUsingRestApi();
            Assert.Equal("filer01", string.Join(" ", finder.Search("name:FILER01").Select(f => f["HostName"])));
            Assert.Equal("filer02", string.Join(" ", finder.Search("name:FILER02").Select(f => f["HostName"])));
        }
    }
}
