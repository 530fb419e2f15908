/*
 * Marks a class as an automated test case; each class takes it at most once and subclasses do not
 * inherit it, and Disabled defaults to false unless set where it is applied.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    /// <summary>
    /// An attribute for automated test cases that are responsible
    /// for ensuring the happy function of the behavior of library code.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class, Inherited = false, AllowMultiple = false)]
    public sealed class AutoTestAttribute : Attribute
    {
        public AutoTestAttribute()
        {
            this.Disabled = false;
        }

        public bool Disabled { get; set; }
    }
}
