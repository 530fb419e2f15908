/*
 * Groups per-use-case options that the property grid shows as nested settings: thin-provisioning
 * values in UseCaseThinProvOptions and SATA disk choices in UseCaseDiskChoiceOptions. Both classes
 * keep their values in plain fields with defaults and raise PropertyChanged from each setter
 * through a protected helper. The event's backing field is marked NonSerialized, so a serialized
 * copy carries the values but no subscribers. ProvisioningOptionsConverter lets the grid expand
 * such an object while showing an empty summary on its collapsed row.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Provisioning options for a use case.
    /// </summary>
    [System.Serializable]
    public class UseCaseThinProvOptions : CustomRangeAttributeObject, INotifyPropertyChanged
    {
        [Category("Thin Provisioning")]
        [Bindable(true)]
        [DesignOnly(false)]
        [Description("How much free space we expect in SAN LUNs or NAS volumes.")]
        [CustomRange("0", "100")]
        [DisplayName("Expected free space (Percent)")]
        [Browsable(true)]
        [System.ComponentModel.ReadOnly(false)]
        public decimal ExpectedFreeSpace_Pct
        {
            // Defaults to 20 percent; CustomRange bounds it to 0 to 100.
            get { return expectedFreeSpace; }
            set
            {
                expectedFreeSpace = value;
                OnPropertyChanged("ExpectedFreeSpace_Pct");
            }
        }

        [Description("Should the GaldaLor solution thin-provision the free space?")]
        [Bindable(true)]
        [Category("Thin Provisioning")]
        [DisplayName("Enable thin provisioning for GaldaLor")]
        [Browsable(true)]
        [System.ComponentModel.ReadOnly(false)]
        [DesignOnly(false)]
        public bool GaldaLor_UseThinProvisioning
        {
            get { return this.galdaLor_UseThinProvisioning; }
            set
            {
                galdaLor_UseThinProvisioning = value;
                OnPropertyChanged("GaldaLor_UseThinProvisioning");
            }
        }

        /// <summary>
        /// A percentage of the expected free space, not of total capacity. With the defaults of 20
        /// and 80, this means 80 percent of the 20 percent that is expected to be free.
        /// </summary>
        [CustomRange("0", "100")]
        [Browsable(true)]
        [Category("Thin Provisioning")]
        [DisplayName("Proportion of free space to thin-provision (Percent)")]
        [Bindable(true)]
        [Description("How much of the free space should GaldaLor thin-provision?")]
        [System.ComponentModel.ReadOnly(false)]
        [DesignOnly(false)]
        public decimal GaldaLor_FreeSpaceProportionToThinProvision
        {
            get { return this.galdaLor_FreeSpaceProportionToThinProvision; }
            set
            {
                this.galdaLor_FreeSpaceProportionToThinProvision = value;
                OnPropertyChanged("GaldaLor_FreeSpaceProportionToThinProvision");
            }
        }

        protected void OnPropertyChanged(string name)
        {
            // The null check is needed because a field-like event is null when nobody has
            // subscribed, which is also the case after deserialization.
            if (this.PropertyChanged != null)
            {
                PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// Defaults for a new object: thin provisioning on, 20 percent free space, and 80 percent
        /// of that free space thin-provisioned.
        /// </summary>
        private bool galdaLor_UseThinProvisioning = true;
        private decimal expectedFreeSpace = 20;
        private decimal galdaLor_FreeSpaceProportionToThinProvision = 80;

        /// <summary>
        /// Raised when a property has been changed. 
        /// </summary>
        [field: System.NonSerialized]
        public event PropertyChangedEventHandler PropertyChanged;

    }


    /// <summary>
    /// ExpandableObjectConverter lets the grid open the object into its sub-properties. This
    /// subclass changes only the text shown on the collapsed row.
    /// </summary>
    internal class ProvisioningOptionsConverter : ExpandableObjectConverter
    {
        public override object ConvertTo(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value, Type destType)
        {
            // Returning an empty string replaces the type name the base converter would show. All
            // other target types go to the base converter.
            if (destType == typeof(string))
                return string.Empty;

            return base.ConvertTo(context, culture, value, destType);
        }
    }

    /// <summary>
    /// Options for the disk choice.
    /// </summary>
    [Serializable]
    public class UseCaseDiskChoiceOptions : INotifyPropertyChanged
    {
        [ReadOnly(false)]
        [Browsable(true)]
        [Description("Use SATA for the GaldaLor solution. Otherwise: FC or SAS.")]
        [DesignOnly(false)]
        [DisplayName("Use SATA for GaldaLor")]
        [Category("SATA")]
        [Bindable(true)]
        public bool GaldaLor_UseSata
        {
            // Defaults to true. When false, the description names FC or SAS as the disk type.
            get { return this.galdaLor_UseSata; }
            set
            {
                galdaLor_UseSata = value;
                OnPropertyChanged("GaldaLor_UseSata");
            }
        }

        [DesignOnly(false)]
        [Description("Use SATA for the un-optimized GaldaLor solution. Otherwise: FC or SAS.")]
        [Category("SATA")]
        [ReadOnly(false)]
        [Bindable(true)]
        [Browsable(true)]
        [DisplayName("Use SATA for the un-optimized solution")]
        public bool StatusQuo_UseSata
        { 
            // Defaults to false, so on a new object only the optimized solution is set to SATA.
            get { return statusQuo_UseSata; } 
            set 
            {
                statusQuo_UseSata = value;
                OnPropertyChanged("StatusQuo_UseSata");                
            }
        }

        protected void OnPropertyChanged(string name)
        {
            if (this.PropertyChanged != null)
            {
                PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(name));
            }
        }

        private bool galdaLor_UseSata = true;
        private bool statusQuo_UseSata;

        /// <summary>
        /// Raised when a property has been changed. 
        /// </summary>
        [field: System.NonSerialized]
        public event PropertyChangedEventHandler PropertyChanged;
    }
}
