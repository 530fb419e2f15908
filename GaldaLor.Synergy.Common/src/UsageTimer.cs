/*
 * Tracks how long the application has run and how much of that time the WPF dispatcher spent idle,
 * using a timer that fires only at ApplicationIdle priority. GetMetricsValue reports total time,
 * total time minus idle time, and idle time.
 */
using System;
using System.Windows.Threading;
using System.Windows;

namespace GaldaLor.Synergy.Common
{
    /// <summary>
    /// Class to track the runtime spent on the app and the idle time
    /// </summary>
    public class UsageTimer
    {
        /// <summary>
        /// Accumulated idle seconds. For lastIdleStart, zero ticks means no idle mark is pending.
        /// </summary>
        double totalIdleTime;
        DateTime lastIdleStart = new DateTime(0);
        DateTime startTime = DateTime.Now;

        public UsageTimer()
        {
            // Requires Application.Current to exist. This constructor form starts the timer, and
            // the timer is not stored; the dispatcher keeps it alive while it runs, so nothing
            // here can stop it.
            new DispatcherTimer(TimeSpan.FromSeconds(1), DispatcherPriority.ApplicationIdle,
                delegate(object sender, EventArgs e) { CheckForIdleTime(); }, Application.Current.Dispatcher);
        }

        /// <summary>
        /// Runs every one second at application idle priority, only if app is idle
        /// If the app is idle it adds the time to the total idle time and continues the time counter 
        /// on wake up.
        /// </summary>
        private void CheckForIdleTime()
        {
            // The first tick sets the mark; every later tick adds the time since the previous
            // tick, at most one timer interval (1 s), and moves the mark to now.
            if (lastIdleStart.Ticks > 0)
            {
                DateTime now = DateTime.Now;
                TimeSpan span = now.Subtract(lastIdleStart);

                double elapsedSeconds = Math.Min(span.TotalSeconds, 1.0);
                lastIdleStart = now;

                if (elapsedSeconds > 0)
                {
                    totalIdleTime = totalIdleTime + elapsedSeconds;
                }
            }
            else
            {
                lastIdleStart = DateTime.Now;
            }
        }

        /// <summary>
        /// Method to get the stats between total time and idle time 
        /// </summary>
        /// <returns></returns>
        public string GetMetricsValue()
        {
            DateTime now = DateTime.Now;

            TimeSpan span = now.Subtract(startTime);
            double elapsedSeconds = Math.Floor(span.TotalSeconds);

            double elapsedSecondsAdjusted = elapsedSeconds - totalIdleTime;

            object[] metricsParams = 
                {   
                    " ",
                    elapsedSeconds,
                    elapsedSecondsAdjusted,
                    totalIdleTime
                };

            // Values are separated by spaces, so after 100 s with 30.5 s idle the result is 100
            // 69.5 30.5. Only the total is floored, and the numbers are formatted with the current
            // culture.
            return string.Format("{1}{0}{2}{0}{3}", metricsParams);
        }
    }
}
