/*
 * Compares two objects by the text of one named public property, so a list can be sorted by a
 * field chosen at run time. The property is found by reflection on the first object's runtime type
 * and read from both objects. Both values are turned into strings with ToString and compared with
 * the chosen StringComparison, and the sign is flipped for DESC. Any pair it cannot compare counts
 * as equal.
 */
using System;
using System.Collections.Generic;
using System.Reflection;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    /// <summary>
    /// Enum used to set the order in which to sort results.
    /// </summary>
    public enum SortOrder
    {
        ///<summary>
        ///Ascending, e.g. A-Z
        ///</summary>
        ASC = 0,
        ///<summary>
        ///Descending e.g. Z-A
        ///</summary>
        DESC = 1
    }
    /// <summary>
    /// Defines the class used to sort collections of objects by their properties
    /// </summary>
    public class FieldSort<T> : System.Collections.Generic.IComparer<T>
    {
        private string propertyName;
        private SortOrder sort;
        private System.StringComparison compareMethod;

        /// <summary>
        /// Defaults to ascending order with a culture-aware, case-insensitive comparison.
        /// </summary>
        public FieldSort(string propertyName)
        {
            this.propertyName = propertyName;
            this.sort = SortOrder.ASC;
            this.compareMethod = System.StringComparison.CurrentCultureIgnoreCase;
        }

        public FieldSort(string propertyName, SortOrder sortOrder, System.StringComparison compareMethod)
        {
            this.propertyName = propertyName;
            this.sort = sortOrder;
            this.compareMethod = compareMethod;
        }

        public int Compare(T firstObject, T secondObject)
        {
            // The property is taken from the first object's runtime type but is also read from the
            // second object, so both are expected to have it.
            PropertyInfo sortProperty = firstObject.GetType().GetProperty(this.propertyName);


            if (sortProperty != null)
            {
                object value1 = sortProperty.GetValue(firstObject, null);
                object value2 = sortProperty.GetValue(secondObject, null);

                // Values are compared as strings, so numbers sort by their text: in ascending
                // order 10 comes before 9. If either value is null, the code falls through to 0.
                if (value1 != null && value2 != null)
                {
                    if (this.sort == SortOrder.ASC)
                        return System.String.Compare(value1.ToString(), value2.ToString(), this.compareMethod);
                    else
                        return -System.String.Compare(value1.ToString(), value2.ToString(), this.compareMethod);
                }
            }

            // A missing property or a null value makes the two objects equal.
            return 0;
        }
    }
}
