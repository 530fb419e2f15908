/*
 * Declares an empty view model with only a no-op constructor.
 */
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.MyPortfolio.Model;


namespace SEA.ViewModel
{
    public class OpenReportActionsViewModel
    {        
        public OpenReportActionsViewModel()
        {
        }
    }
}
