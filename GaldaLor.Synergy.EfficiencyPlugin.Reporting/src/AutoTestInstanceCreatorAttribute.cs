/*
 * A data-less marker allowed once per method and not inherited, which the test runner looks for to
 * find its per-case instance factory.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    /// <summary>
    /// An attribute for automated test cases for marking the static method
    /// to be used to instantiate an object for each running test case.
    /// </summary>
    [AttributeUsage(AttributeTargets.Method, Inherited = false, AllowMultiple = false)]
    public sealed class AutoTestInstanceCreatorAttribute : Attribute
    {
        public AutoTestInstanceCreatorAttribute() { }
    }
}
