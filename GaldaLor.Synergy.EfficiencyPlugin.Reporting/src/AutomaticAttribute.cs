/*
 * A data-less class marker, allowed once and not inherited, that selects a class for the
 * exhaustive random-parameter testing its summary describes.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    /// <summary>
    /// An attribute indicating that public methods on a class should be exhaustively
    /// automatically tested with randomly-generate parameters.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class, Inherited = false, AllowMultiple = false)]
    public sealed class AutomaticAttribute : Attribute
    {
        public AutomaticAttribute()
        {
        }
    }
}
