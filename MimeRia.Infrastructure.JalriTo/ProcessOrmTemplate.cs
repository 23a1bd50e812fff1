/*
 * Wraps one row of a process table, exposing its integer key, its name, and the child rows of a
 * group-to-process assignment table. Deleted rows are read through their original version. The
 * assignment collection is cached in a field. The first read or any Add/New call builds it from
 * the "ProcessIDProcessGroupToProcessAssignment" relation, and Add appends to it, so links made
 * elsewhere show up only after refreshProcessGroupToProcessAssignments runs.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data;
    using System.Data.OleDb;
    using OrmLib;
    
    
    public abstract class ProcessOrmTemplate : Business {
        
        /// <summary>
        /// Cache of assignment wrappers; null until first needed.
        /// </summary>
        private ProcessGroupToProcessAssignmentCollection _ProcessGroupToProcessAssignments;
        
        internal ProcessOrmTemplate(DataManager dataContext, DataRow ROW) : 
                base(dataContext) {
            row = ROW;
        }
        
        /// <summary>
        /// Converts between null and DBNull, so callers of this indexer never handle DBNull.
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
        /// Falls back from a readable property to a parameterless "Get" method, and returns null
        /// for unknown names.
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
            // A writable property is used if present, else a "Set" method taking the value's
            // runtime type; otherwise nothing is written.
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
        
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
        
        /// <summary>
        /// Read-only integer key. The cast expects a value in the column, and deleted rows answer
        /// from the original version.
        /// </summary>
        public virtual int ProcessID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    return ((int)(row["ProcessID"]));
                }
                else {
                    return ((int)(row["ProcessID", DataRowVersion.Original]));
                }
            }
        }
        
        /// <summary>
        /// Text column that reads DBNull as null; its setter stores the value as given.
        /// </summary>
        public virtual string ProcessName {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("ProcessName") != true)) {
                        return ((string)(row["ProcessName"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["ProcessName"], DataRowVersion.Original) != true)) {
                        return ((string)(row["ProcessName", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            set {
                row["ProcessName"] = value;
            }
        }
        
        /// <summary>
        /// Keeps the existing collection object and clears it, wraps each current child row afresh,
        /// and sets the collection's Parent to this process.
        /// </summary>
        internal void refreshProcessGroupToProcessAssignments() {
            if ((this._ProcessGroupToProcessAssignments == null)) {
                this._ProcessGroupToProcessAssignments = new ProcessGroupToProcessAssignmentCollection();
            }
            this._ProcessGroupToProcessAssignments.Clear();
            DataRow[] rows = row.GetChildRows("ProcessIDProcessGroupToProcessAssignment");
            foreach (DataRow childRow in rows) {
                ProcessGroupToProcessAssignment tempProcessGroupToProcessAssignment = new ProcessGroupToProcessAssignment(DataContext, childRow);
                _ProcessGroupToProcessAssignments.Add(tempProcessGroupToProcessAssignment);
            }
            _ProcessGroupToProcessAssignments.Parent = this;
        }
        
        /// <summary>
        /// First access loads the cache; later reads return it as is, without re-reading the child
        /// rows.
        /// </summary>
        public virtual ProcessGroupToProcessAssignmentCollection ProcessGroupToProcessAssignments {
            get {
                if ((this._ProcessGroupToProcessAssignments == null)) {
                    this.refreshProcessGroupToProcessAssignments();
                }
                return _ProcessGroupToProcessAssignments;
            }
        }
        
        /// <summary>
        /// Returns the item's position. If its row already belongs to this process, only IndexOf is
        /// used; otherwise the row is relinked, which writes this process's key into it, and the
        /// wrapper is appended. Loading the cache first keeps the new row from being counted twice.
        /// </summary>
        public virtual int AddProcessGroupToProcessAssignment(ProcessGroupToProcessAssignment newProcessGroupToProcessAssignment) {
            if ((_ProcessGroupToProcessAssignments == null)) {
                this.refreshProcessGroupToProcessAssignments();
            }
            if ((newProcessGroupToProcessAssignment.row.GetParentRow(DataSet.Relations["ProcessIDProcessGroupToProcessAssignment"]) == row)) {
                return _ProcessGroupToProcessAssignments.IndexOf(newProcessGroupToProcessAssignment);
            }
            newProcessGroupToProcessAssignment.row.SetParentRow(row, DataSet.Relations["ProcessIDProcessGroupToProcessAssignment"]);
            return _ProcessGroupToProcessAssignments.Add(newProcessGroupToProcessAssignment);
        }
        
        /// <summary>
        /// Creates a new assignment row and adds it to its table, then links it to this process
        /// through AddProcessGroupToProcessAssignment and returns the wrapper.
        /// </summary>
        public virtual ProcessGroupToProcessAssignment NewProcessGroupToProcessAssignment() {
            if ((_ProcessGroupToProcessAssignments == null)) {
                this.refreshProcessGroupToProcessAssignments();
            }
            ProcessGroupToProcessAssignment tempProcessGroupToProcessAssignment = new ProcessGroupToProcessAssignment(DataContext, DataSet.Tables["ProcessGroupToProcessAssignment"].NewRow());
            DataSet.Tables["ProcessGroupToProcessAssignment"].Rows.Add(tempProcessGroupToProcessAssignment.row);
            this.AddProcessGroupToProcessAssignment(tempProcessGroupToProcessAssignment);
            return tempProcessGroupToProcessAssignment;
        }
    }
}
