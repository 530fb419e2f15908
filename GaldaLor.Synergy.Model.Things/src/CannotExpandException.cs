/*
 * Signals that expanding a RAID group was refused, with or without a message passed on to
 * Exception.
 */
using System;

namespace GaldaLor.Synergy.Model.Things
{
    /// <summary>
    /// An exception thrown when attempting to expand a raid group
    /// </summary>
    public class CannotExpandException : Exception
    {
        public CannotExpandException()
          : base()
        { }

        public CannotExpandException(String message)
          : base(message)
        { }
    }

}
