/*
 * Hosts the whole panel. The input sections are public fields in the left column, and results sit
 * on the right. Reloading saved portfolio data is passed on to a callback that the host assigns.
 */
using com.galdalor.pelnevan.synergy.pluginAPI;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
    public partial class QPSView : System.Windows.Controls.UserControl, ICloneData
    {
		public delegate void LoadsDataFromMyPortfolioDelegate (MyPortfolioDataRootNode data, QPSView qpsView);

		public LoadsDataFromMyPortfolioDelegate LoadsDataFromMyPortfolio
		{
			get;
			set;
		}


        public QPSView()
        {
            InitializeComponent();
        }

		public void cloneFromData(MyPortfolioDataRootNode data)
		{
			LoadsDataFromMyPortfolioDelegate loadsDataFromMyPortfolioMethod = LoadsDataFromMyPortfolio;
			// The host must assign LoadsDataFromMyPortfolio before this runs, because the callback
			// is invoked directly with the data and this view.
			loadsDataFromMyPortfolioMethod(data, this);       
        }
    }
}
