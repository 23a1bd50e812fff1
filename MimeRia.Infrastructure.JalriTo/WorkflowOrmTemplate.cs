/*
 * Wraps one DataRow of the Workflow table with typed access to its key and description. It also
 * exposes two child collections: process assignments through
 * WorkflowIDProcessToWorkflowAssignment, and job-group-to-job-type assignments through
 * WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment. Each collection is filled on first access
 * from the row's child rows and kept in a field. Add links a child by making this row its parent,
 * and New creates a child row, adds it to its table and passes it to Add. Getters read the
 * Original version once the row is deleted.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Reflection;
    using System.Data;
    using System.Data.SqlTypes;
    using OrmLib;
    
    
    /// <summary>
    ///Represents a row of the 'Workflow' table.
    ///</summary>
    public abstract class WorkflowOrmTemplate : Business  {
        
        /// <summary>
        /// Only the data context goes to the base; the row is kept here. Every named column access
        /// below assumes the row belongs to the Workflow table.
        /// </summary>
        internal WorkflowOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
            row = ROW;
        }

        /// <summary>
        /// Column access by position, with DBNull shown as null and null stored as DBNull. It
        /// always uses the current version, so it cannot read a deleted row.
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
        /// A readable property of the given name is used first, then a parameterless Get method.
        /// For example, this["WorkflowDescription"] returns the description string, and a name
        /// matching neither returns null.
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
            // For read-only members such as WorkflowID, the write goes to a Set method lookup;
            // when none exists, nothing happens and no error is raised.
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
        /// Same Deleted-state test the column getters rely on.
        /// </summary>
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
    
        /// <summary>
        ///Represents the property of column 'Workflow.WorkflowID'.
        ///</summary>
        public virtual int WorkflowID {
            // Read-only key taken from the Original version after deletion. The int cast requires
            // a stored value.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["WorkflowID"]));
                }
                else {
                    return ((int)(row["WorkflowID", DataRowVersion.Original]));
                }
            }
        }
    
        /// <summary>
        ///Represents the property of column 'Workflow.WorkflowDescription'.
        ///</summary>
        public virtual string WorkflowDescription {
            // Null and DBNull are treated alike on read: either version returns null when the cell
            // is DBNull.
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowDescription")) {return null;}
                    return ((string)(row["WorkflowDescription"]));
                }
                else {
                    if (row.IsNull(row.Table.Columns["WorkflowDescription"], DataRowVersion.Original)) {return null;}
                    return ((string)(row["WorkflowDescription", DataRowVersion.Original]));
                }
            }
            set {
                // Stores the value unchanged, with no explicit null-to-DBNull mapping.
                row["WorkflowDescription"] = value;
            }
        }
        
        /// <summary>
        /// Holds the process-assignment children once loaded; it is null before first use.
        /// </summary>
        ProcessToWorkflowAssignmentCollection _ProcessToWorkflowAssignments;
    
        /// <summary>
        /// Reuses the one collection instance: it is created only if missing, then cleared and
        /// rebuilt, so earlier holders of the collection see the refreshed entries rather than a
        /// stale copy.
        /// </summary>
        internal void refreshProcessToWorkflowAssignments() {
            if (_ProcessToWorkflowAssignments == null) {
                _ProcessToWorkflowAssignments = new ProcessToWorkflowAssignmentCollection();
            }
            _ProcessToWorkflowAssignments.Clear();
            // Only rows reachable from this row through the WorkflowIDProcessToWorkflowAssignment
            // relation are wrapped; an unknown relation name makes GetChildRows throw.
            DataRow[]temp_rows = row.GetChildRows("WorkflowIDProcessToWorkflowAssignment");
            foreach (DataRow temp_row in temp_rows) {
                ProcessToWorkflowAssignment temp_business = new ProcessToWorkflowAssignment(this.DataContext, temp_row);
                _ProcessToWorkflowAssignments.Add(temp_business);
            }
            _ProcessToWorkflowAssignments.Parent = this;
        }

        /// <summary>
        ///Represents the set of rows that are related to this row through the foreign-key constraint 'WorkflowIDProcessToWorkflowAssignment'.
        ///</summary>
        public virtual ProcessToWorkflowAssignmentCollection ProcessToWorkflowAssignments {
            // Returns the cached collection after the first load without rereading child rows, so
            // a refresh is needed to see links made outside Add.
            get {
                if ((_ProcessToWorkflowAssignments == null)) {
                    refreshProcessToWorkflowAssignments();
                }
                return _ProcessToWorkflowAssignments;
            }
        }
    
        /// <summary>
        ///Appends newProcessToWorkflowAssignment to ProcessToWorkflowAssignments
        ///</summary>
        public virtual int AddProcessToWorkflowAssignment(ProcessToWorkflowAssignment newProcessToWorkflowAssignment) {
            // Loads the cache first so that both the IndexOf and the Add below act on a filled
            // collection.
            if ((_ProcessToWorkflowAssignments == null)) {
                refreshProcessToWorkflowAssignments();
            }
            // If the child already points at this workflow, nothing is changed and its index from
            // IndexOf is returned.
            if ((newProcessToWorkflowAssignment.row.GetParentRow(DataSet.Relations["WorkflowIDProcessToWorkflowAssignment"]) == row)) {
                return _ProcessToWorkflowAssignments.IndexOf(newProcessToWorkflowAssignment);
            }
            // Relinking through SetParentRow copies this workflow's key into the child, which
            // detaches it from any previous workflow in the DataSet but not from that workflow's
            // cached collection.
            newProcessToWorkflowAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowIDProcessToWorkflowAssignment"]);
            // The position reported by the collection's Add becomes the return value.
            int workflowIDProcessToWorkflowAssignment = _ProcessToWorkflowAssignments.Add(newProcessToWorkflowAssignment);
            return workflowIDProcessToWorkflowAssignment;
        }
    
        /// <summary>
        ///Creates a new ProcessToWorkflowAssignment based on this Workflow
        ///</summary>
        public virtual ProcessToWorkflowAssignment NewProcessToWorkflowAssignment() {
            if ((_ProcessToWorkflowAssignments == null)) {
                refreshProcessToWorkflowAssignments();
            }
            // The child table is looked up by name in the DataSet, and the wrapper is built around
            // a row that is not yet in the table.
            ProcessToWorkflowAssignment temp = new ProcessToWorkflowAssignment(this.DataContext, DataSet.Tables["ProcessToWorkflowAssignment"].NewRow());
            // Adding the row to the table before the parent link is set puts it in the Added
            // state; if Rows.Add throws, no link or cache entry is made.
            DataSet.Tables["ProcessToWorkflowAssignment"].Rows.Add(temp.row);
            // Linking and caching happen in Add, so the returned wrapper is also the one held in
            // ProcessToWorkflowAssignments.
            AddProcessToWorkflowAssignment(temp);
            return temp;
        }
        
        /// <summary>
        /// A separate cache of job-group-to-job-type children keyed through the workflow relation;
        /// WorkflowJobGroup keeps its own cache of the same child type through a different
        /// relation.
        /// </summary>
        WorkflowJobGroupToWorkflowJobTypeAssignmentCollection _WorkflowJobGroupToWorkflowJobTypeAssignments;
    
        /// <summary>
        /// Rebuilds that cache in place from the child rows of the
        /// WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment relation.
        /// </summary>
        internal void refreshWorkflowJobGroupToWorkflowJobTypeAssignments() {
            if (_WorkflowJobGroupToWorkflowJobTypeAssignments == null) {
                _WorkflowJobGroupToWorkflowJobTypeAssignments = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Clear();
            DataRow[]temp_rows = row.GetChildRows("WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment");
            foreach (DataRow temp_row in temp_rows) {
                WorkflowJobGroupToWorkflowJobTypeAssignment temp_business = new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, temp_row);
                _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(temp_business);
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Parent = this;
        }

        /// <summary>
        ///Represents the set of rows that are related to this row through the foreign-key constraint 'WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment'.
        ///</summary>
        public virtual WorkflowJobGroupToWorkflowJobTypeAssignmentCollection WorkflowJobGroupToWorkflowJobTypeAssignments {
            // Built lazily on first read and reused afterwards until
            // refreshWorkflowJobGroupToWorkflowJobTypeAssignments is called again.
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
            // The early return covers a child that already points at this workflow, returning its
            // index without touching the row.
            if ((newWorkflowJobGroupToWorkflowJobTypeAssignment.row.GetParentRow(DataSet.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"]) == row)) {
                return _WorkflowJobGroupToWorkflowJobTypeAssignments.IndexOf(newWorkflowJobGroupToWorkflowJobTypeAssignment);
            }
            // Only the workflow link changes here; the child's link to a WorkflowJobGroup is left
            // as it was.
            newWorkflowJobGroupToWorkflowJobTypeAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            int workflowIDWorkflowJobGroupToWorkflowJobTypeAssignment = _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(newWorkflowJobGroupToWorkflowJobTypeAssignment);
            return workflowIDWorkflowJobGroupToWorkflowJobTypeAssignment;
        }
    
        /// <summary>
        ///Creates a new WorkflowJobGroupToWorkflowJobTypeAssignment based on this Workflow
        ///</summary>
        public virtual WorkflowJobGroupToWorkflowJobTypeAssignment NewWorkflowJobGroupToWorkflowJobTypeAssignment() {
            if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
            }
            // Builds, attaches and links the new row in the same order as
            // NewProcessToWorkflowAssignment, then returns the cached wrapper.
            WorkflowJobGroupToWorkflowJobTypeAssignment temp = new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].NewRow());
            DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Rows.Add(temp.row);
            AddWorkflowJobGroupToWorkflowJobTypeAssignment(temp);
            return temp;
        }
    }
}
