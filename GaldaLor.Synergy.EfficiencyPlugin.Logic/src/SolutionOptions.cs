/*
 * Holds a study's editable cost and environment settings and announces each change through
 * PropertyChanged, so a property grid or data binding can show and edit them. Currency and cost
 * basis move together: choosing a currency swaps the cost basis and resets the power and
 * floor-space costs to that basis's defaults. Rack geometry, power usage effectiveness and the
 * release string are left alone by a currency change. The event's subscribers are not written by
 * binary serialization, so a deserialized copy starts with none.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Threading;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic 
{
    /// <summary>
    /// A public container for all the options possible for Storage Efficiency
    /// </summary>
    [Serializable]
    public class SolutionOptions : INotifyPropertyChanged
    {        
        /// <summary>
        /// The currency and cost basis fields are changed together, by the constructor and by the
        /// Currency setter; CostBasis exposes the basis without a setter.
        /// </summary>
        private CostCurrency currency;
        private ICostBasis costBasis;
        
        /// <summary>
        /// NonSerialized keeps listeners such as bound controls out of the serialized options;
        /// after deserialization the field is null until someone subscribes, and OnPropertyChanged
        /// allows for that.
        /// </summary>
        [NonSerialized]
        private PropertyChangedEventHandler propertyChanged;

        /// <summary>
        /// Subscription takes no lock: each accessor builds a combined or reduced delegate from the
        /// value it last read and publishes it with CompareExchange only if the field still holds
        /// that value. If another thread changed it in between, the loop retries with the fresh
        /// value, so no concurrent add or remove is lost.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged
        {
            add
            {
                PropertyChangedEventHandler handler = this.propertyChanged;
                PropertyChangedEventHandler handler2;
                do
                {
                    handler2 = handler;
                    PropertyChangedEventHandler value2 = (PropertyChangedEventHandler)Delegate.Combine(handler2, value);
                    handler = Interlocked.CompareExchange<PropertyChangedEventHandler>(ref this.propertyChanged, value2, handler2);
                }
                while (!ReferenceEquals(handler, handler2));
            }
            remove
            {
                PropertyChangedEventHandler handler = this.propertyChanged;
                PropertyChangedEventHandler handler2;
                do
                {
                    handler2 = handler;
                    PropertyChangedEventHandler value2 = (PropertyChangedEventHandler)Delegate.Remove(handler2, value);
                    handler = Interlocked.CompareExchange<PropertyChangedEventHandler>(ref this.propertyChanged, value2, handler2);
                }
                while (!ReferenceEquals(handler, handler2));
            }
        }

        // These defaults are estimates; if they are changed also
        // change these in USD and EUR CostBasis's.
        private decimal _costOfPower_perKwH = 0.1013m;
        // cost per kwH
        private decimal _costOfFloorSpace_perSquareMetre_perMonth = 16.67m;
        /// <summary>
        /// Rack geometry does not depend on the cost basis and keeps its value across currency
        /// changes.
        /// </summary>
        private decimal _floorSpacePerRack = 6;    // square metres
        private decimal _rackUnitPerRack = 42;     // RU's
        private decimal powerUsageEffectiveness = 2.0m;
        // no units
        private String dataONTAPVersion = "Auto";
       
        /// <summary>
        /// Starts in US dollars, so the cost field initializers above are overwritten by the dollar
        /// basis defaults. The "Auto" release initializer is replaced by the version of the
        /// effective release from a new PlatformModelRequest. The setter raises PropertyChanged,
        /// but nobody can be subscribed during construction.
        /// </summary>
        public SolutionOptions()
        {
            this.costBasis = new DollarCostBasis();
            this.currency = this.costBasis.Currency;
            this._costOfFloorSpace_perSquareMetre_perMonth = this.costBasis.DefaultCostOfFloorSpace_perSquareMetre_perMonth;
            this._costOfPower_perKwH = this.costBasis.DefaultCostOfPower_perKwH;
            this.DataONTAPVersion = new PlatformModelRequest().EffectiveRelease.Version;
        }

        /// <summary>
        /// The cost basis matching the selected currency; not editable.
        /// </summary>
        [Browsable(false)]
        public ICostBasis CostBasis
        {
            get
            {
                return this.costBasis;
            }
        }

        #region Cost Basis 
        /// <summary>
        /// 
        /// In currency combo box when we select euro or dollers 
        /// the cost basis is replaced and the floor space and
        /// cost of power values are reset to its defaults
        /// 
        /// </summary>        
        [DesignOnly(false)]
        [Bindable(true)]
        [Browsable(true)]
        [Category("Currency")]        
        [GaldaLorDisplayName("DisplayName_Currency")]
        [GaldaLorDescription("Description_Currency")]
        [ReadOnly(false)]
        public CostCurrency Currency
        {
            get
            {
                return this.currency;
            }
            set
            {
                // Setting the current currency again does nothing, so user-edited costs survive. A
                // real switch, for example USD to EUR, installs a EuroCostBasis and overwrites
                // both the power cost and the floor-space cost with its defaults, which discards
                // any edits.
                if (this.currency != value)
                {
                    this.currency = value;
                    if (value == CostCurrency.USD)
                    {
                        this.costBasis = new DollarCostBasis();                        
                    }
                    else if (value == CostCurrency.EUR)
                    {
                        this.costBasis = new EuroCostBasis();
                    }
                    this._costOfFloorSpace_perSquareMetre_perMonth = this.costBasis.DefaultCostOfFloorSpace_perSquareMetre_perMonth;
                    this._costOfPower_perKwH = this.costBasis.DefaultCostOfPower_perKwH;
                    // Only Currency is announced; the two reset costs raise no events of their
                    // own, so views that show them need to refresh on this notification.
                    this.OnPropertyChanged("Currency");
                }
            }
        }

        /// <summary>
        /// 
        /// Cost of power based on cost basis this values will change .
        /// </summary>
        [DesignOnly(false)]
        [Bindable(true)]        
        [Browsable(true)]
        [Category("Power")]
        [GaldaLorDisplayName("DisplayName_Power")]        
        [GaldaLorDescription("Description_Power")]
        [ReadOnly(false)]
        public decimal CostOfPower_perKwH
        {
            get
            {
                return this._costOfPower_perKwH;
            }
            // Any decimal is accepted, including zero or negative, and the change is announced
            // even when the value is the same.
            set
            {
                this._costOfPower_perKwH = value;
                this.OnPropertyChanged("CostOfPower_perKwH");
            }
        }
        /// <summary>
        /// 
        /// Cost Of Floor Space will change based on cost basis values.
        /// </summary>
        [DesignOnly(false)]
        [Bindable(true)]        
        [Browsable(true)]
        [Category("Floor Space")]
        [GaldaLorDisplayName("DisplayName_FloorSpacePerSquareMetre")]        
        [GaldaLorDescription("Description_FloorSpacePersquaremetre")]
        [ReadOnly(false)]
        public decimal CostOfFloorSpace_perSquareMetre_perMonth
        {
            get
            {
                return this._costOfFloorSpace_perSquareMetre_perMonth;
            }
            set
            {
                // Stored as given; the next currency switch overwrites it with the new basis
                // default.
                this._costOfFloorSpace_perSquareMetre_perMonth = value;
                this.OnPropertyChanged("CostOfFloorSpace_perSquareMetre_perMonth");
            }
        }
        #endregion Cost Basis
        
        [DesignOnly(false)]        
        [Bindable(true)]
        [Browsable(true)]
        [Category("Floor Space")]
        [GaldaLorDisplayName("DisplayName_FloorSpacePerRack")]
        [GaldaLorDescription("Description_FloorSpacePerRack")]
        [ReadOnly(false)]
        public decimal FloorSpacePerRack
        {
            get
            {
                return this._floorSpacePerRack;
            }
            // Stored without checks and not reset by currency changes.
            set
            {
                this._floorSpacePerRack = value;
                this.OnPropertyChanged("FloorSpacePerRack");
            }
        }

        [DesignOnly(false)]        
        [Bindable(true)]
        [Browsable(true)]
        [Category("Floor Space")]        
        [GaldaLorDisplayName("DisplayName_RUPerRack")]
        [GaldaLorDescription("Description_RUPerRack")]
        [ReadOnly(false)]
        public decimal RackUnitPerRack
        {
            get
            {
                return this._rackUnitPerRack;
            }
            // Stored without checks and not reset by currency changes.
            set
            {
                this._rackUnitPerRack = value;
                this.OnPropertyChanged("RackUnitPerRack");
            }
        }
        
        [DesignOnly(false)]
        [Bindable(true)]        
        [Browsable(true)]
        [Category("Power")]
        [GaldaLorDescription("Description_PUE")]
        [GaldaLorDisplayName("DisplayName_PUE")]
        [ReadOnly(false)]
        public decimal PowerUsageEffectiveness
        {
            get
            {
                return this.powerUsageEffectiveness;
            }
            // Stored without checks; a value of zero is accepted like any other.
            set
            {
                this.powerUsageEffectiveness = value;
                this.OnPropertyChanged("PowerUsageEffectiveness");
            }
        }

        /// <summary>
        /// Gets or sets the user selected Data ONTAP version.
        /// </summary>
        [DesignOnly(false)]
        [Bindable(true)]        
        [Browsable(true)]
        [Category("ONTAP Version")]
        [GaldaLorDescription("Description_ONTAPVersion")]
        [ReadOnly(false)]        
        [GaldaLorDisplayName("DisplayName_ONTAPVersion")]
        [TypeConverter(typeof(StringTypeConverter))]
        public string DataONTAPVersion
        {
            get
            {
                return this.dataONTAPVersion;
            }
            // Stored as given, with no check against the known releases.
            set
            {
                this.dataONTAPVersion = value;
                this.OnPropertyChanged("DataONTAPVersion");
            }
        }
        /// <summary>
        /// Raises PropertyChanged with the property's name, and does nothing when there are no
        /// subscribers, as after deserialization.
        /// </summary>
        protected void OnPropertyChanged(string name)
        {
            if  (this.propertyChanged != null)
            {
                this.propertyChanged(this, new PropertyChangedEventArgs(name));
            }
        }
    }
}
