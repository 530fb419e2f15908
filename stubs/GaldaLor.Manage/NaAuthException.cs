/*
 * Stand-in for GaldaLor.Manage.NaAuthException: the storage system refused the login (HTTP 401).
 */
using System;

namespace GaldaLor.Manage
{
    public class NaAuthException : NaException
    {
        public NaAuthException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
