/*
 * Holds the capacity requirement the user enters: a whole-number amount, its unit ("TB" or "TiB"),
 * and the percentage assigned to SAN, with the rest going to NAS. The view changes the unit and
 * the SAN share through two commands whose Execute methods check the parameter and then call the
 * property setters, while the amount is set directly. Setting SANPercent always regenerates
 * SANPercentLabel, and changing the unit raises change notices for the two booleans derived from
 * it. Other screens read amount, unit and SAN share through IExposeTheBasicCapacityRequirement.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.Windows.Input;
    using CommonMath.Units;
    using Util;

    /// <summary>
    /// View model for StorageRequirement.xamls
    /// </summary>
    public class StorageRequirementViewModel : PropertyNotifier, IExposeTheBasicCapacityRequirement
    {
        #region Constants

        /// <summary>
        /// The minimum capacity requirement we permit.
        /// </summary>
        private static readonly decimal MinimumCapacityDefault = 1.0M;

        /// <summary>
        /// The maximum capacity requirement we permit.
        /// </summary>
        private static readonly decimal MaximumCapacityDefault = 2000.0M;

        /// <summary>
        /// String port use in UI for units of TB.
        /// </summary>
        private const string UnitsTB = "TB";

        /// <summary>
        /// String port use in UI for units of TiB.
        /// </summary>
        private const string UnitsTiB = "TiB";

        #endregion

        /// <summary>
        /// Gets the capacity requirement units value using UnitsTB
        /// </summary>
        public string CapacityUnitsTB
        {
            get
            {
                // Returns the same constant that IsRequestedCapacityUnitsTB compares against, so
                // passing this value to SetRequestedCapacityUnits makes that check true.
                return UnitsTB;
            }
        }

        /// <summary>
        /// Gets the capacity requirement units value using UnitsTiB
        /// </summary>
        public string CapacityUnitsTiB
        {
            get
            {
                // Returns the same constant that IsRequestedCapacityUnitsTiB compares against, so
                // passing this value to SetRequestedCapacityUnits makes that check true.
                return UnitsTiB;
            }
        }

        /// <summary>
        /// Variable holding minimum capacity value.
        /// </summary>
        private decimal minCapacity = 1;

        /// <summary>
        /// Gets or sets the minimum capacity requirement.
        /// </summary>
        public decimal MinCapacity
        {
            get
            {
                return this.minCapacity;
            }

            set
            {
                // Stores whatever it is given; neither this setter nor the RequestedCapacity
                // setter keeps the amount within MinCapacity and MaxCapacity.
                this.SetProperty(ref this.minCapacity, value, "MinCapacity");
            }
        }

        /// <summary>
        /// Variable holding the max capacity value.
        /// </summary>
        private decimal maxCapacity = 2000;

        /// <summary>
        /// Gets or sets the maximum capacity requirement.
        /// </summary>
        public decimal MaxCapacity
        {
            get
            {
                return this.maxCapacity;
            }

            set
            {
                this.SetProperty(ref this.maxCapacity, value, "MaxCapacity");
            }
        }

        /// <summary>
        /// Variable holding requested capacity value.
        /// </summary>
        private int requestedCapacity = 10;

        /// <summary>
        /// Gets or sets the requested capacity requirement.
        /// </summary>
        public int RequestedCapacity
        {
            get
            {
                return this.requestedCapacity;
            }

            set
            {
                // Any int is accepted here, including zero or negative values; the unit is held
                // separately in RequestedCapacityUnits.
                this.SetProperty(ref this.requestedCapacity, value, "RequestedCapacity");
            }
        }

        /// <summary>
        /// Variable holding the requested capacity units value.
        /// </summary>
        private string strRequestedCapacityUnits = "TiB";

        /// <summary>
        /// Gets or sets the requested capacity units requirement.
        /// </summary>
        public string RequestedCapacityUnits
        {
            get
            {
                return this.strRequestedCapacityUnits;
            }

            set
            {
                // Assigning the current unit does nothing, so the constructor's assignment of
                // UnitsTiB, which matches the field's initial value, raises no notices.
                if (this.strRequestedCapacityUnits != value)
                {
                    this.strRequestedCapacityUnits = value;
                    this.FirePropertyChangedEvent("RequestedCapacityUnits");
                    // The two booleans are computed from this field and have no setters, so their
                    // change notices must be raised here or bound views would keep showing the old
                    // unit.
                    this.FirePropertyChangedEvent("IsRequestedCapacityUnitsTiB");
                    this.FirePropertyChangedEvent("IsRequestedCapacityUnitsTB");
                    // Passes the unchanged amount back through its setter after a unit change; the
                    // number itself is not converted between TB and TiB.
                    this.RequestedCapacity = this.RequestedCapacity;
                }
            }
        }

        /// <summary>
        /// Variable holding the SAN percentage term value.
        /// </summary>
        private int sanPercent = 0;

        /// <summary>
        /// Gets or sets the SAN percentage requirement.
        /// </summary>
        public int SANPercent
        {
            get
            {
                return this.sanPercent;
            }

            set
            {
                // After SetProperty, the SANPercent notice is raised once more without condition,
                // and the label is rebuilt from the new value.
                this.SetProperty(ref this.sanPercent, value, "SANPercent");
                this.FirePropertyChangedEvent("SANPercent");
                // This is the only place in the class that computes the label.
                this.UpdateSanPercentLabel();
            }
        }

        /// <summary>
        /// Variable holding the SAN percentage label.
        /// </summary>
        private string strSANPercentLabel = string.Empty;

        /// <summary>
        /// Gets or sets the SAN percentage label.
        /// </summary>
        public string SANPercentLabel
        {
            get
            {
                return this.strSANPercentLabel;
            }

            set
            {
                this.SetProperty(ref this.strSANPercentLabel, value, "SANPercentLabel");
            }
        }

        /// <summary>
        /// Gets a value indicating whether or not the RequestedCapacityUnits is using Binary Terms or not.
        /// </summary>
        public bool IsRequestedCapacityUnitsTiB
        {
            get
            {
                // Ordinal, case-sensitive match: "TiB" is true, while "tib" or any other text
                // makes both this and IsRequestedCapacityUnitsTB false.
                return this.RequestedCapacityUnits.Equals(UnitsTiB);
            }
        }

        /// <summary>
        /// Gets a value indicating whether or not a RequestedCapacityUnits is using Decimal Terms or not.
        /// </summary>
        public bool IsRequestedCapacityUnitsTB
        {
            get
            {
                return this.RequestedCapacityUnits.Equals(UnitsTB);
            }
        }

        /// <summary>
        /// SetRequestedCapacityUnitsCommand object assigned to setRequestedCapacityUnitsCommand variable.
        /// </summary>
        public ICommand SetRequestedCapacityUnits { get; private set; }

        /// <summary>
        /// SetSANPercentCommand object assigned to setSANPercentCommand variable.
        /// </summary>
        public ICommand SetSANPercent { get; private set; }

        /// <summary>
        /// Initialize the StorageRequirementViewModel object.
        /// </summary>
        public StorageRequirementViewModel()
        {
            // Commands are created before the state assignments below; each keeps a reference to
            // this view model and writes through its public setters.
            this.SetRequestedCapacityUnits = new SetRequestedCapacityUnitsCommand(this);            
            this.SetSANPercent = new SetSANPercentCommand(this);

            // Matches the field's initial value, so the setter's guard skips it.
            this.RequestedCapacityUnits = UnitsTiB;
            this.MinCapacity = 1;
            this.MaxCapacity = 2000;
            // Runs the SANPercent setter, which fills SANPercentLabel with "100% NAS  /  0% SAN";
            // without it the label would stay empty until the first change.
            this.SANPercent = 0;
        }

        /// <summary>
        /// Method to update the label for sanPercent value.
        /// </summary>
        private void UpdateSanPercentLabel()
        {
            // NAS gets the remainder of 100: for example SANPercent 30 gives "70% NAS  /  30%
            // SAN". N0 formats with no decimal places.
            this.SANPercentLabel = string.Format("{0:N0}% NAS  /  {1:N0}% SAN", 100 - SANPercent, SANPercent);
        }

        #region Private Class Definitions for commands

        /// <summary>
        /// Helper command to set requested capacity units.
        /// </summary>
        internal class SetRequestedCapacityUnitsCommand : ICommand
        {

            /// <summary>
            /// Set once in the constructor; Execute writes the unit to this view model.
            /// </summary>
            private StorageRequirementViewModel myVM;

            /// <summary>
            /// Constructor for SetRequestedCapacityUnitsCommand.
            /// </summary>
            /// <param name="srvm">argument srvm of type StorageRequirementViewModel</param>
            public SetRequestedCapacityUnitsCommand(StorageRequirementViewModel srvm)
            {
                this.myVM = srvm;
            }

            /// <summary>
            /// Method to determine whether or not CanExecute.
            /// </summary>
            /// <param name="parameter">argument parameter of type object</param>
            /// <returns>boolean.</returns>
            public bool CanExecute(object parameter)
            {
                // Always true, so controls bound to this command are never disabled by it.
                return true;
            }

            /// <summary>
            /// Disabled event, could just be removed.
            /// </summary>
            public event System.EventHandler CanExecuteChanged
            {
                // Subscriptions are discarded; with CanExecute constant there is nothing to
                // signal.
                add { }
                remove { }
            }

            /// <summary>
            /// Based on parameter, method sets the capacity units requirement.
            /// </summary>
            /// <param name="parameter">Argument parameter of type object.</param>
            public void Execute(object parameter)
            {
                // A null parameter is ignored; anything else becomes the unit through ToString
                // without a check, so only "TB" or "TiB" make one of the unit booleans true.
                if (parameter != null)
                {
                    this.myVM.RequestedCapacityUnits = parameter.ToString();
                }
            }
        }

        /// <summary>
        /// Helper command to set SAN percentage term.
        /// </summary>
        internal class SetSANPercentCommand : ICommand
        {

            /// <summary>
            /// Set once in the constructor; Execute writes the percentage to this view model.
            /// </summary>
            private StorageRequirementViewModel myVM;

            /// <summary>
            /// Constructor for SetSANPercentCommand.
            /// </summary>
            /// <param name="srvm">argument srvm of type StorageRequirementViewModel</param>
            public SetSANPercentCommand(StorageRequirementViewModel srvm)
            {
                this.myVM = srvm;
            }

            /// <summary>
            /// Method to determine whether or not CanExecute.
            /// </summary>
            /// <param name="parameter">argument parameter of type object</param>
            /// <returns>boolean.</returns>
            public bool CanExecute(object parameter)
            {
                // Always true, like the units command.
                return true;
            }

            /// <summary>
            /// Disabled event, could just be removed.
            /// </summary>
            public event System.EventHandler CanExecuteChanged
            {
                // Subscriptions are discarded, as in the units command.
                add { }
                remove { }
            }

            /// <summary>
            /// Based on parameter, method sets the SAN percentage requirement.
            /// </summary>
            /// <param name="parameter">Argument parameter of type object.</param>
            public void Execute(object parameter)
            {
                if (parameter != null)
                {
                    int tempInt = -1;

                    // TryParse sets its out value to 0 when parsing fails, so -1 is restored here;
                    // otherwise text such as "abc" would pass the range check and set SANPercent
                    // to 0.
                    if (!int.TryParse(parameter.ToString(), out tempInt))
                    {
                        tempInt = -1;
                    }

                    // Only 0 through 100 inclusive is applied: "40" sets 40, while "150" or "-5"
                    // leaves SANPercent unchanged. The SANPercent setter has no range check of its
                    // own, so this is the only bound on values coming through the command.
                    if ((tempInt >= 0) && (tempInt <= 100))
                    {
                        this.myVM.SANPercent = tempInt;
                    }
                }
            }
        }
        #endregion
    }
}
