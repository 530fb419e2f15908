/*
 * Holds a table as a list of rows, each row a list of cell strings, so report code can build rows
 * with Add and hand the result to Aspose. Aspose receives one array per row through the implicit
 * conversion. BuildFromProperties turns an object's display-named properties into two-cell rows of
 * display name and value, and Add(SimpleTable) appends the rows of one table to another.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    /// <summary>
    /// Simple table to facilitate easy conversion to Word.
    /// Class deriving from list is ugly, but simplifies code elsewhere.
    /// </summary>
    public class SimpleTable : List<List<string>>
    {
        /// <summary>
        /// Convert to a format suitable for consumption by Aspose. This is called an implicit conversion which means it will happen automatically
        /// when needed.
        /// </summary>
        /// <param name="table"></param>
        /// <returns></returns>
        public static implicit operator List<string[]>(SimpleTable table)
        {
            // Each row becomes a new array of its own length, so rows of unequal length stay
            // ragged and later changes to the arrays do not reach the table.
            return table.ConvertAll(l => l.ToArray());
        }

        /// <summary>
        /// Add a row of values to a table.
        /// </summary>
        /// <param name="cells"></param>
        public void Add(params string[] cells)
        {
            // Add("a", "b") binds here rather than to the inherited Add(List<string>), and calling
            // it with no arguments adds an empty row.
            this.Add(cells.ToList());
        }

        public void Add(SimpleTable table)
        {
            foreach (var l in table)
            {
                // The row list itself is appended, not copied, so editing that row afterwards
                // changes it in both tables.
                this.Add(l);
            }
        }

        /// <summary>
        /// Builds a table from a properties. The form of the table is two columns that are not to be displayed.
        /// The left column is the display name. The right column is the value.
        /// </summary>
        public static SimpleTable BuildFromProperties(object o, bool recurse) {
            var table = new SimpleTable();
            //
            // Get properties and get rid of properties that don't have a display name.
            // Then format each cell.
            //
            var rows = from propMap in PropertyMap.GetProperties(o, recurse) 
                       select new { propMap, nameatts = propMap.Property.GetCustomAttributes(typeof(GaldaLorDisplayNameAttribute), true) } into a
                       where a.nameatts.Count() > 0
                       select new { Property = a.propMap, DisplayName = ((GaldaLorDisplayNameAttribute)a.nameatts.First()).DisplayName};
            // Only properties carrying GaldaLorDisplayNameAttribute, searched with inheritance,
            // reach this loop, and the first such attribute supplies the display name. Each value
            // is read from the Object the property was mapped with.
            foreach (var row in rows ) {
                var cellValue = row.Property.Property.GetValue(row.Property.Object, null);
                // A null value becomes an empty cell, so ToString is never called on null.
                if (cellValue == null) {
                    cellValue = string.Empty;
                }
                table.Add(row.DisplayName, cellValue.ToString());
            }
            return table;
        }
    }
}
