/*
 * Console entry point that prints every section from a storage system named on the command line,
 * each under a ===== name ===== header. It returns 0 on success and 1 on bad usage or a command
 * failure.
 */
using System;
using System.Linq;

namespace Synergy.AsupFetch
{
    public class Program
    {
        public static int Main(string[] args)
        {
            StorageSystemAccessDetails details = new StorageSystemAccessDetails();
            
            // The -t option is taken only when at least two more arguments follow it, and the rest
            // must then hold host, user and password.
            if (args.Length > 2 && args[0].Equals("-t")) {
                details.Transport = args[1].ToUpper();
                // For example, -t HTTPS host user pw becomes host user pw.
                args = args.Skip(2).TakeWhile(s => true).ToArray();
            } 
            
            if ( args.Length < 3 ){
                Console.WriteLine("Usage: AsupFetch [-t HTTP|HTTPS] hostname username password");
                return 1;
            }
            
            details.HostName = args[0];
            details.UserName = args[1];
            details.Password = args[2];
            
            ProvidesAsupSectionContentFromStorageSystem provider = new ProvidesAsupSectionContentFromStorageSystem(details);

            LoadsAsupSectionsViaProvidersAndReportsProgress fetcher = new LoadsAsupSectionsViaProvidersAndReportsProgress();
            fetcher.ProgressReported += (object sender, LoadsAsupSectionsViaProvidersAndReportsProgress.ProgressEventArgs e) => {
                // Printing happens in the progress handler, so each section appears as soon as it
                // loads.
                Console.Write("===== {0} =====\n{1}\n", e.RecentlyLoadedSection.Section, e.RecentlyLoadedSection.Content);
            };
            fetcher.AddConfiguredProvider(provider);
            try {
                // Null options select the default filter, so usual-suspect sections are skipped.
                fetcher.Load(null);
                return 0;
            } catch (CommandRunnerException e) {
                Console.Error.WriteLine(e.Message);
                return 1;
            }
        }
    }
}
