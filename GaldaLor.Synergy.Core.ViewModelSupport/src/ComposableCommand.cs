/*
 * Wraps a delegate as a WPF ICommand whose availability can follow a boolean property on an object
 * that raises PropertyChanged. The watching constructor reads that property once by reflection to
 * seed a cached flag, then subscribes. Later notifications for the property refresh the cache and
 * raise CanExecuteChanged only when the value actually flips. CanExecute returns the cached flag,
 * and Execute calls whichever delegate the command was built with.
 */
using System;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Input;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    public class ComposableCommand : ICommand
    {
        public ComposableCommand(Action action)
        {
            if (action == null)
            {
                throw new ArgumentNullException("action");
            }

            this.execute = action;
        }

        public ComposableCommand(Action<object> action)
        {
            if (action == null)
            {
                throw new ArgumentNullException("action");
            }

            this.executeWithParam = action;
        }

        /// <summary>
        /// Chains to the parameterless constructor, so watched commands store only the no-argument
        /// action.
        /// </summary>
        public ComposableCommand(Action action,
                                 INotifyPropertyChanged objectToWatch,
                                 string propertyName)
            : this(action)
        {
            if (objectToWatch == null)
            {
                throw new ArgumentNullException("viewModel");
            }

            if (propertyName == null)
            {
                throw new ArgumentNullException("propertyName");
            }

            this.model = objectToWatch;
            this.canExecutePropertyName = propertyName;
            // The name must match a property on the runtime type of the watched object, and an
            // unmatched name throws before any subscription is made.
            this.watchedProperty = objectToWatch.GetType().GetProperty(propertyName);
            if (this.watchedProperty == null)
            {
                throw new ArgumentOutOfRangeException(propertyName);
            }

            // Seeding from the current value makes the command correct before any change
            // notification arrives.
            canExecute = this.CurrentValueOfWatchedProperty;

            // The watched object holds a reference to this command through the handler, and
            // nothing here removes it.
            this.model.PropertyChanged += this.ViewModel_PropertyChanged;
        }

        private string canExecutePropertyName;
        private Action execute;
        private Action<object> executeWithParam;
        private INotifyPropertyChanged model;
        private PropertyInfo watchedProperty;
        /// <summary>
        /// Defaults to true, so a command built without a watched property is always executable.
        /// </summary>
        private bool canExecute = true;

        private bool CurrentValueOfWatchedProperty
        {
            // The watched property must hold a bool, because the value is unboxed directly.
            get { return (bool) watchedProperty.GetValue(model, null); }
        }

        #region ICommand Members

        public event EventHandler CanExecuteChanged;

        public bool CanExecute(object parameter)
        {
            return canExecute;
        }

        public void Execute(object parameter)
        {
            // A command built from a parameterless action ignores the parameter, and any other
            // command passes it to the action that takes it.
            if (null == this.executeWithParam)
            {
                this.execute();
            }
            else
            {
                this.executeWithParam(parameter);
            }
        }

        #endregion

        #region Notification of PropertyChanged events

        private void ViewModel_PropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            // Only notifications naming the watched property, or all properties, matter, and all
            // others are ignored.
            if (string.IsNullOrEmpty(args.PropertyName) || args.PropertyName.Equals(canExecutePropertyName))
            {
                var currentValueOfWatchedProperty = this.CurrentValueOfWatchedProperty;
                // Comparing with the cached flag means a flip from true to false fires the event
                // once, while repeated notifications with the same value fire nothing.
                if (currentValueOfWatchedProperty != canExecute)
                {
                    canExecute = currentValueOfWatchedProperty;
                    if (CanExecuteChanged != null)
                    {
                        CanExecuteChanged(this, EventArgs.Empty);
                    }
                }
            }
        }

        #endregion
    }
}
