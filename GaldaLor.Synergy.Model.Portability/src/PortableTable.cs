/*
 * Shared base of PortableModel's typed tables and rows. A table is a CatalogueTable (022: made from
 * its name and a column list such as "ShelfId:Int32 Name IsEmbedded:Boolean", first column the
 * primary key) whose key is numbered 1, 2, 3... as rows are added. Rows read their columns by name
 * (an unset text or object column reads as null) and reach parents and children through
 * PortableModel's named relations.
 */
using System;
using System.Data;
using System.Linq;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.Model.Portability
{
    public abstract class PortableTable<TRow> : CatalogueTable<TRow> where TRow : DataRow
    {
        protected PortableTable(string name, string columns) : base(name, columns)
        {
            var key = Columns[0];
            key.AutoIncrement = true;
            key.AutoIncrementSeed = 1;
            key.AutoIncrementStep = 1;
        }
    }

    public abstract class PortableRow : DataRow
    {
        protected PortableRow(DataRowBuilder builder) : base(builder)
        {
        }

        protected PortableModel Model
        {
            get { return (PortableModel)Table.DataSet; }
        }

        /// <summary>
        /// A null text or object column reads as null (the parsers test Name, ImportedSystemID...
        /// for null or empty); a null number or flag throws, as the generator's rows do.
        /// </summary>
        protected T Get<T>(string column)
        {
            var value = this[column];
            if (!(value is DBNull))
                return (T)value;
            if (default(T) == null)
                return default(T);
            throw new StrongTypingException(string.Format("The value for column '{0}' in table '{1}' is DBNull.", column, Table.TableName), null);
        }

        protected void Set(string column, object value)
        {
            this[column] = value ?? DBNull.Value;
        }

        protected T Parent<T>(string relation) where T : DataRow
        {
            return (T)GetParentRow(Table.ParentRelations[relation]);
        }

        protected void SetParent(string relation, DataRow parent)
        {
            SetParentRow(parent, Table.ParentRelations[relation]);
        }

        protected T[] Children<T>(string relation) where T : DataRow
        {
            return GetChildRows(Table.ChildRelations[relation]).Cast<T>().ToArray();
        }
    }
}
