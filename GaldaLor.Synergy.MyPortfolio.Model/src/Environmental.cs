/*
 * Holds the power, heat, weight and rack-space figures for one storage component (a controller, a
 * controller with internal drives, or a shelf), along with how many of it there are. Amps, Watts,
 * VA, BTU and Weight keep their values in private fields and call OnPropertyChanged from their
 * setters, so bound views hear about each assignment. The other figures are plain auto-properties.
 * OnPropertyChanged raises the PropertyChanged event, and the explicit
 * IHaveOnPropertyChangedMethod member forwards to that same virtual method, so callers reaching
 * the class through the interface raise the same event.
 */
#region Usings
using System;
using System.ComponentModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
#endregion

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    [AutoNotifyPropertyChanged]
    public class Environmental : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        /// <summary>
        /// Kinds of component a set of figures can describe; ComponentType holds one of these.
        /// </summary>
        public enum Type
        {
            Controller,
            ControllerWithInternalDrives,
            Shelf,
            Embedded
        }

        /// <summary>
        /// Backing stores for the five properties whose setters raise change notification.
        /// </summary>
        private Decimal amps;
        private Decimal watts;
        private Decimal va;
        private Decimal btu;
        private Decimal weight;

        /// <summary>
        /// Represents a powered component
        /// </summary>
        public object ComponentId { get; set; }

        /// <summary>
        /// Represents a powered component type.
        /// </summary>
        public Type ComponentType { get; set; }

        /// <summary>
        /// Represents a powered component as a string.
        /// </summary>
        public string Component { get; set; }

        /// <summary>
        /// Represents the number of components.
        /// </summary>
        public int Quantity { get; set; }

        /// <summary>
        /// Represents the steady state amperage of the product.
        /// </summary>
        public Decimal Amps
        {
            get { return amps; }
            set
            {
                // The field is assigned before the event fires, so handlers reading Amps see the
                // new value; the event fires on every assignment, even when the value is
                // unchanged.
                amps = value;
                OnPropertyChanged("Amps");
            }
        }

        /// <summary>
        /// Represents the energy required to start the product.
        /// </summary>
        public Decimal Inrush { get; set; }

        /// <summary>
        /// Represents the nominal power of the product.
        /// </summary>
        public Decimal Watts
        {
            get { return watts; }
            set
            {
                watts = value;
                OnPropertyChanged("Watts");
            }
        }

        /// <summary>
        /// Represents the nominal potential power of the product.
        /// </summary>
        public Decimal VA
        {
            get { return va; }
            set
            {
                va = value;
                OnPropertyChanged("VA");
            }
        }

        /// <summary>
        /// Represents the amount of space in a rack.
        /// </summary>
        public Decimal RackUnits { get; set; }

        /// <summary>
        /// Represents the number of power outlets.
        /// </summary>
        public Decimal Outlets { get; set; }

        /// <summary>
        /// Represents the nominal rate a product produces heat.
        /// </summary>
        public Decimal BTU
        {
            get { return btu; }
            set
            {
                btu = value;
                OnPropertyChanged("BTU");
            }
        }

        /// <summary>
        /// Represents the mass of the product.
        /// </summary>
        public Decimal Weight
        {
            get { return weight; }
            set
            {
                weight = value;
                OnPropertyChanged("Weight");
            }
        }

        #region Events

        /// <summary>
        /// Event for when changing a property.
        /// </summary>
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// On property changed functionality.
        /// </summary>
        /// <param name="propertyName">Property name that has changed.</param>
        protected virtual void OnPropertyChanged(string propertyName)
        {
            // Copying the delegate to a local means a handler removed between the null check and
            // the call cannot turn the invocation into a null dereference; with no subscribers
            // nothing is raised.
            var handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Explicit implementation keeps this member off the public surface of the class while
        /// letting interface callers reach the protected virtual method and any override of it.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            OnPropertyChanged(propertyName);
        }

        #endregion Events
    }
}
