/*
 * Weaves change notification into a class at build time. It adds a PropertyChanged event and a
 * protected virtual OnPropertyChanged method unless the class already has them. It intercepts the
 * setters of the properties that SelectProperties picks. After a setter stores its value,
 * OnSetValue raises a notice for that property and then for each name listed in its
 * AlsoNotifyForDerivedProperties attributes. It uses the class's own OnPropertyChanged when one
 * exists.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Threading;

using GaldaLor.Synergy.Core.Interfaces;
using PostSharp.Aspects;
using PostSharp.Aspects.Advices;
using PostSharp.Aspects.Dependencies;
using PostSharp.Extensibility;
using PostSharp.Reflection;

namespace GaldaLor.Synergy.Core.Aspects
{
    [Serializable]
    [ProvideAspectRole(StandardRoles.DataBinding)]
    [IntroduceInterface(typeof(INotifyPropertyChanged), OverrideAction = InterfaceOverrideAction.Ignore)]
    [IntroduceInterface(typeof(IHaveOnPropertyChangedMethod), OverrideAction = InterfaceOverrideAction.Ignore)]
    [MulticastAttributeUsage(MulticastTargets.Class, Inheritance = MulticastInheritance.Strict)]
    public sealed class AutoNotifyPropertyChangedAttribute : InstanceLevelAspect, INotifyPropertyChanged, IHaveOnPropertyChangedMethod
    {
        public AutoNotifyPropertyChangedAttribute() { }

        /// <summary>
        /// The form placed on a single property, naming it as Class.Property.
        /// </summary>
        public AutoNotifyPropertyChangedAttribute(string qualifiedPropertyName)
        {
            QualifiedPropertyName = qualifiedPropertyName;
        }

        public string QualifiedPropertyName { get; private set; }

        /// <summary>
        /// Names of declared properties left out of notification, as if marked SuppressAutoNotification.
        /// </summary>
        public string[] AttributeExclusions { get; set; }

        /// <summary>
        /// Whether classes derived from the marked one are woven as well; they always are
        /// (MulticastInheritance.Strict).
        /// </summary>
        public bool Inherited { get; set; }

        #region Static

        /// <summary>
        /// Per-property cache of the names to notify, shared by every instance and every class the
        /// aspect is applied to.
        /// </summary>
        private static readonly Dictionary<PropertyInfo, IEnumerable<string>> allAffectedPropertyNames;

        static AutoNotifyPropertyChangedAttribute()
        {
            allAffectedPropertyNames = new Dictionary<PropertyInfo, IEnumerable<string>>();
        }

        private static IEnumerable<string> GetAllAffectedPropertyNames(PropertyInfo propertyInfo)
        {
            // Fills the cache on first use of a property, so the attribute lookup runs once per
            // PropertyInfo.
            lock (allAffectedPropertyNames)
            {
                if (allAffectedPropertyNames.ContainsKey(propertyInfo) == false)
                {
                    allAffectedPropertyNames[propertyInfo] = GetAllAffectedPropertyNamesFromScratch(propertyInfo);
                }

                return allAffectedPropertyNames[propertyInfo];
            }
        }

        private static IEnumerable<string> GetAllAffectedPropertyNamesFromScratch(PropertyInfo propertyInfo)
        {
            var directPropertyName = propertyInfo.Name;
            var propertyNamesFromAlsoNotifyForAttributes = GetPropertyNamesFromAlsoNotifyForAttributes(propertyInfo);

            // The property's own name always comes first. For example, Price marked with ("Total",
            // "Tax") yields Price, Total, Tax.
            return new[] { directPropertyName }.Concat(propertyNamesFromAlsoNotifyForAttributes);
        }

        private static IEnumerable<string> GetPropertyNamesFromAlsoNotifyForAttributes(PropertyInfo propertyInfo)
        {
            return propertyInfo.GetCustomAttributes(typeof(AlsoNotifyForDerivedPropertiesAttribute), true)
                               .Cast<AlsoNotifyForDerivedPropertiesAttribute>()
                               .SelectMany(a => a.DerivedAttributeNames);
        }

        #endregion

        #region Advices

        /// <summary>
        /// Bound to the target class's existing OnPropertyChanged when it has one. Otherwise it
        /// stays null, because the import is optional.
        /// </summary>
        [ImportMember("OnPropertyChanged", IsRequired = false)]
        public Action<string> BaseOnPropertyChanged;

        [IntroduceMember(Visibility = Visibility.Family, IsVirtual = true, OverrideAction = MemberOverrideAction.Ignore)]
        public void OnPropertyChanged(string propertyName)
        {
            // The field is read into a local first, so the handler list is read once.
            PropertyChangedEventHandler handler = _mPropertyChanged;
            if (handler != null)
            {
                handler(this.Instance, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Handlers belong to the woven instance and are excluded from serialization of the aspect.
        /// </summary>
        [NonSerialized]
        private PropertyChangedEventHandler _mPropertyChanged;

        [IntroduceMember(OverrideAction = MemberOverrideAction.Ignore)]
        public event PropertyChangedEventHandler PropertyChanged
        {
            add
            {
                PropertyChangedEventHandler eventHandler;
                PropertyChangedEventHandler temp = _mPropertyChanged;
                // Combines against a snapshot and publishes the result only if the field still
                // holds that snapshot. Otherwise it retries with the newer value.
                do
                {
                    eventHandler = temp;
                    var combination = (PropertyChangedEventHandler)Delegate.Combine(eventHandler, value);
                    temp = Interlocked.CompareExchange<PropertyChangedEventHandler>(ref _mPropertyChanged, combination, eventHandler);
                }
                while (temp != eventHandler);
            }
            // Uses the same compare-and-retry loop as add, removing instead of combining.
            remove
            {
                PropertyChangedEventHandler eventHandler;
                PropertyChangedEventHandler temp = _mPropertyChanged;
                do
                {
                    eventHandler = temp;
                    var deletion = (PropertyChangedEventHandler)Delegate.Remove(eventHandler, value);
                    temp = Interlocked.CompareExchange<PropertyChangedEventHandler>(ref _mPropertyChanged, deletion, eventHandler);
                }
                while (temp != eventHandler);
            }
        }

        [OnLocationSetValueAdvice, MethodPointcut("SelectProperties")]
        public void OnSetValue(LocationInterceptionArgs args)
        {
            if (args.Value == args.GetCurrentValue())
            {
                return;
            }

            // The value is stored before any notice goes out, so listeners that read the property
            // see the new value.
            args.ProceedSetValue();

            // Prefers the class's own method so that its overrides or extra logic run.
            Action<string> onPropertyChanged = this.BaseOnPropertyChanged ?? OnPropertyChanged;
            IEnumerable<string> allAffectedPropertyNamesIncludingSelf = GetAllAffectedPropertyNames(args.Location.PropertyInfo);
            foreach (var allAffectedPropertyName in allAffectedPropertyNamesIncludingSelf)
            {
                onPropertyChanged(allAffectedPropertyName);
            }
        }

        #endregion

        #region Contenders

        private IEnumerable<PropertyInfo> SelectProperties(Type type)
        {
            // DeclaredOnly leaves out properties inherited from base classes.
            const BindingFlags DeclaredInstanceProperty = BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly;
            return type.GetProperties(DeclaredInstanceProperty).Where(IsValidTargetProperty)
                       .Where(property => AttributeExclusions == null || !AttributeExclusions.Contains(property.Name));
        }

        private static bool IsValidTargetProperty(PropertyInfo property)
        {
            // Read-only properties have no setter to intercept, and marked properties opt out. The
            // marker is also found when it is inherited.
            return property.CanWrite && !property.IsDefined(typeof(SuppressAutoNotificationAttribute), true);
        }

        #endregion
    }
}
