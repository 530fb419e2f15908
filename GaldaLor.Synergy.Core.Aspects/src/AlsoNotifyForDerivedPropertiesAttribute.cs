/*
 * Marks a property so that each change to it also raises change notices for the listed dependent
 * property names.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Core.Aspects
{
    public class AlsoNotifyForDerivedPropertiesAttribute : Attribute
    {
        public AlsoNotifyForDerivedPropertiesAttribute(params string[] derivedAttributeNames)
        {
            DerivedAttributeNames = derivedAttributeNames;
        }

        public IEnumerable<string> DerivedAttributeNames { get; private set; }
    }
}
