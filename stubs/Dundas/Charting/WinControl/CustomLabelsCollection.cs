// Stand-in for Dundas Chart for Windows Forms: an axis' custom labels (none are drawn here).
using System.Collections;

namespace Dundas.Charting.WinControl
{
    public class CustomLabelsCollection : CollectionBase
    {
    }
}
