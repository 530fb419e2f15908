/*
 * Measures whole seconds or milliseconds elapsed since a start time and converts between DateTime
 * and whole-second Unix timestamps measured from a UTC 1970 origin. Every result except
 * ConvertFromUnixTime is floored to a whole unit.
 */
using System;

namespace GaldaLor.Synergy.Common
{
	public class TimeUtil
	{
		static DateTime dateUnixOrigin = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc);

		/// <summary>
		/// Elapsed time is taken against local DateTime.Now, so dateStart must also be local time.
		/// The result is floored, so 2.9 seconds returns 2.
		/// </summary>
		public static double GetElapsedSeconds(DateTime dateStart)
		{
			TimeSpan ts = DateTime.Now - dateStart;
			double dSeconds = Math.Floor(ts.TotalSeconds);
			return dSeconds;
		} // GetElapsedSeconds

		public static double GetElapsedMilliseconds(DateTime dateStart)
		{
			TimeSpan ts = DateTime.Now - dateStart;
			double dMilliseconds = Math.Floor(ts.TotalMilliseconds);
			return dMilliseconds;
		} // GetElapsedMilliseconds

		public static double GetUnixTime() 
		{
			TimeSpan ts = DateTime.UtcNow - dateUnixOrigin;
			double dSeconds = ts.TotalSeconds;
			return Math.Floor(dSeconds);
		} // GetUnixTime

		/// <summary>
		/// ToUniversalTime treats an Unspecified kind as local time. Flooring moves negative values
		/// down, so half a second before the origin gives -1.
		/// </summary>
		public static double ConvertToUnixTime(DateTime theDate) 
		{
			TimeSpan ts = theDate.ToUniversalTime() - dateUnixOrigin;
			double dSeconds = ts.TotalSeconds;
			return Math.Floor(dSeconds);
		} // ConvertToUnixTime

		public static DateTime ConvertFromUnixTime(int unixTime) 
		{
			return dateUnixOrigin.AddSeconds(unixTime).ToLocalTime();
		} // ConvertFromUnixTime

	} // TimeUtil

} // GaldaLor.Synergy.Common
