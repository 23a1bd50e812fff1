/*
 * Wraps one DataRow of the UserRoleAssignment table with typed access to it. It offers two
 * indexers (by ordinal and by member name), a read-only key, two nullable integer columns, four
 * nullable boolean columns, and navigation to the parent Role and User through named DataSet
 * relations. Every column getter checks the row state first and reads the Original version once
 * the row is deleted, because the current version of a deleted DataRow cannot be read. Setters
 * write straight into the wrapped row and turn SqlTypes nulls into DBNull, so this object keeps no
 * copy of any value.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Reflection;
    using System.Data;
    using System.Data.SqlTypes;
    using OrmLib;
    
    
    /// <summary>
    ///Represents a row of the 'UserRoleAssignment' table.
    ///</summary>
    public abstract class UserRoleAssignmentOrmTemplate : Business  {
        
        /// <summary>
        /// Stores the supplied row as the wrapped row; the base receives only the data context. The
        /// row must come from a table with the columns named below, because each property reads by
        /// column name and DataRow throws ArgumentException for an unknown name.
        /// </summary>
        internal UserRoleAssignmentOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
            row = ROW;
        }

        /// <summary>
        /// Reads and writes by column ordinal: a DBNull cell reads as null, and assigning null
        /// stores DBNull.Value. It is declared new rather than override, so a call through a
        /// base-typed reference does not reach it. Unlike the typed properties, it does not switch
        /// to the Original version for deleted rows.
        /// </summary>
        public new Object this[int index] {
            get {
                if (row.IsNull(index)) {return null;}
                return row[index];
            }
            set {
                if (value == null) {row[index] = DBNull.Value;}
                else {row[index] = value;}
            }
        }

        /// <summary>
        /// Looks a member up by name at run time. A readable public property wins; otherwise a
        /// public parameterless method named Get plus the name is invoked; if neither exists, the
        /// result is null rather than an exception. For example, this["RoleID"] returns the boxed
        /// SqlInt32 from the RoleID property.
        /// </summary>
        public new Object this[String property] {
            get {
                PropertyInfo pinfo = this.GetType().GetProperty(property);
                if ((pinfo != null) && (pinfo.CanRead)) {
                    return pinfo.GetValue(this, null);
                }
                else {
                    MethodInfo minfo = this.GetType().GetMethod("Get" + property, new Type[]{});
                    if (minfo != null) {
                        return minfo.Invoke(this, null);
                    }
                    else {
                        return null;
                    }
                }
            }
            // A writable property is set through reflection with no conversion, so the value must
            // already match the property type: a SqlInt32 works for RoleID, a plain int does not.
            // Read-only properties such as UserRoleAssignmentID fall through to a Set method
            // lookup, and if none matches, the assignment is silently ignored.
            set {
                PropertyInfo pinfo = this.GetType().GetProperty(property);
                if ((pinfo != null) && (pinfo.CanWrite)) {
                    pinfo.SetValue(this, value, null);
                }
                else {
                    MethodInfo minfo = this.GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
                    if (minfo != null) {
                        minfo.Invoke(this, new object[]{value});
                    }
                }
            }
        }
    
        /// <summary>
        /// True only while the row is marked deleted and its changes are not yet accepted; the
        /// typed getters use the same test to choose the Original version.
        /// </summary>
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.UserRoleAssignmentID'.
        ///</summary>
        public virtual int UserRoleAssignmentID {
            // Key column, exposed read-only. There is no null check, so the int cast relies on the
            // column holding a value. A deleted row still returns its key from the Original
            // version, so the removed row can still be identified.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["UserRoleAssignmentID"]));
                }
                else {
                    return ((int)(row["UserRoleAssignmentID", DataRowVersion.Original]));
                }
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.UserID'.
        ///</summary>
        public virtual SqlInt32 UserID {
            // A DBNull cell reads as SqlInt32.Null; otherwise the stored int is wrapped, so a
            // stored 7 reads as a SqlInt32 of 7 whose IsNull is false.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("UserID")) {return SqlInt32.Null;}
                    return new SqlInt32(((int)(row["UserID"])));
                }
                else {
                    // The IsNull overload that takes a column and a version is needed here,
                    // because IsNull by name checks the current version, which a deleted row no
                    // longer has.
                    if (row.IsNull(row.Table.Columns["UserID"], DataRowVersion.Original)) {return SqlInt32.Null;}
                    return new SqlInt32(((int)(row["UserID", DataRowVersion.Original])));
                }
            }
            // SqlInt32.Null is written as DBNull; any other value stores its plain int, so the
            // cell never holds a SqlInt32 object.
            set {
                if (value.IsNull) {row["UserID"] = DBNull.Value;}
                else {row["UserID"] = value.Value;}
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.RoleID'.
        ///</summary>
        public virtual SqlInt32 RoleID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("RoleID")) {return SqlInt32.Null;}
                    return new SqlInt32(((int)(row["RoleID"])));
                }
                else {
                    if (row.IsNull(row.Table.Columns["RoleID"], DataRowVersion.Original)) {return SqlInt32.Null;}
                    return new SqlInt32(((int)(row["RoleID", DataRowVersion.Original])));
                }
            }
            set {
                if (value.IsNull) {row["RoleID"] = DBNull.Value;}
                else {row["RoleID"] = value.Value;}
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.PermissionRead'.
        ///</summary>
        public virtual SqlBoolean PermissionRead {
            // Boolean columns use a three-state mapping of true, false, or SqlBoolean.Null for
            // DBNull. Callers must test IsNull before reading Value, which throws
            // SqlNullValueException on a null.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("PermissionRead")) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionRead"])));
                }
                else {
                    if (row.IsNull(row.Table.Columns["PermissionRead"], DataRowVersion.Original)) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionRead", DataRowVersion.Original])));
                }
            }
            set {
                if (value.IsNull) {row["PermissionRead"] = DBNull.Value;}
                else {row["PermissionRead"] = value.Value;}
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.PermissionCreate'.
        ///</summary>
        public virtual SqlBoolean PermissionCreate {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("PermissionCreate")) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionCreate"])));
                }
                else {
                    if (row.IsNull(row.Table.Columns["PermissionCreate"], DataRowVersion.Original)) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionCreate", DataRowVersion.Original])));
                }
            }
            set {
                if (value.IsNull) {row["PermissionCreate"] = DBNull.Value;}
                else {row["PermissionCreate"] = value.Value;}
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.PersmissionUpdate'.
        ///</summary>
        public virtual SqlBoolean PersmissionUpdate {
            // The property and the column share this exact spelling. Changing the column string
            // without the table column makes every access throw ArgumentException.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("PersmissionUpdate")) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PersmissionUpdate"])));
                }
                else {
                    if (row.IsNull(row.Table.Columns["PersmissionUpdate"], DataRowVersion.Original)) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PersmissionUpdate", DataRowVersion.Original])));
                }
            }
            set {
                if (value.IsNull) {row["PersmissionUpdate"] = DBNull.Value;}
                else {row["PersmissionUpdate"] = value.Value;}
            }
        }
    
        /// <summary>
        ///Represents the property of column 'UserRoleAssignment.PermissionDelete'.
        ///</summary>
        public virtual SqlBoolean PermissionDelete {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("PermissionDelete")) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionDelete"])));
                }
                else {
                    if (row.IsNull(row.Table.Columns["PermissionDelete"], DataRowVersion.Original)) {return SqlBoolean.Null;}
                    return new SqlBoolean(((bool)(row["PermissionDelete", DataRowVersion.Original])));
                }
            }
            set {
                if (value.IsNull) {row["PermissionDelete"] = DBNull.Value;}
                else {row["PermissionDelete"] = value.Value;}
            }
        }
        
        public virtual Role Role {
            get {
                // Finds the parent through the RoleIDUserRoleAssignment relation and returns null
                // when there is none. Each read wraps the parent in a new Role, so two reads give
                // different objects over the same DataRow. The relation is resolved twice: once by
                // object for the test and once by name for the fetch.
                if (row.GetParentRow(DataSet.Relations["RoleIDUserRoleAssignment"]) != null){
                    return (new Role(this.DataContext, row.GetParentRow("RoleIDUserRoleAssignment")));
                }
                else {
                    return null;
                }
            }
            // SetParentRow copies the parent's key values into this row's child columns of that
            // relation, and passing null clears the link. value.row must belong to the relation's
            // parent table, or SetParentRow throws.
            set {
                if (value == null) {
                    row.SetParentRow(null, DataSet.Relations["RoleIDUserRoleAssignment"]);
                }
                else {
                    row.SetParentRow(value.row, DataSet.Relations["RoleIDUserRoleAssignment"]);
                }
            }
        }

        public virtual User User {
            get {
                // Same lookup as Role, through the UserIDUserRoleAssignment relation; a missing
                // parent yields null, and each found parent gets a fresh User wrapper.
                if (row.GetParentRow(DataSet.Relations["UserIDUserRoleAssignment"]) != null){
                    return (new User(this.DataContext, row.GetParentRow("UserIDUserRoleAssignment")));
                }
                else {
                    return null;
                }
            }
            // Assigning a User copies its key into this row through the relation; null unlinks it.
            set {
                if (value == null) {
                    row.SetParentRow(null, DataSet.Relations["UserIDUserRoleAssignment"]);
                }
                else {
                    row.SetParentRow(value.row, DataSet.Relations["UserIDUserRoleAssignment"]);
                }
            }
        }
    }
}
