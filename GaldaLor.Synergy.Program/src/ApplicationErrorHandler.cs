/*
 * Handles exceptions that reach the WPF dispatcher unhandled. It first logs the failing assembly,
 * message and stack trace as one metrics entry, then passes the exception to the support utility
 * for display or logging, and marks it handled so the application keeps running.
 */
using System;
using System.ComponentModel.Composition;
using System.Reflection;
using System.Windows.Threading;
using GaldaLor.Synergy.BootStrap;
using SupportUtil = com.galdalor.pelnevan.synergy.bootstrap.SupportUtil;
using GaldaLor.Synergy.Metrics;

namespace GaldaLor.Synergy.Program
{
    [Export(typeof(IHandleApplicationErrors))]
    public class ApplicationErrorHandler : IHandleApplicationErrors
    {
        public void ProcessUnhandledException(object sender, DispatcherUnhandledExceptionEventArgs e)
        {
            // Log an error to metrics
            LogExceptionToMetrics(e.Exception);

            // Display and/or log the error
            SupportUtil.Instance.HandleException(e.Exception, false, true, false);
            // Marking the exception handled stops WPF from ending the application after this
            // dispatcher exception.
            e.Handled = true;
        }

        private void LogExceptionToMetrics(Exception e)
        {
            // Any failure while building or logging the entry is swallowed, so metrics can never
            // stop the exception from reaching the support utility afterwards.
            try
            {
                if (e != null)
                {
                    if (e.TargetSite != null)
                    {
                        if (e.TargetSite.Module != null)
                        {
                            if (e.TargetSite.Module.Assembly != null)
                            {
                                string dataToSend;
                                string assemblyName = e.TargetSite.Module.Assembly.FullName;
                                string message = System.Web.HttpUtility.UrlEncode(e.Message);
                                string stackTrace = System.Web.HttpUtility.UrlEncode(SupportUtil.Instance.EnhancedStackTrace(e));

                                // Fields are tab-separated: assembly name, encoded message,
                                // encoded stack trace. URL-encoding turns any tab or newline
                                // inside the text into escapes such as %09, so the three fields
                                // stay apart.
                                dataToSend = string.Format("{1}{0}{2}{0}{3}", '\t', assemblyName, message, stackTrace);

                                // Submit metrics
                                SynergyMetricsLog.Instance.Log(GaldaLor.Synergy.Common.ModCommon.IdSynergyApp,
                                                               (int)MetricCode.UnhandledException,
                                                               0,
                                                               dataToSend);
                            }
                        }
                    }
                }
            }
            catch
            {
                // Do nothing
            }
        }
    }
}
