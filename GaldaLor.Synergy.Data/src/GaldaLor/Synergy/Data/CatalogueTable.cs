/*
 * Shared base of DM's (and, through PortableTable, PortableModel's) typed tables and rows, in place of the per-column code the typed DataSet
 * generator writes. A table is made from its name and a column list such as
 * "DriveId:Int32 PartNumber EOA:DateTime" (a System type name; none means String), and its first
 * column is the primary key. Rows read their columns by name, throwing StrongTypingException for a
 * null as generated rows do, and reach parents and children through DM's named relations.
 */
#region Using Directives

using System;
using System.Data;
using System.Linq;
using System.Reflection;

#endregion

namespace GaldaLor.Synergy.Data
{
	public abstract class CatalogueTable<TRow> : TypedTableBase<TRow> where TRow : DataRow
	{
		protected CatalogueTable(string name, string columns)
		{
			TableName = name;
			foreach (var spec in columns.Split(new[] {' '}, StringSplitOptions.RemoveEmptyEntries))
			{
				var parts = spec.Split(':');
				Columns.Add(parts[0], parts.Length == 1 ? typeof(string) : Type.GetType("System." + parts[1], true));
			}
			PrimaryKey = new[] {Columns[0]};
		}

		/// <summary>
		/// Used by DM.ReadXmlSerializable: takes the name of a table read from XML; the columns
		/// arrive with the Merge that follows.
		/// </summary>
		protected CatalogueTable(DataTable table)
		{
			TableName = table.TableName;
		}

		public int Count
		{
			get { return Rows.Count; }
		}

		public TRow this[int index]
		{
			get { return (TRow) Rows[index]; }
		}

		/// <summary>
		/// Columns are looked up by name, so there is nothing to rebind.
		/// </summary>
		internal void InitVars()
		{
		}

		protected override Type GetRowType()
		{
			return typeof(TRow);
		}

		protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
		{
			return (TRow) Activator.CreateInstance(typeof(TRow), BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public,
			                                       null, new object[] {builder}, null);
		}

		protected override DataTable CreateInstance()
		{
			return (DataTable) Activator.CreateInstance(GetType());
		}
	}

	public abstract class CatalogueRow : DataRow
	{
		protected CatalogueRow(DataRowBuilder builder) : base(builder)
		{
		}

		protected T Get<T>(string column)
		{
			var value = this[column];
			if (value is DBNull)
				throw new StrongTypingException(String.Format("The value for column '{0}' in table '{1}' is DBNull.", column, Table.TableName), null);
			return (T) value;
		}

		protected T Parent<T>(string relation) where T : DataRow
		{
			return (T) GetParentRow(Table.ParentRelations[relation]);
		}

		protected T[] Children<T>(string relation) where T : DataRow
		{
			var childRelation = Table.ChildRelations[relation];
			return childRelation == null ? new T[0] : GetChildRows(childRelation).Cast<T>().ToArray();
		}
	}
}
