/*
 * Exception that carries a CommandRunnerExceptionStatus alongside its message, with an optional
 * inner exception.
 */
using System;

namespace Synergy.AsupFetch {
    public class CommandRunnerException : Exception {
        public CommandRunnerException(CommandRunnerExceptionStatus status, string message) : base(message) {
            Status = status;
        }
        
        public CommandRunnerException(CommandRunnerExceptionStatus status, string message, Exception innerException) : base(message, innerException) {
            Status = status;
        }

        /// <summary>
        /// Set once, by either constructor.
        /// </summary>
        public CommandRunnerExceptionStatus Status { get; private set; }
    }
}
