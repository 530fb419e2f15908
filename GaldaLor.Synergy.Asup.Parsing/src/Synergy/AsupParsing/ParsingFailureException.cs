/*
 * An exception type for parsing failures. It adds nothing to ParsingException beyond the usual
 * constructors and is serializable.
 */
using System;
using System.Runtime.Serialization;
using System.Security.Permissions;

namespace GaldaLor.Synergy.Asup.Parsing
{
	[System.Serializable()]
	public class ParsingFailureException : ParsingException
	{
		
		public ParsingFailureException(string message)
			: base(message)
		{
		}
		
		public ParsingFailureException(string message, Exception inner)
			: base(message, inner)
		{
		}
		
		/// <summary>
		/// Called during deserialization, passing the stored state to the base class.
		/// </summary>
		protected ParsingFailureException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
			: base(info, context)
		{
		}
	}
}
