using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using Synergy.AsupFetch;
using Xunit;

namespace AsupWrangler.Tests
{
    /// <summary>
    /// The search and load pieces 059 and 013 use without the wizard, against the stand-in REST
    /// search service and ASUP repository.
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
        public void The_repository_loader_adds_the_named_sections_of_a_found_ASUP_once_and_hands_them_to_the_parser()
        {
            var found = new AsupSearchResults();
            found.SearchQuery.Rows.Add("filer01");
            found.FoundSystem.Rows.Add("0151700001", "filer01", "filer01", "700000123401");
            found.FoundAsup.Rows.Add("AE2024030110001", "0151700001", "http://asup-archive.example/asupdw/asupEmails/20240301/AE2024030110001/",
                                     "weekly", new DateTime(2024, 3, 1), "AE2024030110002");
            var asup = found.FoundAsup.FindByAsupIdentifier("AE2024030110001");
            var loader = new LoadsAsupSectionsFromIntranetRepository();
            var progress = new List<string>();
            AsupSearchResults loaded = null;
            loader.ProgressReported += (s, e) => progress.Add(e.Message + " " + e.Value + "/" + e.Maximum);
            loader.LoadCompleted += (s, e) => loaded = e.LoadResults;

            loader.Load(asup, new AsupSectionFilterOptions { SkipOptions = SectionSkipOptions.SkipProprietarySections, SpecifiedSections = new[] { "SYSCONFIG-A" } });
            found.ImportOtherResultsWithoutDuplication(loaded);
            found.ImportOtherResultsWithoutDuplication(loaded);

            Assert.Equal(new[] { "SYSCONFIG-A 1/1" }, progress);
            Assert.Equal(File.ReadAllText(Path.Combine(Path.GetDirectoryName(typeof(RepositoryTests).Assembly.Location), "../../../../stubs/servers/device/filer01/sysconfig_-a")),
                         asup.Contents.SectionContents["SYSCONFIG-A"]);
            Assert.Single(found.AsupSection);
            Assert.Equal("filer01", loaded.FoundAsup.Single().FoundSystemRow.QueryRow.QueryString);
            // The partner's ASUP is known only once it is among the results.
            Assert.Null(asup.PartnerAsup);
        }
    }
}
