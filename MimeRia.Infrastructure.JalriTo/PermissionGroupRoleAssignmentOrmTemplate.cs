/*
 * Wraps one row of a role-assignment table that ties a permission group to a role and carries four
 * nullable flags for read, create, update and delete. Columns are read and written straight on the
 * row. Database nulls map to SqlInt32.Null or SqlBoolean.Null, and deleted rows are read from
 * their original version. The two parent links are exposed both as raw key columns and as wrapper
 * objects resolved through named DataSet relations. The class declares no fields of its own, so no
 * collection is cached here.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data;
    using System.Data.OleDb;
    using OrmLib;
    
    
    public abstract class PermissionGroupRoleAssignmentOrmTemplate : Business {
        /// <summary>
        /// Keeps a reference to the given DataRow, so every setter below changes the shared DataSet
        /// directly.
        /// </summary>
        internal PermissionGroupRoleAssignmentOrmTemplate(DataManager dataContext, DataRow ROW) : 
                base(dataContext) {
            row = ROW;
        }
        
        /// <summary>
        /// DBNull and null are swapped at this boundary: writing null stores DBNull, and reading
        /// DBNull returns null.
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
        /// Reflection lookup in fixed order: a public readable property, then a parameterless "Get"
        /// method with that name, then null. For example, this["PermissionRead"] returns the
        /// SqlBoolean property boxed as object.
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
            // A writable property is preferred. Otherwise a "Set" method taking the value's
            // runtime type is invoked, and with no match nothing happens.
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
        /// Rows that are deleted but not yet accepted report true. The property getters use the
        /// same check to choose the original version.
        /// </summary>
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
        
        /// <summary>
        /// Read-only key. The original version is read for deleted rows because their current
        /// values cannot be accessed.
        /// </summary>
        public virtual int PermissionGroupRoleAssignmentID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["PermissionGroupRoleAssignmentID"]));
                }
                else {
                    return ((int)(row["PermissionGroupRoleAssignmentID", DataRowVersion.Original]));
                }
            }
        }
        
        /// <summary>
        /// Foreign-key column exposed as SqlInt32, so an unlinked assignment reads SqlInt32.Null
        /// instead of failing on a DBNull cast. Writing this column directly changes the stored key
        /// without going through the PermissionGroup property.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlInt32 PermissionGroupID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionGroupID") != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["PermissionGroupID"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
                else {
                    // For a deleted row the null check also names the original version, matching
                    // the value read on the next line.
                    if ((row.IsNull(row.Table.Columns["PermissionGroupID"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["PermissionGroupID", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
            }
            // SqlInt32.Null is stored as DBNull and any other value as its plain int; for example,
            // new SqlInt32(4) becomes 4.
            set {
                if (value.IsNull) {
                    row["PermissionGroupID"] = System.DBNull.Value;
                }
                else {
                    row["PermissionGroupID"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Same null mapping as PermissionGroupID, for the role key column.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlInt32 RoleID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("RoleID") != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["RoleID"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["RoleID"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlInt32(((int)(row["RoleID", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlInt32.Null;
                    }
                }
            }
            set {
                if (value.IsNull) {
                    row["RoleID"] = System.DBNull.Value;
                }
                else {
                    row["RoleID"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Three-state flag: true, false, or SqlBoolean.Null when the column holds DBNull, so an
        /// unset flag stays distinguishable from false.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlBoolean PermissionRead {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionRead") != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionRead"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PermissionRead"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionRead", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
            }
            // SqlBoolean.Null clears the column to DBNull; otherwise the plain bool is stored.
            set {
                if (value.IsNull) {
                    row["PermissionRead"] = System.DBNull.Value;
                }
                else {
                    row["PermissionRead"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Same three-state mapping as PermissionRead, for the create flag.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlBoolean PermissionCreate {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionCreate") != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionCreate"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PermissionCreate"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionCreate", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
            }
            set {
                if (value.IsNull) {
                    row["PermissionCreate"] = System.DBNull.Value;
                }
                else {
                    row["PermissionCreate"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Same three-state mapping as PermissionRead, for the update flag.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlBoolean PermissionUpdate {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionUpdate") != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionUpdate"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PermissionUpdate"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionUpdate", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
            }
            set {
                if (value.IsNull) {
                    row["PermissionUpdate"] = System.DBNull.Value;
                }
                else {
                    row["PermissionUpdate"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Same three-state mapping as PermissionRead, for the delete flag.
        /// </summary>
        public virtual System.Data.SqlTypes.SqlBoolean PermissionDelete {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PermissionDelete") != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionDelete"])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PermissionDelete"], DataRowVersion.Original) != true)) {
                        return new System.Data.SqlTypes.SqlBoolean(((bool)(row["PermissionDelete", DataRowVersion.Original])));
                    }
                    else {
                        return System.Data.SqlTypes.SqlBoolean.Null;
                    }
                }
            }
            set {
                if (value.IsNull) {
                    row["PermissionDelete"] = System.DBNull.Value;
                }
                else {
                    row["PermissionDelete"] = value.Value;
                }
            }
        }
        
        /// <summary>
        /// Parent group looked up through the "PermissionGroupIDPermissionGroupRoleAssignment"
        /// relation and wrapped in a new PermissionGroup on every read; null when the row has no
        /// matching parent.
        /// </summary>
        public virtual PermissionGroup PermissionGroup {
            get {
                if ((row.GetParentRow(DataSet.Relations["PermissionGroupIDPermissionGroupRoleAssignment"]) != null)) {
                    return new PermissionGroup(DataContext, row.GetParentRow("PermissionGroupIDPermissionGroupRoleAssignment"));
                }
                else {
                    return null;
                }
            }
            // Only the row is relinked. A role-assignment collection already cached on a
            // PermissionGroup wrapper is not touched by this setter and shows the change only
            // after that group's refresh runs.
            set {
                if ((value == null)) {
                    row.SetParentRow(null, DataSet.Relations["PermissionGroupIDPermissionGroupRoleAssignment"]);
                }
                else {
                    row.SetParentRow(value.row, DataSet.Relations["PermissionGroupIDPermissionGroupRoleAssignment"]);
                }
            }
        }
        
        /// <summary>
        /// Parent role resolved and wrapped the same way, through the
        /// "RoleIDPermissionGroupRoleAssignment" relation, with a new Role object per read.
        /// </summary>
        public virtual Role Role {
            get {
                if ((row.GetParentRow(DataSet.Relations["RoleIDPermissionGroupRoleAssignment"]) != null)) {
                    return new Role(DataContext, row.GetParentRow("RoleIDPermissionGroupRoleAssignment"));
                }
                else {
                    return null;
                }
            }
            // Null detaches the role link; otherwise SetParentRow takes the key values from the
            // given role's row.
            set {
                if ((value == null)) {
                    row.SetParentRow(null, DataSet.Relations["RoleIDPermissionGroupRoleAssignment"]);
                }
                else {
                    row.SetParentRow(value.row, DataSet.Relations["RoleIDPermissionGroupRoleAssignment"]);
                }
            }
        }
    }
}
