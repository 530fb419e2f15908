/*
 * Validates the view model against its data annotation attributes through IDataErrorInfo, which
 * WPF bindings query. Error validates the whole object and joins the failure messages with line
 * breaks. IsValid treats a null or empty Error as valid, and the indexer validates one named
 * property the same way. Each read builds a fresh ValidationContext and result list, so no
 * validation result is cached between calls.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Reflection;

namespace GaldaLor.Synergy.Core.ViewModelSupport
{
    /// <summary>
    /// A base class for view models. Includes support for view model validation.
    /// </summary>
    public class BaseViewModel : IDataErrorInfo, INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Raises PropertyChanged for the named property; derived view models call it when a value
        /// that bindings read, such as Error or IsValid, has changed.
        /// </summary>
        protected virtual void OnPropertyChanged(string propertyName)
        {
            var handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Is the view model configured with valid values?
        /// </summary>
        public virtual bool IsValid
        {
            get
            {
                // Reading Error reruns validation of the whole object on every call, so IsValid
                // reflects the current property values.
                return string.IsNullOrEmpty(Error);
            }
        }

        /// <summary>
        /// The concatenation of all error messages encountered in the view model, or null if the view model has no errors.
        /// </summary>
        public virtual string Error
        {
            get
            {
                // No service provider or extra items are supplied, so validation attributes see
                // only the instance itself. Every attribute of every property is checked (not only
                // Required), so a value that fails its pattern makes the view model invalid.
                var context = new ValidationContext(this, serviceProvider: null, items: null);
                var results = new List<ValidationResult>();
                var isValid = Validator.TryValidateObject(this, context, results, true);
                if (isValid)
                {
                    // Returning null tells the binding there is no error.
                    return null;
                }
                var list = results.Select(x => x.ErrorMessage);
                // For example, two failing rules with messages A and B yield A, a newline, then B.
                return string.Join(Environment.NewLine, list);
            }
        }

        /// <summary>
        /// Validates the view model for a particular property.
        /// </summary>
        /// <param name="propertyName"></param>
        /// <returns>null if no errors, otherwise descriptions of the error(s).</returns>
        public virtual string this[string propertyName]
        {
            get
            {
                // MemberName lets the validator find the attributes declared on that one property.
                var context = new ValidationContext(this, serviceProvider: null, items: null) { MemberName = propertyName };
                // Reflection looks up a public property of the runtime type by its exact name.
                var info = GetType().GetProperty(propertyName);
                var value = info.GetValue(this, null) as string;
                var results = new List<ValidationResult>();
                var isValid = Validator.TryValidateProperty(value, context, results);
                if (isValid)
                {
                    return null;
                }
                var list = results.Select(x => x.ErrorMessage);
                return string.Join(Environment.NewLine, list);
            }
        }
    }
}
