/*
 * Holds the electricity and gas prices as strings checked by data-annotation attributes, and
 * reports their validity after every edit. Each setter stores the new text, then passes the
 * inherited IsValid to EnableDisableGenerateReportButton when one is assigned. The callback must
 * be set before edits can toggle report generation.
 */
using System;
using GaldaLor.Synergy.Core.ViewModelSupport;
using System.ComponentModel.DataAnnotations;


namespace GaldaLor.Synergy.SEA.ViewModel
{
    public class ReportOptionsViewModel : BaseViewModel
    {
        private string costOFKwPerHour = string.Empty;
        private string costOfTherm = string.Empty;

        /// <summary>
        /// The defaults are assigned while the callback is still null, so building the object never
        /// toggles the button.
        /// </summary>
        public ReportOptionsViewModel() 
        {
            CostOfKWPerHour = "0.15";
            CostOfTherm = "1.218";
        }

        public Action<bool> EnableDisableGenerateReportButton { get; set; }

        /// <summary>
        /// The pattern needs a final digit. For "0.15", \d* takes 0, the group takes .1, and the
        /// last \d takes 5.
        /// </summary>
        [Display(Name = "Cost of kW/hr", Order = 0)]
        [RegularExpression(@"\d*(\.\d{0,5})?\d$", ErrorMessage = "Cost of kW/hr should be a numeric value")]
        [Required(ErrorMessage = "Cost of kW/hr is required")]
        public string CostOfKWPerHour
        {
            get
            {
                return costOFKwPerHour;
            }
            set
            {
                costOFKwPerHour = value;
                if (EnableDisableGenerateReportButton != null)
                { EnableDisableGenerateReportButton.Invoke(IsValid); }
            }
        }
        [Display(Name = "Cost of Therm", Order = 1)]
        [Required(ErrorMessage = "Cost of Therm is required")]
        [RegularExpression(@"\d*(\.\d{0,5})?\d$", ErrorMessage = "Cost of Therm should be a numeric value")]
        public string CostOfTherm
        {
            get
            {
                return costOfTherm;
            }
            set
            {
                costOfTherm = value;
                if (EnableDisableGenerateReportButton != null)
                { EnableDisableGenerateReportButton.Invoke(IsValid); }
            }
        }
    }

}
