/*
 * Wraps one DataRow of the WorkflowJobGroup table: a read-only key, a name column, and two child
 * collections reached through the relations
 * WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment and
 * WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment. Each collection is built on first
 * use by a refresh method that wraps every child row, and is then cached in a field. The Add
 * methods link a child row by setting its parent row and append it to the cache; the New methods
 * create a child row, add it to its table, and route it through Add. Within this class the caches
 * change only in refresh and Add, so children linked by other means stay out of a cache until
 * refresh runs.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Reflection;
    using System.Data;
    using System.Data.SqlTypes;
    using OrmLib;
    
    
    /// <summary>
    ///Represents a row of the 'WorkflowJobGroup' table.
    ///</summary>
    public abstract class WorkflowJobGroupOrmTemplate : Business  {
        
        /// <summary>
        /// Keeps the passed row as the wrapped row. Child wrappers built in the refresh methods
        /// receive this object's DataContext, so a group and its children share one data context.
        /// </summary>
        internal WorkflowJobGroupOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
            row = ROW;
        }

        /// <summary>
        /// Ordinal access that turns DBNull into null on read and null into DBNull on write. It
        /// always reads the current version, which ADO.NET does not allow on a deleted row.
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
        /// Reflection lookup by member name. For example, this["WorkflowJobGroupName"] returns the
        /// name property, while an unknown name with no matching Get method yields null.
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
            // Writable properties are set through reflection with no type conversion. Read-only
            // ones such as WorkflowJobGroupID go to a Set method lookup and are skipped without
            // error if none exists.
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
        /// Reports the Deleted state, the same test the getters use to pick the Original version.
        /// </summary>
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
    
        /// <summary>
        ///Represents the property of column 'WorkflowJobGroup.WorkflowJobGroupID'.
        ///</summary>
        public virtual int WorkflowJobGroupID {
            // Read-only key. A deleted row still reports it from the Original version, and the
            // cast assumes the column is not DBNull.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["WorkflowJobGroupID"]));
                }
                else {
                    return ((int)(row["WorkflowJobGroupID", DataRowVersion.Original]));
                }
            }
        }
    
        /// <summary>
        ///Represents the property of column 'WorkflowJobGroup.WorkflowJobGroupName'.
        ///</summary>
        public virtual string WorkflowJobGroupName {
            // A DBNull name reads as null in both the current and the Original version.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowJobGroupName")) {return null;}
                    return ((string)(row["WorkflowJobGroupName"]));
                }
                else {
                    if (row.IsNull(row.Table.Columns["WorkflowJobGroupName"], DataRowVersion.Original)) {return null;}
                    return ((string)(row["WorkflowJobGroupName", DataRowVersion.Original]));
                }
            }
            set {
                // The value goes into the row as given, without the null-to-DBNull step that the
                // ordinal indexer applies.
                row["WorkflowJobGroupName"] = value;
            }
        }
        
        /// <summary>
        /// Cache for the job-location children. It stays null until first needed; after that the
        /// same instance is kept and refilled.
        /// </summary>
        WorkflowJobGroupToJobLocationAssignmentCollection _WorkflowJobGroupToJobLocationAssignments;
    
        /// <summary>
        /// Clears and refills the existing collection instead of replacing it, so references handed
        /// out earlier by the WorkflowJobGroupToJobLocationAssignments property see the new
        /// contents. Each call builds new wrappers: a group with three linked rows ends with three
        /// fresh objects at positions 0 to 2.
        /// </summary>
        internal void refreshWorkflowJobGroupToJobLocationAssignments() {
            if (_WorkflowJobGroupToJobLocationAssignments == null) {
                _WorkflowJobGroupToJobLocationAssignments = new WorkflowJobGroupToJobLocationAssignmentCollection();
            }
            _WorkflowJobGroupToJobLocationAssignments.Clear();
            // GetChildRows resolves the relation by name among the table's child relations and
            // throws if that name is not defined there.
            DataRow[]temp_rows = row.GetChildRows("WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment");
            foreach (DataRow temp_row in temp_rows) {
                WorkflowJobGroupToJobLocationAssignment temp_business = new WorkflowJobGroupToJobLocationAssignment(this.DataContext, temp_row);
                _WorkflowJobGroupToJobLocationAssignments.Add(temp_business);
            }
            _WorkflowJobGroupToJobLocationAssignments.Parent = this;
        }

        /// <summary>
        ///Represents the set of rows that are related to this row through the foreign-key constraint 'WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment'.
        ///</summary>
        public virtual WorkflowJobGroupToJobLocationAssignmentCollection WorkflowJobGroupToJobLocationAssignments {
            // The first read triggers refresh. Later reads return the cached collection as it is,
            // even if child rows were added or relinked elsewhere in the DataSet since then.
            get {
                if ((_WorkflowJobGroupToJobLocationAssignments == null)) {
                    refreshWorkflowJobGroupToJobLocationAssignments();
                }
                return _WorkflowJobGroupToJobLocationAssignments;
            }
        }
    
        /// <summary>
        ///Appends newWorkflowJobGroupToJobLocationAssignment to WorkflowJobGroupToJobLocationAssignments
        ///</summary>
        public virtual int AddWorkflowJobGroupToJobLocationAssignment(WorkflowJobGroupToJobLocationAssignment newWorkflowJobGroupToJobLocationAssignment) {
            // The cache is loaded before the membership test, so the IndexOf below searches a
            // filled collection.
            if ((_WorkflowJobGroupToJobLocationAssignments == null)) {
                refreshWorkflowJobGroupToJobLocationAssignments();
            }
            // A child whose parent row is already this row is neither relinked nor appended again;
            // the method returns what IndexOf reports for it instead.
            if ((newWorkflowJobGroupToJobLocationAssignment.row.GetParentRow(DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment"]) == row)) {
                return _WorkflowJobGroupToJobLocationAssignments.IndexOf(newWorkflowJobGroupToJobLocationAssignment);
            }
            // SetParentRow writes this row's key into the child's foreign-key columns, which moves
            // the child away from any previous group in the DataSet. This method does not remove
            // it from that group's cached collection.
            newWorkflowJobGroupToJobLocationAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment"]);
            // The returned number is the position reported by the collection's Add for the new
            // entry.
            int workflowJobGroupIDWorkflowJobGroupToJobLocationAssignment = _WorkflowJobGroupToJobLocationAssignments.Add(newWorkflowJobGroupToJobLocationAssignment);
            return workflowJobGroupIDWorkflowJobGroupToJobLocationAssignment;
        }
    
        /// <summary>
        ///Creates a new WorkflowJobGroupToJobLocationAssignment based on this WorkflowJobGroup
        ///</summary>
        public virtual WorkflowJobGroupToJobLocationAssignment NewWorkflowJobGroupToJobLocationAssignment() {
            if ((_WorkflowJobGroupToJobLocationAssignments == null)) {
                refreshWorkflowJobGroupToJobLocationAssignments();
            }
            // A fresh row from the child table's NewRow, wrapped before it is attached anywhere.
            WorkflowJobGroupToJobLocationAssignment temp = new WorkflowJobGroupToJobLocationAssignment(this.DataContext, DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].NewRow());
            // The row joins its table before it is linked, so it is already in the Added state
            // when SetParentRow runs. A constraint failure here throws before any link is made.
            DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].Rows.Add(temp.row);
            // Add sets this group as the parent and appends the same wrapper that is returned, so
            // edits to the returned object show in the collection.
            AddWorkflowJobGroupToJobLocationAssignment(temp);
            return temp;
        }
        
        /// <summary>
        /// Cache for the type-assignment children of this group. Workflow caches the same child
        /// type under a different relation, so one child row can appear in a group's collection and
        /// in a workflow's collection as two separate wrappers.
        /// </summary>
        WorkflowJobGroupToWorkflowJobTypeAssignmentCollection _WorkflowJobGroupToWorkflowJobTypeAssignments;
    
        /// <summary>
        /// Same refill pattern as the job-location refresh, driven by the
        /// WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment relation.
        /// </summary>
        internal void refreshWorkflowJobGroupToWorkflowJobTypeAssignments() {
            if (_WorkflowJobGroupToWorkflowJobTypeAssignments == null) {
                _WorkflowJobGroupToWorkflowJobTypeAssignments = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Clear();
            DataRow[]temp_rows = row.GetChildRows("WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment");
            foreach (DataRow temp_row in temp_rows) {
                WorkflowJobGroupToWorkflowJobTypeAssignment temp_business = new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, temp_row);
                _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(temp_business);
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Parent = this;
        }

        /// <summary>
        ///Represents the set of rows that are related to this row through the foreign-key constraint 'WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment'.
        ///</summary>
        public virtual WorkflowJobGroupToWorkflowJobTypeAssignmentCollection WorkflowJobGroupToWorkflowJobTypeAssignments {
            // Loaded lazily on first access; calling Add or New for this child type also loads it.
            get {
                if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                    refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
                }
                return _WorkflowJobGroupToWorkflowJobTypeAssignments;
            }
        }
    
        /// <summary>
        ///Appends newWorkflowJobGroupToWorkflowJobTypeAssignment to WorkflowJobGroupToWorkflowJobTypeAssignments
        ///</summary>
        public virtual int AddWorkflowJobGroupToWorkflowJobTypeAssignment(WorkflowJobGroupToWorkflowJobTypeAssignment newWorkflowJobGroupToWorkflowJobTypeAssignment) {
            if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
            }
            // The relation named here sets only the group link; any link to a Workflow through
            // that class's own relation stays as it was.
            if ((newWorkflowJobGroupToWorkflowJobTypeAssignment.row.GetParentRow(DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"]) == row)) {
                return _WorkflowJobGroupToWorkflowJobTypeAssignments.IndexOf(newWorkflowJobGroupToWorkflowJobTypeAssignment);
            }
            newWorkflowJobGroupToWorkflowJobTypeAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            int workflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment = _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(newWorkflowJobGroupToWorkflowJobTypeAssignment);
            return workflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment;
        }
    
        /// <summary>
        ///Creates a new WorkflowJobGroupToWorkflowJobTypeAssignment based on this WorkflowJobGroup
        ///</summary>
        public virtual WorkflowJobGroupToWorkflowJobTypeAssignment NewWorkflowJobGroupToWorkflowJobTypeAssignment() {
            if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
            }
            // Creates, attaches and links a new type-assignment row, in that order, mirroring
            // NewWorkflowJobGroupToJobLocationAssignment.
            WorkflowJobGroupToWorkflowJobTypeAssignment temp = new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].NewRow());
            DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Rows.Add(temp.row);
            AddWorkflowJobGroupToWorkflowJobTypeAssignment(temp);
            return temp;
        }
    }
}
