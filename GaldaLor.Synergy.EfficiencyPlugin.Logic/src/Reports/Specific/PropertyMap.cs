/*
 * Pairs an object with one of its public properties, and can flatten an object graph into such
 * pairs by descending into properties whose type shares the namespace of the owning object's type.
 */
using System.Collections.Generic;
using System.Reflection;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class PropertyMap
    {
        public object Object { get; set; }
        public PropertyInfo Property { get; set; }

        // flatten a set of user^n properties in recursive case, otherwise just
        // return original property.
        public static IEnumerable<PropertyMap> GetProperties(object o, bool recurse)
        {
            foreach (var propInfo in o.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                // count records whether the nested object yielded anything. If it yielded nothing,
                // or recursion did not apply, the property itself is yielded. For example, with
                // recurse set, a same-namespace property Options that has properties A and B
                // yields (Options' value, A) and (Options' value, B) instead of Options itself. A
                // null nested value yields the property itself.
                int count = 0;
                // a user type (has our namespace)
                if (recurse && o.GetType().Namespace == propInfo.PropertyType.Namespace)
                {
                    var value = propInfo.GetValue(o, null);
                    foreach (var map in value == null ? new PropertyMap[0] : GetProperties(value, true))
                    {
                        ++count;
                        yield return map;
                    }
                }

                if (count == 0)
                {
                    yield return new PropertyMap{ Object = o, Property = propInfo };
                }
            }
        }
    }
}
