/*
 * Wraps one Lock DataRow: a key, the resource name, lock item, user, production run, session and
 * host columns, the time the lock was acquired, and navigation to the parent User row through
 * relation UserIDLock. Every column getter falls back to the original row version once the row is
 * marked deleted. Nullable numbers and dates map DBNull to the Sql type's Null, and strings map
 * DBNull to null. Nothing here acquires or releases anything; the class only reads and writes the
 * row.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using OrmLib;
	using System;
	using System.Data;
	using System.Data.SqlTypes;
	
	public abstract class LockOrmTemplate : Business {
		
		internal LockOrmTemplate(DataManager dataContext, DataRow ROW) : 
				base(dataContext) {
			this.row = ROW;
		}
		
		/// <summary>
		/// DBNull and null are swapped at this boundary in both directions.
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
		/// Reflection lookup over public members of the runtime type: a readable property first,
		/// then a Get&lt;name&gt;() method, then null. Writes try a writable property, then a
		/// Set&lt;name&gt; method taking value.GetType(), and otherwise do nothing. So
		/// this["LockID"] = 4 changes nothing unless a SetLockID(Int32) method exists.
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
		/// Checks only the row state; no column of the Lock row is read.
		/// </summary>
		public virtual bool IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		
		/// <summary>
		/// Read-only key, read from the original version after deletion because the current version
		/// of a deleted row cannot be read.
		/// </summary>
		public virtual int LockID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					return ((int)(this.row["LockID"]));
				}
				else {
					return ((int)(this.row["LockID", DataRowVersion.Original]));
				}
			}
		}
		
		/// <summary>
		/// Strings have no Null sentinel, so DBNull reads as null; the setter writes the value
		/// without converting null to DBNull.
		/// </summary>
		public virtual string ResourceName {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("ResourceName") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["ResourceName"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["ResourceName"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["ResourceName", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["ResourceName"] = value;
			}
		}
		
		/// <summary>
		/// Each SqlInt32 property here round-trips nulls: assigning SqlInt32.Null stores DBNull,
		/// and a stored DBNull reads back as SqlInt32.Null.
		/// </summary>
		public virtual SqlInt32 LockItemID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("LockItemID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["LockItemID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["LockItemID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["LockItemID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["LockItemID"] = DBNull.Value;
				}
				else {
					this.row["LockItemID"] = value.Value;
				}
			}
		}
		
		public virtual SqlInt32 UserID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("UserID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["UserID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["UserID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["UserID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["UserID"] = DBNull.Value;
				}
				else {
					this.row["UserID"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Wraps the stored DateTime in SqlDateTime, so a stored value outside the SqlDateTime
		/// range makes the getter throw. After deletion, the original-version time is returned.
		/// </summary>
		public virtual SqlDateTime LockAcquiredTime {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("LockAcquiredTime") == true)) {
						return SqlDateTime.Null;
					}
					else {
						return new SqlDateTime(((DateTime)(this.row["LockAcquiredTime"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["LockAcquiredTime"], DataRowVersion.Original) == true)) {
						return SqlDateTime.Null;
					}
					else {
						return new SqlDateTime(((DateTime)(this.row["LockAcquiredTime", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["LockAcquiredTime"] = DBNull.Value;
				}
				else {
					this.row["LockAcquiredTime"] = value.Value;
				}
			}
		}
		
		public virtual SqlInt32 ProductionRunID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("ProductionRunID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["ProductionRunID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["ProductionRunID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["ProductionRunID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["ProductionRunID"] = DBNull.Value;
				}
				else {
					this.row["ProductionRunID"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Same string mapping as ResourceName: DBNull reads as null, and the setter stores the
		/// value unchanged.
		/// </summary>
		public virtual string SessionID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("SessionID") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["SessionID"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["SessionID"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["SessionID", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["SessionID"] = value;
			}
		}
		
		public virtual string Hostname {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("Hostname") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Hostname"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["Hostname"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Hostname", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["Hostname"] = value;
			}
		}
		
		/// <summary>
		/// Reaches the parent User through relation UserIDLock, wrapped anew on each read, and
		/// returns null when the row has no parent. Assigning null unlinks it.
		/// </summary>
		public virtual User User {
			get {
				if ((this.row.GetParentRow(this.DataSet.Relations["UserIDLock"]) != null)) {
					return new User(this.DataContext, this.row.GetParentRow("UserIDLock"));
				}
				else {
					return null;
				}
			}
			set {
				if ((value == null)) {
					this.row.SetParentRow(null, this.DataSet.Relations["UserIDLock"]);
				}
				else {
					this.row.SetParentRow(value.row, this.DataSet.Relations["UserIDLock"]);
				}
			}
		}
	}
}
