/*
 * Wraps one MarkOperation DataRow: its key, a root id, type, label, two decimal values X1 and X2,
 * justification, material-list-detail id, state text, maintenance date, a delete flag and a
 * version number. It also navigates to the parent MaterialListDetail row. Getters read the current
 * version or, once the row is marked deleted, the original one, and the setters for Sql types turn
 * Null into DBNull. Unlike the key properties in the other files, MarkOperationID is writable. The
 * IsDelete column and the IsDeleted method are separate: one is stored data, the other is the
 * in-memory row state.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using OrmLib;
	using System;
	using System.Data;
	using System.Data.SqlTypes;
	
	public abstract class MarkOperationOrmTemplate : Business {
		
		internal MarkOperationOrmTemplate(DataManager dataContext, DataRow ROW) : 
				base(dataContext) {
			this.row = ROW;
		}
		
		/// <summary>
		/// Positional access that hides DBNull: reading a null column gives null, and writing null
		/// stores DBNull.
		/// </summary>
		public object this[int index] {
			get {
				if ((this.row.IsNull(index) == true)) {
					return null;
				}
				else {
					return this.row[index];
				}
			}
			set {
				if ((value == null)) {
					this.row[index] = DBNull.Value;
				}
				else {
					this.row[index] = value;
				}
			}
		}
		
		/// <summary>
		/// Resolves a member name by reflection on the runtime type. Because MarkOperationID has a
		/// public setter, this["MarkOperationID"] = 12 goes through the property and writes the
		/// column, whereas in classes with read-only keys the same write is dropped. If no writable
		/// property matches, the setter tries a Set&lt;name&gt; method whose parameter is exactly
		/// value.GetType(). Passing a SqlInt32 where that method takes int finds nothing, and the
		/// write is ignored.
		/// </summary>
		public object this[string property] {
			get {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanRead == true))) {
					return pi.GetValue(this, null);
				}
				System.Reflection.MethodInfo mi;
				mi = this.GetType().GetMethod(("Get" + property), new Type[0]);
				if ((mi != null)) {
					return mi.Invoke(this, null);
				}
				return null;
			}
			set {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanWrite == true))) {
					pi.SetValue(this, value, null);
				}
				else {
					System.Reflection.MethodInfo mi;
					mi = this.GetType().GetMethod(("Set" + property), new Type[1] {
								value.GetType()});
					if ((mi != null)) {
						mi.Invoke(this, new object[1] {
									value});
					}
				}
			}
		}
		
		/// <summary>
		/// Reports the DataRow state only. The IsDelete column does not affect it, so that column
		/// can hold any value on a row that is not deleted.
		/// </summary>
		public virtual bool IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		
		/// <summary>
		/// Key with a setter: a new value is written to the current version, while a deleted row is
		/// read from its original version. The int cast assumes the column holds a value.
		/// </summary>
		public virtual int MarkOperationID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					return ((int)(this.row["MarkOperationID"]));
				}
				else {
					return ((int)(this.row["MarkOperationID", DataRowVersion.Original]));
				}
			}
			set {
				this.row["MarkOperationID"] = value;
			}
		}
		
		/// <summary>
		/// Nullable integer column; SqlInt32.Null and DBNull stand for each other in both
		/// directions.
		/// </summary>
		public virtual SqlInt32 MarkOperationRootID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("MarkOperationRootID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["MarkOperationRootID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["MarkOperationRootID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["MarkOperationRootID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["MarkOperationRootID"] = DBNull.Value;
				}
				else {
					this.row["MarkOperationRootID"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// String columns map DBNull to null when read, and the setter stores the value as given.
		/// </summary>
		public virtual string MarkType {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("MarkType") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["MarkType"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["MarkType"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["MarkType", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["MarkType"] = value;
			}
		}
		
		public virtual string Label {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("Label") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Label"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["Label"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Label", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["Label"] = value;
			}
		}
		
		/// <summary>
		/// Decimal column wrapped in SqlDecimal. Setting 1.25 stores the decimal 1.25, and
		/// SqlDecimal.Null stores DBNull; the getter's cast expects the column to hold a decimal.
		/// </summary>
		public virtual SqlDecimal X1 {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("X1") == true)) {
						return SqlDecimal.Null;
					}
					else {
						return new SqlDecimal(((decimal)(this.row["X1"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["X1"], DataRowVersion.Original) == true)) {
						return SqlDecimal.Null;
					}
					else {
						return new SqlDecimal(((decimal)(this.row["X1", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["X1"] = DBNull.Value;
				}
				else {
					this.row["X1"] = value.Value;
				}
			}
		}
		
		public virtual SqlDecimal X2 {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("X2") == true)) {
						return SqlDecimal.Null;
					}
					else {
						return new SqlDecimal(((decimal)(this.row["X2"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["X2"], DataRowVersion.Original) == true)) {
						return SqlDecimal.Null;
					}
					else {
						return new SqlDecimal(((decimal)(this.row["X2", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["X2"] = DBNull.Value;
				}
				else {
					this.row["X2"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Stored and returned as a plain integer; no mapping of its values is done here.
		/// </summary>
		public virtual SqlInt32 Justification {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("Justification") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["Justification"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["Justification"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["Justification", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["Justification"] = DBNull.Value;
				}
				else {
					this.row["Justification"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Nullable integer column read and written directly. The MaterialListDetail property below
		/// reaches the parent row through a named relation instead of this value.
		/// </summary>
		public virtual SqlInt32 MaterialListDetailID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("MaterialListDetailID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["MaterialListDetailID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["MaterialListDetailID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["MaterialListDetailID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["MaterialListDetailID"] = DBNull.Value;
				}
				else {
					this.row["MaterialListDetailID"] = value.Value;
				}
			}
		}
		
		public virtual string State {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("State") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["State"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["State"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["State", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["State"] = value;
			}
		}
		
		/// <summary>
		/// A stored DateTime outside the SqlDateTime range makes the getter throw. Nothing here
		/// updates this date when other columns change.
		/// </summary>
		public virtual SqlDateTime LastMaintDate {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("LastMaintDate") == true)) {
						return SqlDateTime.Null;
					}
					else {
						return new SqlDateTime(((DateTime)(this.row["LastMaintDate"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["LastMaintDate"], DataRowVersion.Original) == true)) {
						return SqlDateTime.Null;
					}
					else {
						return new SqlDateTime(((DateTime)(this.row["LastMaintDate", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["LastMaintDate"] = DBNull.Value;
				}
				else {
					this.row["LastMaintDate"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// A stored flag, distinct from IsDeleted(). Setting it to true does not change the row
		/// state that IsDeleted() checks.
		/// </summary>
		public virtual SqlBoolean IsDelete {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("IsDelete") == true)) {
						return SqlBoolean.Null;
					}
					else {
						return new SqlBoolean(((bool)(this.row["IsDelete"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["IsDelete"], DataRowVersion.Original) == true)) {
						return SqlBoolean.Null;
					}
					else {
						return new SqlBoolean(((bool)(this.row["IsDelete", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["IsDelete"] = DBNull.Value;
				}
				else {
					this.row["IsDelete"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Plain nullable integer; no code here increments it.
		/// </summary>
		public virtual SqlInt32 Version {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("Version") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["Version"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["Version"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["Version", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["Version"] = DBNull.Value;
				}
				else {
					this.row["Version"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Reaches the parent row through relation MaterialListDetailIDMarkOperation, wrapped in a
		/// new MaterialListDetail on every read, and returns null when the row is unlinked.
		/// Assigning null removes the link.
		/// </summary>
		public virtual MaterialListDetail MaterialListDetail {
			get {
				if ((this.row.GetParentRow(this.DataSet.Relations["MaterialListDetailIDMarkOperation"]) != null)) {
					return new MaterialListDetail(this.DataContext, this.row.GetParentRow("MaterialListDetailIDMarkOperation"));
				}
				else {
					return null;
				}
			}
			set {
				if ((value == null)) {
					this.row.SetParentRow(null, this.DataSet.Relations["MaterialListDetailIDMarkOperation"]);
				}
				else {
					this.row.SetParentRow(value.row, this.DataSet.Relations["MaterialListDetailIDMarkOperation"]);
				}
			}
		}
	}
}
