/*
 * An object known by a Guid, which stores use as its key; GetNewIdentifier gives it a fresh one.
 */
using System;

namespace GaldaLor.Synergy.Core.Interfaces
{
    public interface IHaveGloballyUniqueIdentifier
    {
        Guid Identifier { get; }
        void GetNewIdentifier();
    }
}
