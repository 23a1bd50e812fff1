/*
 * Wraps one DataRow of a job-type table so that its key and name columns read as properties. Its
 * child assignment rows, found through the WorkflowJobTypeID relation, read as a cached
 * collection. Reads of a deleted row use its Original version, and the child collection is built
 * lazily, then kept in step by the add and new methods.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Reflection;
    using System.Data;
    using System.Data.SqlTypes;
    using OrmLib;

    public abstract class WorkflowJobTypeOrmTemplate : Business {

        /// <summary>
        /// Binds the wrapper to an existing row; the base type keeps the data context.
        /// </summary>
        internal WorkflowJobTypeOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) {
            row = ROW;
        }

        /// <summary>
        /// Column access by ordinal, with DBNull read as null and null written as DBNull.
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
        /// Resolves the name to a public property first, else to a Get or Set method plus the name.
        /// A getter that finds neither returns null, and a setter whose value is null throws when
        /// no writable property exists.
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
        /// Read-only key. A deleted row is read through its Original version, since its current
        /// version cannot be read.
        /// </summary>
        public virtual int WorkflowJobTypeID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["WorkflowJobTypeID"]));
                }
                return ((int)(row["WorkflowJobTypeID", DataRowVersion.Original]));
            }
        }

        /// <summary>
        /// A null column reads as a null string, in both the current and the Original version.
        /// </summary>
        public virtual string WorkflowJobTypeName {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if (row.IsNull("WorkflowJobTypeName")) {return null;}
                    return ((string)(row["WorkflowJobTypeName"]));
                }
                if (row.IsNull(row.Table.Columns["WorkflowJobTypeName"], DataRowVersion.Original)) {return null;}
                return ((string)(row["WorkflowJobTypeName", DataRowVersion.Original]));
            }
            set {
                row["WorkflowJobTypeName"] = value;
            }
        }

        /// <summary>
        /// Null until first needed; refreshWorkflowJobGroupToWorkflowJobTypeAssignments fills it.
        /// </summary>
        WorkflowJobGroupToWorkflowJobTypeAssignmentCollection _WorkflowJobGroupToWorkflowJobTypeAssignments;

        /// <summary>
        /// Rebuilds the collection from the row's present children, wrapping each one anew, and
        /// sets the collection's Parent to this wrapper.
        /// </summary>
        internal void refreshWorkflowJobGroupToWorkflowJobTypeAssignments() {
            if (_WorkflowJobGroupToWorkflowJobTypeAssignments == null) {
                _WorkflowJobGroupToWorkflowJobTypeAssignments = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Clear();
            foreach (DataRow temp_row in row.GetChildRows("WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment")) {
                _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, temp_row));
            }
            _WorkflowJobGroupToWorkflowJobTypeAssignments.Parent = this;
        }

        public virtual WorkflowJobGroupToWorkflowJobTypeAssignmentCollection WorkflowJobGroupToWorkflowJobTypeAssignments {
            get {
                if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                    refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
                }
                return _WorkflowJobGroupToWorkflowJobTypeAssignments;
            }
        }

        /// <summary>
        /// Returns the child's index in the collection. A child whose row already points at this
        /// row is not relinked or added twice. Otherwise its row is linked to this row, which sets
        /// its WorkflowJobTypeID, and it is added to the collection.
        /// </summary>
        public virtual int AddWorkflowJobGroupToWorkflowJobTypeAssignment(WorkflowJobGroupToWorkflowJobTypeAssignment newWorkflowJobGroupToWorkflowJobTypeAssignment) {
            if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
            }
            if ((newWorkflowJobGroupToWorkflowJobTypeAssignment.row.GetParentRow(DataSet.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"]) == row)) {
                return _WorkflowJobGroupToWorkflowJobTypeAssignments.IndexOf(newWorkflowJobGroupToWorkflowJobTypeAssignment);
            }
            newWorkflowJobGroupToWorkflowJobTypeAssignment.row.SetParentRow(row, DataSet.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"]);
            return _WorkflowJobGroupToWorkflowJobTypeAssignments.Add(newWorkflowJobGroupToWorkflowJobTypeAssignment);
        }

        public virtual WorkflowJobGroupToWorkflowJobTypeAssignment NewWorkflowJobGroupToWorkflowJobTypeAssignment() {
            // Builds the collection before the new row is linked, so the row is added to the
            // collection only once.
            if ((_WorkflowJobGroupToWorkflowJobTypeAssignments == null)) {
                refreshWorkflowJobGroupToWorkflowJobTypeAssignments();
            }
            WorkflowJobGroupToWorkflowJobTypeAssignment temp = new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].NewRow());
            // The new detached row joins its table before it is linked to this parent.
            DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Rows.Add(temp.row);
            AddWorkflowJobGroupToWorkflowJobTypeAssignment(temp);
            return temp;
        }
    }
}
