/*
 * Thrown when a catalogue lookup finds no row, or more than one, for a key.
 */
#region Using Directives

using System;

#endregion

namespace GaldaLor.Synergy.Data
{
	[Serializable]
	public class DatabaseException : Exception
	{
		public DatabaseException(string message, Exception innerException) : base(message, innerException)
		{
		}

		public DatabaseException(string format, params object[] args) : base(String.Format(format, args))
		{
		}
	}
}
