/*
 * Marks one property of an AutoNotifyPropertyChanged class as notifying when set.
 */
using System;

namespace GaldaLor.Synergy.Core.Aspects
{
    [AttributeUsage(AttributeTargets.Property)]
    public sealed class AutoNotifyPropertyAttribute : Attribute
    {
    }
}
