/*
 * Turns the selected results tab into stacking order. Index 0 puts the summary at 99 and the other
 * panel at -99, index 1 does the reverse, and any other index sets both to -99. The initial field
 * values match index 0.
 */
using GaldaLor.Synergy.QuickPlatformSelector.Util;

namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class ResultsViewModel : PropertyNotifier
    {
        private int summaryZIndex = 99;
        private int dummyZIndex = -99;

        public ResultsSummaryViewModel ResultsSummaryVM { get; set; }

        private int selectedTabIndex;
        public int SelectedTabIndex
        {
            get { return selectedTabIndex; }
            set
            {
                SetProperty(ref selectedTabIndex, value, "SelectedTabIndex");
                SummaryZIndex = SelectedTabIndex == 0 ? 99 : -99;
                DummyZIndex = SelectedTabIndex == 1 ? 99 : -99;
            }
        }

        public int SummaryZIndex
        {
            get { return summaryZIndex; }
            set { SetProperty(ref summaryZIndex, value, "SummaryZIndex"); }
        }

        public int DummyZIndex
        {
            get { return dummyZIndex; }
            set { SetProperty(ref dummyZIndex, value, "DummyZIndex"); }
        }


    }
}
