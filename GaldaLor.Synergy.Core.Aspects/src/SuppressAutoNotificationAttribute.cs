/*
 * Marks a property to be left out of automatic change notification, with an optional reason text.
 */
using System;

namespace GaldaLor.Synergy.Core.Aspects
{
    public sealed class SuppressAutoNotificationAttribute : Attribute
    {
        public SuppressAutoNotificationAttribute() : this(null) { }

        public SuppressAutoNotificationAttribute(string reason)
        {
            Reason = reason;
        }

        public string Reason { get; set; }
    }
}
