/*
 * Gives scenario data objects a readable text form and sets up property-change notification at
 * runtime. ToString uses reflection to read an optional Name property. The constructor,
 * InitializeAspects and OnDeserializing each bind a new notification aspect to OnPropertyChanged,
 * so objects that are created, re-initialized or deserialized all raise notifications.
 */
using System;
using System.Reflection;
using System.Runtime.Serialization;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    /// <summary>
    /// Basic class implementation for child models to inherit from. (For ScenarioRow related models.)
    /// </summary>
    [Serializable]
    [AutoNotifyPropertyChanged]
    public class BelongsToScenario : BelongsToModel
    {
        #region Public Methods
        public override string ToString()
        {
            // For a type whose Name is "Alpha", this gives the type name, then "Alpha" in quotes,
            // then the identifier in parentheses; with no Name the quotes are empty.
            return String.Format("{0} \"{1}\" ({2})",
                                 GetType().ToString(),
                                 GetName() ?? String.Empty,
                                 Identifier.ToString());
        }
        #endregion

        private string GetName()
        {
            // The lookup runs on the runtime type, so a Name declared only by a subclass is found.
            PropertyInfo nameInfo = GetType().GetProperty("Name");
            if (nameInfo == null)
            {
                return null;
            }

            // The cast throws if Name is not a string.
            return (string) nameInfo.GetValue(this, null);
        }

        #region Custom Aspect Attributes

        private AutoNotifyPropertyChangedAttribute _autoNotifyPropertyChangedAttribute;

        public BelongsToScenario()
        {
            _autoNotifyPropertyChangedAttribute = new AutoNotifyPropertyChangedAttribute
                                                      {
                                                          BaseOnPropertyChanged = OnPropertyChanged
                                                      };
            _autoNotifyPropertyChangedAttribute.RuntimeInitializeInstance();
        }

        protected override void InitializeAspects()
        {
            // Base aspects are set up before this class's own.
            base.InitializeAspects();
            _autoNotifyPropertyChangedAttribute = new AutoNotifyPropertyChangedAttribute
            {
                BaseOnPropertyChanged = OnPropertyChanged
            };
            _autoNotifyPropertyChangedAttribute.RuntimeInitializeInstance();
        }

        /// <summary>
        /// Serialization through [Serializable] does not run the constructor, so the aspect must be
        /// rebuilt here.
        /// </summary>
        [OnDeserializing]
        public void OnDeserializing(StreamingContext streamingContext)
        {
            _autoNotifyPropertyChangedAttribute = new AutoNotifyPropertyChangedAttribute
            {
                BaseOnPropertyChanged = OnPropertyChanged
            };
            _autoNotifyPropertyChangedAttribute.RuntimeInitializeInstance();
        }

        #endregion
    }
}
