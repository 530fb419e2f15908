// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): the change of a grid's selected records.
using System;

namespace Syncfusion.Grouping
{
    public delegate void SelectedRecordsChangedEventHandler(object sender, SelectedRecordsChangedEventArgs e);

    public class SelectedRecordsChangedEventArgs : EventArgs
    {
    }
}
