/*
 * Stand-in for GaldaLor.Manage.NaException: a failed management-API call. A network failure keeps
 * its WebException as InnerException.
 */
using System;

namespace GaldaLor.Manage
{
    public class NaException : Exception
    {
        public NaException(string message) : base(message)
        {
        }

        public NaException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
