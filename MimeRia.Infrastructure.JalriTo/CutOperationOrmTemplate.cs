/*
 * Exposes one row of a cut operation table as typed properties, reading and writing the underlying
 * DataRow directly so that every change lands in the shared data set. Each column property reads
 * the current version of a live row and the original version of a deleted row, and maps database
 * nulls to SqlTypes nulls or C# null. Two indexers add untyped access, one by column position and
 * one by property name through reflection. A relation property moves between this row and its
 * parent MaterialListDetail row.
 */
using System;
using System.Data;
using System.Data.SqlTypes;


namespace MimeRia.Infrastructure.JalriTo
{

	/// <summary>
	/// Concrete behaviour comes from CutOperation, which is the type the relation code in other
	/// rows constructs.
	/// </summary>
	public abstract class CutOperationOrmTemplate : Business
	{
		/// <summary>
		/// The row is stored, not copied, so edits through this object change the caller's DataRow.
		/// </summary>
		internal CutOperationOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext)
		{
			row = ROW;
		}
		/// <summary>
		/// Positional access bypasses the typed properties, so values are neither converted nor
		/// checked here beyond what the DataRow column does.
		/// </summary>
		public object this[int index]
		{
			get {
				// DBNull becomes C# null so callers test one kind of empty value.
				return row.IsNull(index) ? null : row[index];
			}
			set {
				// Null is written as DBNull.Value, the form DataRow uses for a missing value.
				if ((value == null)) {
					row[index] = DBNull.Value;
				} else {
					row[index] = value;
				}
			}
		}
		/// <summary>
		/// Lookup by name prefers a public property and falls back to a Get or Set method named
		/// after it, so "Width" resolves to the Width property before any GetWidth method is tried.
		/// </summary>
		public object this[string property]
		{
			get {
				System.Reflection.PropertyInfo p = this.GetType().GetProperty(property);
				if (((p != null) && p.CanRead)) {
					return p.GetValue(this, null);
				}
				// Only a parameterless Get method matches.
				System.Reflection.MethodInfo m = this.GetType().GetMethod(("Get" + property), new System.Type[0]);
				if ((m != null)) {
					return m.Invoke(this, null);
				}
				// An unknown name yields null rather than an exception, which looks the same as a
				// null column.
				return null;
			}
			set {
				System.Reflection.PropertyInfo p = this.GetType().GetProperty(property);
				if (((p != null) && p.CanWrite)) {
					p.SetValue(this, value, null);
				} else {
					// The fallback matches a Set method whose single parameter is exactly the
					// runtime type of value, so one taking a base type or interface is not found
					// and nothing is written.
					System.Reflection.MethodInfo m = this.GetType().GetMethod(("Set" + property), new System.Type[] { value.GetType() });
					if ((m != null)) {
						m.Invoke(this, new object[] { value });
					}
				}
			}
		}
		/// <summary>
		/// Reports the DataRow state, unlike IsDelete, which is a stored column.
		/// </summary>
		public virtual bool IsDeleted()
		{
			return (row.RowState == DataRowState.Deleted);
		}
		
		#region Columns

		/// <summary>
		/// Uses a plain int, so the column is expected never to hold DBNull.
		/// </summary>
		public virtual int CutOperationID
		{
			get
			{
				// A deleted row's current values cannot be read through DataRow, so every getter
				// switches to the original version in that state.
				if (row.RowState != DataRowState.Deleted) {
					return (int)row["CutOperationID"];
				}
				// Example: a loaded row with CutOperationID 7 that is then deleted still returns 7
				// here until changes are accepted.
				return (int)row["CutOperationID", DataRowVersion.Original];
			}
			set
			{
				row["CutOperationID"] = value;
			}
		}

