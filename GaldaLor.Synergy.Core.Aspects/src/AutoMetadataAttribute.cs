/*
 * Marks a view-model property with the name of a shadow property that describes it
 * (ShadowPropertyName, such as "StorageSystemDescriptor"). Nothing reads the shadow names: the
 * mark changes nothing in how the property is built or notifies.
 */
using System;

namespace GaldaLor.Synergy.Core.Aspects
{
    [AttributeUsage(AttributeTargets.Property)]
    public sealed class AutoMetadataAttribute : Attribute
    {
        public string ShadowPropertyName { get; set; }
    }
}
