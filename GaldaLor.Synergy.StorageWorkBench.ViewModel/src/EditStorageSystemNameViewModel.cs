/*
 * The rename dialog of a storage system, as written before the AutoNotifyPropertyChanged aspect was
 * woven into it (StorageWorkBench.ViewModel.EditStorageSystemNameViewModelAutoNotifyProperty.cs is
 * that woven output, and the build weaves this class through the aspect instead). The constructor
 * splits the system's name on the backslash into one or two controller host names, showing the
 * second field only for two. Each name change reruns the DataAnnotations checks, which enable or
 * disable Save. Save writes the names back when no other system uses them; Save and Cancel both
 * end the dialog through the Mediator.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.StorageWorkBench.Util;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class EditStorageSystemNameViewModel : IDataErrorInfo
    {
        private StorageViewModel storageViewModel;
        private string controllerName1 = string.Empty;
        private string controllerName2 = string.Empty;

        public EditStorageSystemNameViewModel(StorageViewModel storageViewModel)
        {
            this.storageViewModel = storageViewModel;
            // A name with no backslash gives one part, meaning one controller. "a\b" gives the
            // names "a" and "b", and any parts after a second backslash are ignored.
            string[] system = this.storageViewModel.StorageSystemName.Split('\\');
            // IsVisible still has its default, Visible, at this point, so this setter validates
            // both names while the second is still empty.
            ControllerName1 = system[0];
            if (system.Length > 1)
            {
                ControllerName2 = system[1];
                IsVisible = Visibility.Visible;
                LabelContent = "Controller 1 Hostname:";
            }
            else
            {
                IsVisible = Visibility.Collapsed;
                LabelContent = "Controller Hostname:";
            }
            // This is set after the names, so Save starts enabled even if the names just failed
            // their checks. Each later edit recomputes it.
            IsSaveButtonEnabled = true;
            SaveButtonCommand = new ComposableCommand(SaveButtonPressed);
            CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
        }

        public ComposableCommand SaveButtonCommand { get; private set; }

        public ComposableCommand CancelButtonCommand { get; set; }

        public virtual bool IsValid
        {
            // Unlike ValidateControllerName, this checks ControllerName2 even when its field is
            // hidden.
            get { return string.IsNullOrEmpty(Error); }
        }

        public virtual string Error
        {
            get
            {
                var context = new ValidationContext(this, serviceProvider: null, items: null);
                var results = new List<ValidationResult>();
                // This overload of TryValidateObject checks only Required attributes, not the
                // RegularExpression patterns.
                if (Validator.TryValidateObject(this, context, results))
                {
                    return null;
                }
                return string.Join(Environment.NewLine, results.Select(x => x.ErrorMessage));
            }
        }

        public virtual string this[string propertyName]
        {
            // This is the IDataErrorInfo indexer that WPF bindings query for each property. An
            // empty string means the property has no error.
            get { return ValidatePropertyValue(propertyName); }
        }

        private string ValidatePropertyValue(string propertyName)
        {
            var context = new ValidationContext(this, serviceProvider: null, items: null) { MemberName = propertyName };
            // The property is found by reflection. A name that is not a property makes GetProperty
            // return null, and the call then throws. Values that are not strings become null
            // through the as cast.
            var value = GetType().GetProperty(propertyName).GetValue(this, null) as string;
            var results = new List<ValidationResult>();
            if (Validator.TryValidateProperty(value, context, results))
            {
                return string.Empty;
            }
            return string.Join(Environment.NewLine, results.Select(x => x.ErrorMessage));
        }

        public string LabelContent { get; set; }

        public Visibility IsVisible { get; set; }

        /// <summary>
        /// A RegularExpression check passes null and empty values, so Required is what rejects an
        /// empty name. A name must start with a letter, so "1ctl" fails.
        /// </summary>
        [RegularExpression(@"^[a-zA-Z]([a-zA-Z0-9-_]*)$", ErrorMessage = "Should starts with alphabets and no special characters allowed.")]
        [Required(ErrorMessage = "Controller 1 Name is required.")]
        public string ControllerName1
        {
            get { return controllerName1; }
            set
            {
                controllerName1 = value;
                ValidateControllerName();
            }
        }

        [Required(ErrorMessage = "Controller 2 Name is required.")]
        [RegularExpression(@"^[a-zA-Z]([a-zA-Z0-9-_]*)$", ErrorMessage = "Should starts with alphabets and no special characters allowed.")]
        public string ControllerName2
        {
            get { return controllerName2; }
            set
            {
                controllerName2 = value;
                ValidateControllerName();
            }
        }

        private void ValidateControllerName()
        {
            string validationMessage = string.Empty;
            // With one controller only the first name is checked, so the hidden, empty second name
            // does not block Save.
            if (IsVisible.Equals(Visibility.Collapsed))
            {
                validationMessage = ValidatePropertyValue("ControllerName1");
            }
            else
            {
                validationMessage = ValidatePropertyValue("ControllerName1") + ValidatePropertyValue("ControllerName2");
            }
            // Both messages are joined, and Save is enabled only when neither name has an error.
            IsSaveButtonEnabled = (validationMessage.Trim().Length == 0);
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsSaveButtonEnabled");
        }

        public bool IsSaveButtonEnabled { get; set; }

        private void SaveButtonPressed()
        {
            // The names are written back only when CheckIfSystemNameAlreadyExists returns true.
            // Otherwise nothing happens and the dialog stays open.
            if (storageViewModel.CheckIfSystemNameAlreadyExists(ControllerName1, ControllerName2))
            {
                // A single controller leaves ControllerName2 empty, so the name is stored without
                // a backslash, matching the split in the constructor.
                if (string.IsNullOrEmpty(ControllerName2))
                {
                    storageViewModel.StorageSystemName = ControllerName1;
                }
                else
                {
                    storageViewModel.StorageSystemName = ControllerName1 + @"\" + ControllerName2;
                }
                // ChangeStorageSystemName has the same value as CloseAggregateDialog, so sending
                // this view model closes the dialog that was registered under it.
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ChangeStorageSystemName, this);
            }
        }

        private void CancelButtonPressed()
        {
            // Cancel sends the same close message without writing the names back, so any edits are
            // dropped.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ChangeStorageSystemName, this);
        }
    }
}
