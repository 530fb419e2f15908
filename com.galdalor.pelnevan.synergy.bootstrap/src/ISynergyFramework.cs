/*
 * Declares what a framework implementation gives the bootstrap: its main form, metric logging, and
 * handlers for initialization, startup, second-instance startup and shutdown application events.
 */
using System;
using System.Collections.ObjectModel;
using System.Windows.Forms;
using Microsoft.VisualBasic.ApplicationServices;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public interface ISynergyFramework
    {
        Form createMainForm();
        void logMetricData(String strID, int nCode, int nSubCode, String strData);
        void onInitialize(ReadOnlyCollection<string> commandLineArgs);
        void startup(Object sender, StartupEventArgs e);
        void startupNextInstance(Object sender, StartupNextInstanceEventArgs e);
        void shutdown(Object sender, EventArgs e);
    }
}
