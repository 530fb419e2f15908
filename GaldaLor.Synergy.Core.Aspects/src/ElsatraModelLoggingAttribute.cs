/*
 * The model-logging aspect the model classes name, with its Mode. Its logging is not in this source tree;
 * here it is a marker only.
 */
using System;

namespace GaldaLor.Synergy.Core.Logging.Aspects
{
    public enum ElsatraModelLoggingMode
    {
        CopyAndPaste
    }

    [AttributeUsage(AttributeTargets.Class)]
    public sealed class ElsatraModelLoggingAttribute : Attribute
    {
        public ElsatraModelLoggingMode Mode { get; set; }
    }
}
