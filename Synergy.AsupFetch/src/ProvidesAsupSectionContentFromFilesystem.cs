/*
 * Base for providers that read from local storage, adding the source file name and a slot for an
 * error message.
 */
using System;

namespace Synergy.AsupFetch
{
    public abstract class ProvidesAsupSectionContentFromFilesystem : ProvidesAsupSectionContent
    {
        public String FileName { get; protected set; }
        public String ErrorMessage { get; protected set; }
    }
}
