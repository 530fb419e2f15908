// Stand-in for Dundas Chart for Windows Forms: the points of a series.
using System;
using System.Collections.ObjectModel;

namespace Dundas.Charting.WinControl
{
    public class DataPointCollection : Collection<DataPoint>
    {
        /// <summary>Adds a point with the Y value (any number type) and returns its index.</summary>
        public int AddY(params object[] yValue)
        {
            Add(new DataPoint { YValues = Array.ConvertAll(yValue, Convert.ToDouble) });
            return Count - 1;
        }
    }
}
