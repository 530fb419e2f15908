/*
 * The Importer's window: the ASUP repository search. Choosing an ASUP (double-click) loads the
 * sections the parser needs, of it and of its partner's ASUP, shows them, and copies the ASUP to My
 * Portfolio (SavingAndLoading.BuildMyPortfolioDataRootNode). Opened from My Portfolio, the window
 * shows the saved search results again (ParseMyPortfolioDataRootNode).
 */
using System.Linq;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using com.galdalor.pelnevan.synergy.pluginAPI;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.plugins.importer
{
    public class ImporterForm : SynergyForm
    {
        private AsupSearchControl searchControl;
        private TreeView resultsTree;

        public ImporterForm(SynergyPlugin plugin, MyPortfolioDataRootNode mpSource) : base(plugin, mpSource)
        {
        }

        protected override void initializeForm()
        {
            searchControl = new AsupSearchControl { Dock = DockStyle.Fill, SearchEnabled = true };
            searchControl.AsupChosen += SearchControl_AsupChosen;
            resultsTree = new TreeView { Dock = DockStyle.Bottom, Height = 200 };
            Controls.Add(searchControl);
            Controls.Add(resultsTree);
            Text = "Importer";
            TabText = Text;
        }

        private void SearchControl_AsupChosen(object sender, AsupChosenEventArgs e)
        {
            var filterOptions = new AsupSectionFilterOptions { SpecifiedSections = KnowsWhichAsupSectionsWeNeedForParsing.DefaultRequiredSections.ToArray() };
            var results = new AsupSearchResults();
            var loader = new LoadsAsupSectionsFromIntranetRepository();
            loader.LoadCompleted += (s, loaded) => results.ImportOtherResultsWithoutDuplication(loaded.LoadResults);
            loader.Load(e.ChosenAsup, filterOptions);
            if (e.ChosenAsup.PartnerAsup != null)
            {
                loader.Load(e.ChosenAsup.PartnerAsup, filterOptions);
            }
            ShowResults(results);
            myPlugin.copyDataToMyPortfolio(SavingAndLoading.BuildMyPortfolioDataRootNode(myPlugin, results.FoundAsup.FindByAsupIdentifier(e.ChosenAsup.AsupIdentifier), filterOptions));
        }

        protected override void cloneFromData(MyPortfolioDataRootNode mpSource)
        {
            ShowResults(SavingAndLoading.ParseMyPortfolioDataRootNode(mpSource).SearchResults);
        }

        /// <summary>
        /// One node per ASUP ("identifier  subject") holding its loaded sections.
        /// </summary>
        private void ShowResults(AsupSearchResults results)
        {
            resultsTree.Nodes.Clear();
            foreach (var asup in results.FoundAsup)
            {
                var node = resultsTree.Nodes.Add(asup.AsupIdentifier + "  " + asup.Subject);
                foreach (var section in asup.GetAsupSectionRows())
                {
                    node.Nodes.Add(section.Section);
                }
            }
            resultsTree.ExpandAll();
        }
    }
}
