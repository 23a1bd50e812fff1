/*
 * Wraps one DataRow of an assignment table, held in a DataSet behind a DataManager, so that its
 * columns read as typed properties, its three parent rows read as wrapper objects through named
 * DataRelations, and its child JobToWorkflowAssignment rows read as a cached collection. Reads of
 * a deleted row fall back to the row's Original version. The child collection is built lazily on
 * first use by refreshJobToWorkflowAssignments, then kept in step by AddJobToWorkflowAssignment
 * and NewJobToWorkflowAssignment. Child rows linked any other way appear only after another
 * refresh.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Reflection;
    using System.Data;
    using System.Data.SqlTypes;
    using OrmLib;

    public abstract class WorkflowJobGroupToWorkflowJobTypeAssignmentOrmTemplate : Business {

        /// <summary>
        /// Binds the wrapper to an existing row; the base type keeps the data context, and the
        /// wrapper holds no copy of the column values.
        /// </summary>
        internal WorkflowJobGroupToWorkflowJobTypeAssignmentOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
            row = ROW;
        }

        /// <summary>
        /// Reads and writes a column by its ordinal, turning DBNull into null on reads and null
        /// into DBNull on writes, so callers never see DBNull.Value.
        /// </summary>
        public Object this[int index] {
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
        /// Resolves the name against the runtime type: first a public property that can be read or
        /// written, else a method named Get or Set plus the name. A getter that finds neither
        /// returns null; a setter that finds neither does nothing.
        /// </summary>
        public Object this[String property] {
            get {
                PropertyInfo pinfo = this.GetType().GetProperty(property);
                if ((pinfo != null) && (pinfo.CanRead)) {
                    return pinfo.GetValue(this, null);
                }
                MethodInfo minfo = this.GetType().GetMethod("Get" + property, new Type[]{});
                return minfo == null ? null : minfo.Invoke(this, null);
            }
            set {
                PropertyInfo pinfo = this.GetType().GetProperty(property);
                if ((pinfo != null) && (pinfo.CanWrite)) {
                    pinfo.SetValue(this, value, null);
                }
                else {
                    // The Set method is matched on the value's runtime type, so a null value
                    // throws here whenever no writable property of that name exists.
                    MethodInfo minfo = this.GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
                    if (minfo != null) {
                        minfo.Invoke(this, new object[]{value});
                    }
                }
            }
        }

        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }

        /// <summary>
        /// The key column is read-only here, and the cast requires it to hold a value. A deleted
        /// row's current version cannot be read, so its Original version is used instead.
        /// </summary>
        public virtual int WorkflowJobGroupToWorkflowJobTypeAssignmentID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["WorkflowJobGroupToWorkflowJobTypeAssignmentID"]));
                }
                return ((int)(row["WorkflowJobGroupToWorkflowJobTypeAssignmentID", DataRowVersion.Original]));
            }
        }

        /// <summary>
        /// SqlInt32 keeps a null column apart from zero: DBNull reads as SqlInt32.Null, and 7 reads
        /// as new SqlInt32(7). Setting SqlInt32.Null stores DBNull.
        /// </summary>
        public virtual SqlInt32 WorkflowJobGroupID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowJobGroupID")) {return SqlInt32.Null;}
                    return new SqlInt32((int)(row["WorkflowJobGroupID"]));
                }
                // A deleted row has to be checked for null in its Original version, because the
                // plain IsNull reads the current version.
                if (row.IsNull(row.Table.Columns["WorkflowJobGroupID"], DataRowVersion.Original)) {return SqlInt32.Null;}
                return new SqlInt32((int)(row["WorkflowJobGroupID", DataRowVersion.Original]));
            }
            set {
                if (value.IsNull) {row["WorkflowJobGroupID"] = DBNull.Value;}
                else {row["WorkflowJobGroupID"] = value.Value;}
            }
        }

        public virtual SqlInt32 WorkflowJobTypeID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowJobTypeID")) {return SqlInt32.Null;}
                    return new SqlInt32((int)(row["WorkflowJobTypeID"]));
                }
                if (row.IsNull(row.Table.Columns["WorkflowJobTypeID"], DataRowVersion.Original)) {return SqlInt32.Null;}
                return new SqlInt32((int)(row["WorkflowJobTypeID", DataRowVersion.Original]));
            }
            set {
                if (value.IsNull) {row["WorkflowJobTypeID"] = DBNull.Value;}
                else {row["WorkflowJobTypeID"] = value.Value;}
            }
        }

        public virtual SqlInt32 WorkflowID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowID")) {return SqlInt32.Null;}
                    return new SqlInt32((int)(row["WorkflowID"]));
                }
                if (row.IsNull(row.Table.Columns["WorkflowID"], DataRowVersion.Original)) {return SqlInt32.Null;}
                return new SqlInt32((int)(row["WorkflowID", DataRowVersion.Original]));
            }
            set {
                if (value.IsNull) {row["WorkflowID"] = DBNull.Value;}
                else {row["WorkflowID"] = value.Value;}
            }
        }

        /// <summary>
        /// Each read builds a new wrapper over the parent row, so two reads return different
        /// objects over the same row. Assigning null detaches the row from its group.
        /// </summary>
        public virtual WorkflowJobGroup WorkflowJobGroup {
            get {
                DataRow parent = row.GetParentRow(DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
                return parent == null ? null : new WorkflowJobGroup(this.DataContext, parent);
            }
            set {
                row.SetParentRow(value == null ? null : value.row, DataSet.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            }
        }

        public virtual WorkflowJobType WorkflowJobType {
            get {
                DataRow parent = row.GetParentRow(DataSet.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
                return parent == null ? null : new WorkflowJobType(this.DataContext, parent);
            }
            set {
                row.SetParentRow(value == null ? null : value.row, DataSet.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            }
        }

        public virtual Workflow Workflow {
            get {
                DataRow parent = row.GetParentRow(DataSet.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
                return parent == null ? null : new Workflow(this.DataContext, parent);
            }
            set {
                row.SetParentRow(value == null ? null : value.row, DataSet.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            }
        }

        /// <summary>
        /// Stays null until one of the three members below first needs it; after that it is
        /// refilled only by refreshJobToWorkflowAssignments.
        /// </summary>
        JobToWorkflowAssignmentCollection _JobToWorkflowAssignments;

        /// <summary>
        /// Clears the collection and refills it from the row's present children, so it mirrors the
        /// DataSet at the moment of the call; the Parent link is set again each time.
        /// </summary>
        internal void refreshJobToWorkflowAssignments() {
            if (_JobToWorkflowAssignments == null) {
                _JobToWorkflowAssignments = new JobToWorkflowAssignmentCollection();
            }
            _JobToWorkflowAssignments.Clear();
            foreach (DataRow temp_row in row.GetChildRows("WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment")) {
                _JobToWorkflowAssignments.Add(new JobToWorkflowAssignment(this.DataContext, temp_row));
            }
            _JobToWorkflowAssignments.Parent = this;
        }

        public virtual JobToWorkflowAssignmentCollection JobToWorkflowAssignments {
            get {
                if ((_JobToWorkflowAssignments == null)) {
                    refreshJobToWorkflowAssignments();
                }
                return _JobToWorkflowAssignments;
            }
        }

        /// <summary>
        /// Returns the child's index in the cached collection. A child whose row already has this
        /// row as its parent is neither relinked nor added a second time.
        /// </summary>
        public virtual int AddJobToWorkflowAssignment(JobToWorkflowAssignment newJobToWorkflowAssignment) {
            if ((_JobToWorkflowAssignments == null)) {
                refreshJobToWorkflowAssignments();
            }
            if ((newJobToWorkflowAssignment.row.GetParentRow(DataSet.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"]) == row)) {
                return _JobToWorkflowAssignments.IndexOf(newJobToWorkflowAssignment);
            }
            // Linking the child row to this row sets its foreign-key column in the DataSet before
            // the wrapper joins the cached collection.
            newJobToWorkflowAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"]);
            return _JobToWorkflowAssignments.Add(newJobToWorkflowAssignment);
        }

        public virtual JobToWorkflowAssignment NewJobToWorkflowAssignment() {
            // The collection is built before the new row is linked, so the refresh cannot list the
            // row and then have AddJobToWorkflowAssignment add it a second time.
            if ((_JobToWorkflowAssignments == null)) {
                refreshJobToWorkflowAssignments();
            }
            JobToWorkflowAssignment temp = new JobToWorkflowAssignment(this.DataContext, DataSet.Tables["JobToWorkflowAssignment"].NewRow());
            // NewRow only creates a detached row; adding it to the table makes it part of the
            // DataSet before it is linked to this parent.
            DataSet.Tables["JobToWorkflowAssignment"].Rows.Add(temp.row);
            AddJobToWorkflowAssignment(temp);
            return temp;
        }
    }
}
