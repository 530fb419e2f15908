/*
 * Exposes one user profile's mail-server sizing inputs as bindable properties backed by a shared
 * string-keyed options dictionary. Per-profile values are stored under a base key with the profile
 * count appended, while the database and log sizes use bare keys that every profile shares. Each
 * getter returns a default when its key is absent and otherwise parses the stored text. Each
 * setter writes text and then asks the owning ExchangeViewModel to check the dictionary for
 * changes. ShowHideControls sets the visibility pair and the heading, which the constructor leaves
 * at their defaults.
 */
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class ExchangeApplicationParametersViewModel
    {
        #region Constant Strings

        /// <summary>
        /// Base keys only; per-profile properties append profileCount, so with profileCount 2 the
        /// mailbox count lives under "NumberofMailbox2".
        /// </summary>
        private const string NumberofMailboxKey = "NumberofMailbox";
        private const string AverageMailboxSizeKey = "AverageMailboxSize";
        private const string OutlookModeKey = "OutlookMode";
        /// <summary>
        /// The DB and log keys are used with no suffix, so every view model sharing this dictionary
        /// reads and writes the same two values.
        /// </summary>
        private const string SizeofExchangeDBKey = "SizeofExchangeDB";
        private const string SizeofExchangeLogsKey = "SizeofExchangeLogs";
        private const string AverageMessageSizeKey = "AverageMessageSize";
        private const string MailBoxActivityPerDayKey = "MailBoxActivityPerDay";

        #endregion

        #region Variables

        /// <summary>
        /// The first entry is the OutlookMode default when nothing is stored, so reordering changes
        /// the default.
        /// </summary>
        private string[] outlookModes = {"Cached", "Online"};

        /// <summary>
        /// The first entry is the MailBoxActivityPerDay default, and the chosen display text itself
        /// is what gets stored, so renaming an entry orphans saved values.
        /// </summary>
        private string[] mailboxActivities =
        {
            "Light (5sent/20recieved)",
            "Average (10 sent/40 received)",
            "Heavy (20 sent/80 received)",
            "Very Heavy (30 sent/120 received)",
            "Extra Heavy (40 sent/160 received)"
        };

        private OptionDictionary applicationSpecificRequirements;
        /// <summary>
        /// Fixed at construction and appended to each per-profile key; it is separate from the
        /// profileNumber shown in the heading.
        /// </summary>
        private int profileCount;
        private ExchangeViewModel exchangeViewModel;
        #endregion


        #region Constructor

        public ExchangeApplicationParametersViewModel(OptionDictionary applicationSpecificRequirements, int profileCount, ExchangeViewModel exchangeViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            // The arrays are copied into new lists, so the bindable lists and the arrays stay
            // separate objects.
            OutlookModes = new List<string>(outlookModes.ToList());
            MailboxActivities = new List<string>(mailboxActivities.ToList());
            this.profileCount = profileCount;
            this.exchangeViewModel = exchangeViewModel;
        }

        #endregion

        #region Public Properties

        public List<string> OutlookModes { get; private set; }

        public List<string> MailboxActivities { get; private set; }

        public string ApplicationParameterHeading { get; private set; }


        /// <summary>
        /// Property for NumberofMailbox
        /// </summary>
        public int NumberofMailbox
        {
            get
            {
                // A missing key yields 1 rather than writing anything, so the dictionary stays
                // unchanged until the setter runs.
                if (!applicationSpecificRequirements.ContainsKey(NumberofMailboxKey + profileCount))
                    return 1;

                // int.Parse throws if the stored text is not a plain integer, so anything else
                // writing this key must store digits only.
                return int.Parse(applicationSpecificRequirements[NumberofMailboxKey + profileCount]);
            }
            // The value is written before the owner is told, so its change check sees the new
            // text; swapping the two steps would check stale data.
            set { applicationSpecificRequirements[NumberofMailboxKey + profileCount] = value.ToString(); exchangeViewModel.CheckIfValueChangedInDictionary();}

        }

        /// <summary>
        /// Property for AverageMailboxSize
        /// </summary>
        public int AverageMailboxSize
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(AverageMailboxSizeKey + profileCount))
                    return 1;

                return int.Parse(applicationSpecificRequirements[AverageMailboxSizeKey + profileCount]);
            }
            set { applicationSpecificRequirements[AverageMailboxSizeKey + profileCount] = value.ToString(); exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for OutlookMode 
        /// </summary>
        public string OutlookMode
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(OutlookModeKey + profileCount))
                    return OutlookModes[0];

                // Stored text is returned as is and is not checked against OutlookModes.
                return applicationSpecificRequirements[OutlookModeKey + profileCount];
            }
            set { applicationSpecificRequirements[OutlookModeKey + profileCount] = value; exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for SizeofExchangeDB 
        /// </summary>
        public int SizeofExchangeDB
        {
            get
            {
                // A missing shared key defaults to 0, unlike the per-profile defaults of 1 or 50.
                if (!applicationSpecificRequirements.ContainsKey(SizeofExchangeDBKey))
                    return 0;

                return int.Parse(applicationSpecificRequirements[SizeofExchangeDBKey]);
            }
            set { applicationSpecificRequirements[SizeofExchangeDBKey] = value.ToString(); exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for SizeofExchangeLogs
        /// </summary>
        public int SizeofExchangeLogs
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(SizeofExchangeLogsKey))
                    return 0;

                return int.Parse(applicationSpecificRequirements[SizeofExchangeLogsKey]);
            }
            set { applicationSpecificRequirements[SizeofExchangeLogsKey] = value.ToString(); exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for AverageMessageSize
        /// </summary>
        public int AverageMessageSize
        {
            get
            {
                // With no stored value the message size defaults to 50.
                if (!applicationSpecificRequirements.ContainsKey(AverageMessageSizeKey + profileCount))
                    return 50;

                return int.Parse(applicationSpecificRequirements[AverageMessageSizeKey + profileCount]);
            }
            set { applicationSpecificRequirements[AverageMessageSizeKey + profileCount] = value.ToString(); exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for MailBoxActivityPerDay
        /// </summary>
        public string MailBoxActivityPerDay
        {
            get
            {
                // Falls back to the first activity level, "Light", when this profile has no stored
                // choice.
                if (!applicationSpecificRequirements.ContainsKey(MailBoxActivityPerDayKey + profileCount))
                    return MailboxActivities[0];

                return applicationSpecificRequirements[MailBoxActivityPerDayKey + profileCount];
            }
            set { applicationSpecificRequirements[MailBoxActivityPerDayKey + profileCount] = value; exchangeViewModel.CheckIfValueChangedInDictionary();}
        }

        /// <summary>
        /// Property for IsAdvanced 
        /// </summary>
        public Visibility IsAdvanced { get; private set; }

        /// <summary>
        /// Property for IsBasic 
        /// </summary>
        public Visibility IsBasic { get; private set; }


        public void ShowHideControls(bool isAdvanced, string exchangeVersion, int profileNumber)
        {
            // Exactly one of IsAdvanced and IsBasic is Visible after this call; the other is
            // Collapsed, not Hidden, so it takes no layout space.
            IsAdvanced = (isAdvanced) ? Visibility.Visible : Visibility.Collapsed;
            IsBasic = (!isAdvanced) ? Visibility.Visible : Visibility.Collapsed;
            // With isAdvanced true and profileNumber 3 the heading ends "- Profile 3)", and with
            // isAdvanced false it ends "- Basic)", the version text sitting between the opening
            // parenthesis and the dash.
            ApplicationParameterHeading = "Application Parameters (" + exchangeVersion + " - " +
                                          ((isAdvanced) ? "Profile " + profileNumber : "Basic") + ")";

        }

        #endregion
    }
}