		/// <summary>
		/// Nullable integer columns return SqlInt32.Null for DBNull and wrap the value otherwise;
		/// the same pattern follows for each SqlTypes column below.
		/// </summary>
		public virtual SqlInt32 CutOperationRootID
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("CutOperationRootID")) {
						return SqlInt32.Null;
					}
					return new SqlInt32((int)row["CutOperationRootID"]);
				}
				// The null check uses the column object so that it can name the original version.
				if (row.IsNull(row.Table.Columns["CutOperationRootID"], DataRowVersion.Original)) {
					return SqlInt32.Null;
				}
				return new SqlInt32((int)row["CutOperationRootID", DataRowVersion.Original]);
			}
			set
			{
				// SqlInt32.Null is stored as DBNull, so reading it back gives SqlInt32.Null again.
				if (value.IsNull) {
					row["CutOperationRootID"] = DBNull.Value;
				} else {
					row["CutOperationRootID"] = value.Value;
				}
			}
		}

		/// <summary>
		/// String columns use C# null rather than a SqlTypes value for DBNull.
		/// </summary>
		public virtual string CutType
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("CutType")) {
						return null;
					}
					return (string)row["CutType"];
				}
				if (row.IsNull(row.Table.Columns["CutType"], DataRowVersion.Original)) {
					return null;
				}
				return (string)row["CutType", DataRowVersion.Original];
			}
			set
			{
				// The setter assigns value as given, with no DBNull mapping.
				row["CutType"] = value;
			}
		}

		/// <summary>
		/// Decimal getters unbox with a decimal cast, so the column must hold System.Decimal
		/// values.
		/// </summary>
		public virtual SqlDecimal X
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("X")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["X"]);
				}
				if (row.IsNull(row.Table.Columns["X"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["X", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["X"] = DBNull.Value;
				} else {
					row["X"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Y
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Y")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Y"]);
				}
				if (row.IsNull(row.Table.Columns["Y"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Y", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Y"] = DBNull.Value;
				} else {
					row["Y"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Angle
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Angle")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Angle"]);
				}
				if (row.IsNull(row.Table.Columns["Angle"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Angle", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Angle"] = DBNull.Value;
				} else {
					row["Angle"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Bevel
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Bevel")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Bevel"]);
				}
				if (row.IsNull(row.Table.Columns["Bevel"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Bevel", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Bevel"] = DBNull.Value;
				} else {
					row["Bevel"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Diameter
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Diameter")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Diameter"]);
				}
				if (row.IsNull(row.Table.Columns["Diameter"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Diameter", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Diameter"] = DBNull.Value;
				} else {
					row["Diameter"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Length
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Length")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Length"]);
				}
				if (row.IsNull(row.Table.Columns["Length"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Length", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Length"] = DBNull.Value;
				} else {
					row["Length"] = value.Value;
				}
			}
		}

		public virtual SqlDecimal Width
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Width")) {
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal)row["Width"]);
				}
				if (row.IsNull(row.Table.Columns["Width"], DataRowVersion.Original)) {
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal)row["Width", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Width"] = DBNull.Value;
				} else {
					row["Width"] = value.Value;
				}
			}
		}

		/// <summary>
		/// This column carries the key that the MaterialListDetailIDCutOperation relation below
		/// uses to find the parent row.
		/// </summary>
		public virtual SqlInt32 MaterialListDetailID
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("MaterialListDetailID")) {
						return SqlInt32.Null;
					}
					return new SqlInt32((int)row["MaterialListDetailID"]);
				}
				if (row.IsNull(row.Table.Columns["MaterialListDetailID"], DataRowVersion.Original)) {
					return SqlInt32.Null;
				}
				return new SqlInt32((int)row["MaterialListDetailID", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["MaterialListDetailID"] = DBNull.Value;
				} else {
					row["MaterialListDetailID"] = value.Value;
				}
			}
		}

		/// <summary>
		/// Same null handling as CutType.
		/// </summary>
		public virtual string State
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("State")) {
						return null;
					}
					return (string)row["State"];
				}
				if (row.IsNull(row.Table.Columns["State"], DataRowVersion.Original)) {
					return null;
				}
				return (string)row["State", DataRowVersion.Original];
			}
			set
			{
				row["State"] = value;
			}
		}

		/// <summary>
		/// SqlDateTime accepts a narrower range than DateTime, so a stored DateTime outside that
		/// range fails when wrapped here.
		/// </summary>
		public virtual SqlDateTime LastMaintDate
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("LastMaintDate")) {
						return SqlDateTime.Null;
					}
					return new SqlDateTime((DateTime)row["LastMaintDate"]);
				}
				if (row.IsNull(row.Table.Columns["LastMaintDate"], DataRowVersion.Original)) {
					return SqlDateTime.Null;
				}
				return new SqlDateTime((DateTime)row["LastMaintDate", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["LastMaintDate"] = DBNull.Value;
				} else {
					row["LastMaintDate"] = value.Value;
				}
			}
		}

		/// <summary>
		/// A stored flag, independent of whether the DataRow itself is deleted.
		/// </summary>
		public virtual SqlBoolean IsDelete
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("IsDelete")) {
						return SqlBoolean.Null;
					}
					return new SqlBoolean((bool)row["IsDelete"]);
				}
				if (row.IsNull(row.Table.Columns["IsDelete"], DataRowVersion.Original)) {
					return SqlBoolean.Null;
				}
				return new SqlBoolean((bool)row["IsDelete", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["IsDelete"] = DBNull.Value;
				} else {
					row["IsDelete"] = value.Value;
				}
			}
		}

		/// <summary>
		/// Same nullable integer pattern as CutOperationRootID.
		/// </summary>
		public virtual SqlInt32 Version
		{
			get
			{
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Version")) {
						return SqlInt32.Null;
					}
					return new SqlInt32((int)row["Version"]);
				}
				if (row.IsNull(row.Table.Columns["Version"], DataRowVersion.Original)) {
					return SqlInt32.Null;
				}
				return new SqlInt32((int)row["Version", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull) {
					row["Version"] = DBNull.Value;
				} else {
					row["Version"] = value.Value;
				}
			}
		}

#endregion

		#region Relations

            /// <summary>
            /// Each read builds a new MaterialListDetail wrapper, so two reads return different
            /// objects over the same parent row.
            /// </summary>
            public virtual MimeRia.Infrastructure.JalriTo.MaterialListDetail MaterialListDetail
            {
			get
			{
				// The relation is looked up by name in the data set, and a row with no matching
				// parent gives null.
				if ((row.GetParentRow(DataSet.Relations["MaterialListDetailIDCutOperation"]) != null)) {
					// The parent is fetched a second time by relation name after the check.
					return new MimeRia.Infrastructure.JalriTo.MaterialListDetail(DataContext, row.GetParentRow("MaterialListDetailIDCutOperation"));
				} else {
					return null;
				}
			}
			set
			{
				// Null detaches the row from any parent through this relation.
				if ((value == null)) {
					row.SetParentRow(null, DataSet.Relations["MaterialListDetailIDCutOperation"]);
				} else {
					// Linking uses the parent's own DataRow, so value must wrap a row in the same
					// data set as this one.
					row.SetParentRow(value.row, DataSet.Relations["MaterialListDetailIDCutOperation"]);
				}
			}
		}

		#endregion
	}
}
