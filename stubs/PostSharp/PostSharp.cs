/*
 * Stands in for the PostSharp aspect library: only the types and members GaldaLor.Synergy.Core.Aspects
 * and GaldaLor.Synergy.Core.ModelSupport use. PostSharp's weaver is not available: [AutoNotifyPropertyChanged]
 * classes are woven at build time by Fody running the PostSharpAspects weaver beside this file (Weaver/,
 * opted into through AspectWeaving.props). The advice attributes below are inert markers.
 */
using System;
using System.Reflection;
using PostSharp.Reflection;

namespace PostSharp.Aspects
{
    /// <summary>An aspect with one instance per target object; CreateInstance copies it for one target.</summary>
    [Serializable]
    [AttributeUsage(AttributeTargets.All, AllowMultiple = true, Inherited = true)]
    public abstract class InstanceLevelAspect : Attribute
    {
        [NonSerialized] private object instance;

        /// <summary>The target object this copy of the aspect serves.</summary>
        public object Instance { get { return instance; } }

        public virtual object CreateInstance(AdviceArgs adviceArgs)
        {
            var copy = (InstanceLevelAspect)MemberwiseClone();
            copy.instance = adviceArgs.Instance;
            return copy;
        }

        public virtual void RuntimeInitializeInstance() { }
    }

    public class AdviceArgs
    {
        public AdviceArgs(object instance) { Instance = instance; }

        public object Instance { get; private set; }
    }

    /// <summary>Arguments of an intercepted property setter.</summary>
    public abstract class LocationInterceptionArgs : AdviceArgs
    {
        protected LocationInterceptionArgs(object instance) : base(instance) { }

        public object Value { get; set; }
        public LocationInfo Location { get; set; }
        public abstract object GetCurrentValue();
        public abstract void ProceedSetValue();
    }
}

namespace PostSharp.Reflection
{
    public class LocationInfo
    {
        public LocationInfo(PropertyInfo propertyInfo) { PropertyInfo = propertyInfo; }

        public PropertyInfo PropertyInfo { get; private set; }
    }

    public enum Visibility { Public, Family }
}

namespace PostSharp.Aspects.Advices
{
    public enum InterfaceOverrideAction { Fail, Ignore }
    public enum MemberOverrideAction { Fail, Ignore }

    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
    public sealed class IntroduceInterfaceAttribute : Attribute
    {
        public IntroduceInterfaceAttribute(Type interfaceType) { InterfaceType = interfaceType; }
        public Type InterfaceType { get; private set; }
        public InterfaceOverrideAction OverrideAction { get; set; }
    }

    [AttributeUsage(AttributeTargets.Field | AttributeTargets.Property)]
    public sealed class ImportMemberAttribute : Attribute
    {
        public ImportMemberAttribute(string memberName) { MemberName = memberName; }
        public string MemberName { get; private set; }
        public bool IsRequired { get; set; }
    }

    [AttributeUsage(AttributeTargets.Method | AttributeTargets.Event | AttributeTargets.Property)]
    public sealed class IntroduceMemberAttribute : Attribute
    {
        public Visibility Visibility { get; set; }
        public bool IsVirtual { get; set; }
        public MemberOverrideAction OverrideAction { get; set; }
    }

    [AttributeUsage(AttributeTargets.Method)]
    public sealed class OnLocationSetValueAdviceAttribute : Attribute { }

    [AttributeUsage(AttributeTargets.Method)]
    public sealed class MethodPointcutAttribute : Attribute
    {
        public MethodPointcutAttribute(string methodName) { MethodName = methodName; }
        public string MethodName { get; private set; }
    }
}

namespace PostSharp.Aspects.Dependencies
{
    public static class StandardRoles
    {
        public const string DataBinding = "DataBinding";
    }

    [AttributeUsage(AttributeTargets.Class)]
    public sealed class ProvideAspectRoleAttribute : Attribute
    {
        public ProvideAspectRoleAttribute(string role) { Role = role; }
        public string Role { get; private set; }
    }
}

namespace PostSharp.Extensibility
{
    [Flags]
    public enum MulticastTargets { Class = 1 }
    public enum MulticastInheritance { None, Strict }

    [AttributeUsage(AttributeTargets.Class)]
    public sealed class MulticastAttributeUsageAttribute : Attribute
    {
        public MulticastAttributeUsageAttribute(MulticastTargets validOn) { ValidOn = validOn; }
        public MulticastTargets ValidOn { get; private set; }
        public MulticastInheritance Inheritance { get; set; }
    }
}

namespace PostSharp
{
    /// <summary>
    /// Post.Cast: casts an object to an interface that weaving adds to its class (the woven class
    /// holds the interface when the cast runs).
    /// </summary>
    public static class Post
    {
        public static TTarget Cast<TSource, TTarget>(TSource instance) where TSource : class where TTarget : class
        {
            return (TTarget)(object)instance;
        }
    }
}
