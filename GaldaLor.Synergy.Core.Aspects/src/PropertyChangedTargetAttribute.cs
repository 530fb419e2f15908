/*
 * Marks a class whose change notification is declared property by property
 * ([AutoNotifyPropertyChanged] on single properties) rather than on the class itself.
 */
using System;

namespace GaldaLor.Synergy.Core.Aspects
{
    [AttributeUsage(AttributeTargets.Class)]
    public sealed class PropertyChangedTargetAttribute : Attribute
    {
    }
}
