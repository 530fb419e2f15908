/*
 * Lists an assembly's public types that can be assigned to T, including T itself and abstract
 * types. The list is built lazily, as it is enumerated.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public static class ReflectionHelper
    {
        public static IEnumerable<Type> FindSubTypesOf<T>(this Assembly a)
        {
            return a.GetExportedTypes()
                    .Where(t => typeof(T).IsAssignableFrom(t));
        }
    }    
}
