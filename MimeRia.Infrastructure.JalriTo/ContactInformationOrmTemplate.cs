/*
 * Wraps one DataRow of contact data as a business object whose typed properties read and write
 * named columns, turning database nulls into null or SqlInt32.Null. Each getter checks RowState
 * and reads the Original version for a deleted row, because DataRow refuses reads of a deleted
 * row's current values. The string indexer finds properties or Get/Set methods by reflection, and
 * the collection's generic FilterBy and FindBy read values through it. The User property follows
 * the UserIDContactInformation relation to the parent row.
 */
using System;

using System.Data;
using System.Data.SqlTypes;
using System.Reflection;

using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
	/// <summary>
	/// <para>Base class that wraps a ContactInformation data row.</para>
	/// </summary>
	public abstract class ContactInformationOrmTemplate : Business {
		
		/// <summary>
		/// <para> Initializes an instance of the ContactInformation class.</para>
		/// </summary>
		/// <param name="dataContext">DataManager object this object belongs to.</param>
		/// <param name="ROW">DataRow object to wrap.</param>
		internal ContactInformationOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
			// Every property and both indexers read and write through this row, so it must not be
			// null.
			this.row = ROW;
		}

		/// <summary>
		/// Gets/Sets the value the specified property.
		/// </summary>
		public object this[int index] {
			get {
				// Turns DBNull into null, so a caller sees the same thing whether the column is
				// empty or the row is missing a value.
				if (row.IsNull(index)) {
				    return null;
				}
				return row[index];
			}
			set {
				// A caller's null is stored as DBNull, which the getter turns back into null.
				if (value == null) {
					row[index] = System.DBNull.Value;
				} else {
					row[index] = value;
				}
			}
		}

		/// <summary>
		/// Gets/Sets the value the specified property.
		/// </summary>
		public object this[string property] {
			get {
				// Looks on the runtime type, so properties a subclass adds are found too; for
				// example, FilterBy("City", "Paris") reaches the City getter here.
				PropertyInfo pi = this.GetType().GetProperty(property);
				if (pi != null && pi.CanRead) return pi.GetValue(this, null);
				
				// Falls back to a public parameterless method named "Get" plus the property name;
				// a name matching neither returns null instead of throwing.
				MethodInfo mi = this.GetType().GetMethod("Get" + property, new Type[0]);
				if (mi != null) return mi.Invoke(this, null);
				
				return null;
			}
			set {
				PropertyInfo pi = this.GetType().GetProperty(property);
				if (pi != null && pi.CanWrite) {
					pi.SetValue(this, value, null);
					return;
				} 
				
				// The setter method is looked up by the runtime type of value; if no matching
				// method exists, the assignment does nothing. ContactInformationID has no setter,
				// so it always reaches this lookup.
				MethodInfo mi = this.GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
				if (mi != null) mi.Invoke(this, new object[] {value});
			}
		}

		/// <summary>
		/// <para>Returns true if this object is marked for deletion.</para>
		/// </summary>
		public virtual bool IsDeleted() {
			// True from Delete() until the change is accepted, and during that time the getters
			// below read Original values.
			return (this.row.RowState == DataRowState.Deleted);
		}

		#region Properties
		/// <summary>
		/// Read-only key with no null check, so the column must hold a value or the int cast
		/// throws.
		/// </summary>
		public virtual int ContactInformationID {
			get {
				// Reading the current version of a deleted row throws, so deleted rows read the
				// Original version instead.
				if (row.RowState != DataRowState.Deleted) {
					return (int)(row["ContactInformationID"]);
				} else {
					return (int)(row["ContactInformationID", DataRowVersion.Original]);
				}
			}
		}

		public virtual SqlInt32 UserID {
			get {
				if (row.RowState != DataRowState.Deleted) {
					// SqlInt32 lets this nullable int column report a missing value without
					// needing a sentinel number.
					if (row.IsNull("UserID")) return SqlInt32.Null;
					return new SqlInt32((int)(row["UserID"]));
				} else {
					// The IsNull overload that takes a version is needed here because the plain
					// IsNull reads the current version.
					if (row.IsNull(row.Table.Columns["UserID"], DataRowVersion.Original)) return SqlInt32.Null;
					return new SqlInt32((int)(row["UserID", DataRowVersion.Original]));
				}
			}
			set {
				// SqlInt32.Null is written as DBNull; any other value is stored as a plain int.
				if (value.IsNull) {
					row["UserID"] = DBNull.Value;
				} else {
					row["UserID"] = value.Value;
				}
			}
		}

		public virtual string Phone {
			get {
				if (row.RowState != DataRowState.Deleted) {
					// The string columns below use the same pattern: null for DBNull, and the
					// Original version for a deleted row.
					if (row.IsNull("Phone")) return null;
					return (string)(row["Phone"]);
				} else {
					if (row.IsNull(row.Table.Columns["Phone"], DataRowVersion.Original)) return null;
					return (string)(row["Phone", DataRowVersion.Original]);
				}
			}
			set {
				// The value is written as given into the current version; this setter does no
				// conversion of its own.
				row["Phone"] = value;
			}
		}

		public virtual string EmailAddress {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("EmailAddress")) return null;
					return (string)(row["EmailAddress"]);
				} else {
					if (row.IsNull(row.Table.Columns["EmailAddress"], DataRowVersion.Original)) return null;
					return (string)(row["EmailAddress", DataRowVersion.Original]);
				}
			}
			set {
				row["EmailAddress"] = value;
			}
		}

		public virtual string PhoneExtention {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("PhoneExtention")) return null;
					return (string)(row["PhoneExtention"]);
				} else {
					if (row.IsNull(row.Table.Columns["PhoneExtention"], DataRowVersion.Original)) return null;
					return (string)(row["PhoneExtention", DataRowVersion.Original]);
				}
			}
			set {
				row["PhoneExtention"] = value;
			}
		}

		public virtual string Address1 {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Address1")) return null;
					return (string)(row["Address1"]);
				} else {
					if (row.IsNull(row.Table.Columns["Address1"], DataRowVersion.Original)) return null;
					return (string)(row["Address1", DataRowVersion.Original]);
				}
			}
			set {
				row["Address1"] = value;
			}
		}

		public virtual string Address2 {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Address2")) return null;
					return (string)(row["Address2"]);
				} else {
					if (row.IsNull(row.Table.Columns["Address2"], DataRowVersion.Original)) return null;
					return (string)(row["Address2", DataRowVersion.Original]);
				}
			}
			set {
				row["Address2"] = value;
			}
		}

		public virtual string City {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("City")) return null;
					return (string)(row["City"]);
				} else {
					if (row.IsNull(row.Table.Columns["City"], DataRowVersion.Original)) return null;
					return (string)(row["City", DataRowVersion.Original]);
				}
			}
			set {
				row["City"] = value;
			}
		}

		public virtual string State {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("State")) return null;
					return (string)(row["State"]);
				} else {
					if (row.IsNull(row.Table.Columns["State"], DataRowVersion.Original)) return null;
					return (string)(row["State", DataRowVersion.Original]);
				}
			}
			set {
				row["State"] = value;
			}
		}

		public virtual string ZipCode {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("ZipCode")) return null;
					return (string)(row["ZipCode"]);
				} else {
					if (row.IsNull(row.Table.Columns["ZipCode"], DataRowVersion.Original)) return null;
					return (string)(row["ZipCode", DataRowVersion.Original]);
				}
			}
			set {
				row["ZipCode"] = value;
			}
		}

		public virtual string Country {
			get {
				if (row.RowState != DataRowState.Deleted) {
					if (row.IsNull("Country")) return null;
					return (string)(row["Country"]);
				} else {
					if (row.IsNull(row.Table.Columns["Country"], DataRowVersion.Original)) return null;
					return (string)(row["Country", DataRowVersion.Original]);
				}
			}
			set {
				row["Country"] = value;
			}
		}

		public virtual User User {
			get {
				// Finds the parent row through the named relation and returns null when the row
				// has no parent.
				if (this.row.GetParentRow(DataSet.Relations["UserIDContactInformation"]) != null) {
					// Builds a new User wrapper on each read, so two reads give two separate
					// objects around the same parent row.
					return (new User(this.DataContext, row.GetParentRow("UserIDContactInformation")));
				} else {
					return null;
				}
			}
			set {
				if (value == null) {
					// Setting null unlinks the row from any parent in this relation.
					row.SetParentRow(null, DataSet.Relations["UserIDContactInformation"]);
				} else {
					// Links this row to the given user's row, so DataRow copies the parent's key
					// values into this row's child columns.
					row.SetParentRow(value.row, DataSet.Relations["UserIDContactInformation"]);
				}
			}
		}

		#endregion

	}
} // end of root namespace
