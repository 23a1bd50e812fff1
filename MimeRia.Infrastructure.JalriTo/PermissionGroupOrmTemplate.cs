/*
 * Wraps one row of a permission-group table held in a DataSet. It exposes the row's columns as
 * typed properties, its parent user row as a User object, and its child rows in two assignment
 * tables as collections built on demand. Every read and write goes straight to the row, and
 * getters switch to the original version once the row is deleted. The two child collections are
 * cached in fields. The first read or any Add/New call builds a cache from the row's child rows,
 * and later Add calls append to it, so items linked by other means appear only after the matching
 * refresh method runs.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data;
    using System.Data.OleDb;
    using OrmLib;
    
    
    public abstract class PermissionGroupOrmTemplate : Business {
        
        /// <summary>
        /// Cache of child wrappers for the role-assignment relation. It stays null until first
        /// needed, is then reused, and is rebuilt only by refreshPermissionGroupRoleAssignments.
        /// </summary>
        private PermissionGroupRoleAssignmentCollection _PermissionGroupRoleAssignments;
        
        /// <summary>
        /// Same caching rule for the user-assignment relation; rebuilt only by
        /// refreshUserPermissionGroupAssignments.
        /// </summary>
        private UserPermissionGroupAssignmentCollection _UserPermissionGroupAssignments;
        
        /// <summary>
        /// Construction is internal only. The wrapper keeps a reference to the given DataRow, so
        /// writes through it change that row in the shared DataSet.
        /// </summary>
        internal PermissionGroupOrmTemplate(DataManager dataContext, DataRow ROW) : 
                base(dataContext) {
            row = ROW;
        }
        
        /// <summary>
        /// Positional access to raw column values, mapping DBNull to null on read and null to
        /// DBNull on write, so callers never see DBNull. For example, this[1] = null stores DBNull,
        /// and this[1] then reads back null.
        /// </summary>
        public object this[int index] {
            get {
                if (row.IsNull(index)) {
                    return null;
                }
                return row[index];
            }
            set {
                if ((value == null)) {
                    row[index] = System.DBNull.Value;
                }
                else {
                    row[index] = value;
                }
            }
        }
        
        /// <summary>
        /// Name-based access by reflection. A public readable property with that name wins;
        /// otherwise a parameterless method named "Get" plus the name is invoked; otherwise null is
        /// returned. So this["PermissionGroupName"] reads the property, while an unknown name
        /// yields null rather than an error.
        /// </summary>
        public object this[string property] {
            get {
                System.Reflection.PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) 
                            && prop.CanRead)) {
                    return prop.GetValue(this, null);
                }
                System.Reflection.MethodInfo mi = this.GetType().GetMethod(("Get" + property), new System.Type[0]);
                if ((mi != null)) {
                    return mi.Invoke(this, null);
                }
                return null;
            }
            // Writes go to a writable property of that name. Failing that, a "Set" method is
            // looked up with the runtime type of the value as its single parameter type, and when
            // neither exists the assignment is silently ignored.
            set {
                System.Reflection.PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) 
                            && prop.CanWrite)) {
                    prop.SetValue(this, value, null);
                }
                else {
                    System.Reflection.MethodInfo mi = this.GetType().GetMethod(("Set" + property), new System.Type[] {
                                value.GetType()});
                    if ((mi != null)) {
                        mi.Invoke(this, new object[] {
                                    value});
                    }
                }
            }
        }
        
        /// <summary>
        /// True once the row has been deleted from its table but the change is not yet accepted.
        /// The getters below use this same state test to switch to original values.
        /// </summary>
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
        
        /// <summary>
        /// Read-only key. Reading the current version of a deleted row throws, so the original
        /// version is used, which keeps the ID readable for deleted items.
        /// </summary>
        public virtual int PermissionGroupID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["PermissionGroupID"]));
                }
                else {
                    return ((int)(row["PermissionGroupID", DataRowVersion.Original]));
                }
            }
        }
        
        public virtual string PermissionGroupName {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    // DBNull becomes a null string; the cast expects the column to hold text.
                    if ((row.IsNull("PermissionGroupName") != true)) {
                        return ((string)(row["PermissionGroupName"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    // For deleted rows the null test must also name the Original version, since
                    // checking the current value would throw.
                    if ((row.IsNull(row.Table.Columns["PermissionGroupName"], DataRowVersion.Original) != true)) {
                        return ((string)(row["PermissionGroupName", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            set {
                // The value is stored as given, with none of the null-to-DBNull conversion that
                // the integer indexer performs.
                row["PermissionGroupName"] = value;
            }
        }
        
        public virtual string PermissionGroupDescription {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionGroupDescription") != true)) {
                        return ((string)(row["PermissionGroupDescription"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PermissionGroupDescription"], DataRowVersion.Original) != true)) {
                        return ((string)(row["PermissionGroupDescription", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            set {
                row["PermissionGroupDescription"] = value;
            }
        }
        
        /// <summary>
        /// Nullable integer column exposed as SqlInt32 so a database null survives the round trip.
        /// DBNull reads as SqlInt32.Null; setting SqlInt32.Null stores DBNull, while new
        /// SqlInt32(7) stores the plain int 7.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlInt32 UserID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("UserID") != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["UserID"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["UserID"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["UserID", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
            }
            set {
                if (value.IsNull) {
                    row["UserID"] = System.DBNull.Value;
                }
                else {
                    row["UserID"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Resolves the parent user row through the "UserIDPermissionGroup" relation and wraps it
        /// in a new User on every read. Two reads therefore give different objects over the same
        /// row. The result is null when no parent row matches.
        /// </summary>
        public virtual User User {
            get {
                if ((row.GetParentRow(DataSet.Relations["UserIDPermissionGroup"]) != null)) {
                    return new User(DataContext, row.GetParentRow("UserIDPermissionGroup"));
                }
                else {
                    return null;
                }
            }
            // Assigning relinks this row through the relation, which rewrites its foreign-key
            // columns from the user's row; assigning null removes the link.
            set {
                if ((value == null)) {
                    row.SetParentRow(null, DataSet.Relations["UserIDPermissionGroup"]);
                }
                else {
                    row.SetParentRow(value.row, DataSet.Relations["UserIDPermissionGroup"]);
                }
            }
        }
        
        /// <summary>
        /// Rebuilds the cache from scratch. The existing collection instance is kept and cleared,
        /// so references callers already hold see the new contents. One wrapper is then made per
        /// current child row, and the collection's Parent is pointed back at this group.
        /// </summary>
        internal void refreshPermissionGroupRoleAssignments() {
            if ((this._PermissionGroupRoleAssignments == null)) {
                this._PermissionGroupRoleAssignments = new PermissionGroupRoleAssignmentCollection();
            }
            this._PermissionGroupRoleAssignments.Clear();
            DataRow[] rows = row.GetChildRows("PermissionGroupIDPermissionGroupRoleAssignment");
            foreach (DataRow childRow in rows) {
                PermissionGroupRoleAssignment tempPermissionGroupRoleAssignment = new PermissionGroupRoleAssignment(DataContext, childRow);
                _PermissionGroupRoleAssignments.Add(tempPermissionGroupRoleAssignment);
            }
            _PermissionGroupRoleAssignments.Parent = this;
        }
        
        /// <summary>
        /// Loads on first access only. Later reads return the same cached collection even if other
        /// code has added or removed child rows in the DataSet.
        /// </summary>
        public virtual PermissionGroupRoleAssignmentCollection PermissionGroupRoleAssignments {
            get {
                if ((this._PermissionGroupRoleAssignments == null)) {
                    this.refreshPermissionGroupRoleAssignments();
                }
                return _PermissionGroupRoleAssignments;
            }
        }
        
        /// <summary>
        /// Links an assignment to this group, records it in the cache, and returns its position.
        /// The cache is loaded before the link is set; loading afterwards would find the new row
        /// among the child rows and then add it a second time.
        /// </summary>
        public virtual int AddPermissionGroupRoleAssignment(PermissionGroupRoleAssignment newPermissionGroupRoleAssignment) {
            if ((_PermissionGroupRoleAssignments == null)) {
                this.refreshPermissionGroupRoleAssignments();
            }
            // If the row is already a child of this group, nothing is relinked or appended. The
            // result is whatever IndexOf reports for this wrapper instance.
            if ((newPermissionGroupRoleAssignment.row.GetParentRow(DataSet.Relations["PermissionGroupIDPermissionGroupRoleAssignment"]) == row)) {
                return _PermissionGroupRoleAssignments.IndexOf(newPermissionGroupRoleAssignment);
            }
            // SetParentRow copies this group's key into the child's foreign-key column, so the
            // link exists in the DataSet and not only in the cache.
            newPermissionGroupRoleAssignment.row.SetParentRow(row, DataSet.Relations["PermissionGroupIDPermissionGroupRoleAssignment"]);
            return _PermissionGroupRoleAssignments.Add(newPermissionGroupRoleAssignment);
        }
        
        /// <summary>
        /// Creates a fresh row in the role-assignment table, adds it to that table, links it to
        /// this group and returns its wrapper. The caller fills in the remaining columns
        /// afterwards.
        /// </summary>
        public virtual PermissionGroupRoleAssignment NewPermissionGroupRoleAssignment() {
            if ((_PermissionGroupRoleAssignments == null)) {
                this.refreshPermissionGroupRoleAssignments();
            }
            // NewRow only builds a detached row with the table's schema. The Rows.Add on the next
            // line puts it into the table before it is linked.
            PermissionGroupRoleAssignment tempPermissionGroupRoleAssignment = new PermissionGroupRoleAssignment(DataContext, DataSet.Tables["PermissionGroupRoleAssignment"].NewRow());
            DataSet.Tables["PermissionGroupRoleAssignment"].Rows.Add(tempPermissionGroupRoleAssignment.row);
            this.AddPermissionGroupRoleAssignment(tempPermissionGroupRoleAssignment);
            return tempPermissionGroupRoleAssignment;
        }
        
        /// <summary>
        /// Same rebuild rule as refreshPermissionGroupRoleAssignments, over the
        /// "PermissionGroupIDUserPermissionGroupAssignment" child relation.
        /// </summary>
        internal void refreshUserPermissionGroupAssignments() {
            if ((this._UserPermissionGroupAssignments == null)) {
                this._UserPermissionGroupAssignments = new UserPermissionGroupAssignmentCollection();
            }
            this._UserPermissionGroupAssignments.Clear();
            DataRow[] rows = row.GetChildRows("PermissionGroupIDUserPermissionGroupAssignment");
            foreach (DataRow childRow in rows) {
                UserPermissionGroupAssignment tempUserPermissionGroupAssignment = new UserPermissionGroupAssignment(DataContext, childRow);
                _UserPermissionGroupAssignments.Add(tempUserPermissionGroupAssignment);
            }
            _UserPermissionGroupAssignments.Parent = this;
        }
        
        /// <summary>
        /// Loaded on first access and cached, like PermissionGroupRoleAssignments.
        /// </summary>
        public virtual UserPermissionGroupAssignmentCollection UserPermissionGroupAssignments {
            get {
                if ((this._UserPermissionGroupAssignments == null)) {
                    this.refreshUserPermissionGroupAssignments();
                }
                return _UserPermissionGroupAssignments;
            }
        }
        
        /// <summary>
        /// Same steps in the same order as AddPermissionGroupRoleAssignment, for user assignments:
        /// load the cache, return early if the row is already a child, otherwise link and append.
        /// </summary>
        public virtual int AddUserPermissionGroupAssignment(UserPermissionGroupAssignment newUserPermissionGroupAssignment) {
            if ((_UserPermissionGroupAssignments == null)) {
                this.refreshUserPermissionGroupAssignments();
            }
            if ((newUserPermissionGroupAssignment.row.GetParentRow(DataSet.Relations["PermissionGroupIDUserPermissionGroupAssignment"]) == row)) {
                return _UserPermissionGroupAssignments.IndexOf(newUserPermissionGroupAssignment);
            }
            newUserPermissionGroupAssignment.row.SetParentRow(row, DataSet.Relations["PermissionGroupIDUserPermissionGroupAssignment"]);
            return _UserPermissionGroupAssignments.Add(newUserPermissionGroupAssignment);
        }
        
        /// <summary>
        /// Creates, attaches and links a new user-assignment row in the same order as
        /// NewPermissionGroupRoleAssignment.
        /// </summary>
        public virtual UserPermissionGroupAssignment NewUserPermissionGroupAssignment() {
            if ((_UserPermissionGroupAssignments == null)) {
                this.refreshUserPermissionGroupAssignments();
            }
            UserPermissionGroupAssignment tempUserPermissionGroupAssignment = new UserPermissionGroupAssignment(DataContext, DataSet.Tables["UserPermissionGroupAssignment"].NewRow());
            DataSet.Tables["UserPermissionGroupAssignment"].Rows.Add(tempUserPermissionGroupAssignment.row);
            this.AddUserPermissionGroupAssignment(tempUserPermissionGroupAssignment);
            return tempUserPermissionGroupAssignment;
        }
    }
}
