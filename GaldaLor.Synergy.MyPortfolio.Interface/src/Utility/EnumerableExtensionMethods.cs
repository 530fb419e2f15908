/*
 * Turns a sequence into a DataTable for a mail merge: one column per public readable property of
 * the item type, named after the property, and one row per item. Nullable properties give columns
 * of their underlying type, and a null value is stored as DBNull.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public static class EnumerableExtensionMethods
    {
        public static DataTable ToDataTable<T>(this IEnumerable<T> items, string tableName)
        {
            var properties = typeof(T).GetProperties().Where(property => property.CanRead && property.GetIndexParameters().Length == 0).ToList();
            var table = new DataTable(tableName);
            properties.ForEach(property => table.Columns.Add(property.Name, Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType));
            foreach (var item in items)
            {
                table.Rows.Add(properties.Select(property => property.GetValue(item, null) ?? DBNull.Value).ToArray());
            }
            return table;
        }
    }
}
