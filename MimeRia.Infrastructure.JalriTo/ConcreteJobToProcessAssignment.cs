/*
 * Wraps a single DataRow of a DataSet table so callers can read and write its columns as typed
 * properties. It also lets callers follow foreign-key relations to parent rows and manage two sets
 * of ConcreteProcessToProcessAssignment child rows. Column getters switch to the Original row
 * version once the row is deleted, because the current values of a deleted DataRow cannot be read.
 * Database nulls surface as SqlInt32.Null or SqlDateTime.Null. Relations are looked up by name in
 * the DataSet of the base Business class, and each child set is cached in a field that is built
 * lazily, refilled by its refresh method and appended to by the Add and New methods.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Reflection;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class ConcreteJobToProcessAssignmentOrmTemplate: Business{

        /// <summary>
        /// Stores the DataRow in the inherited row field. Every accessor below reads and writes
        /// through it, so the wrapper keeps no column values of its own.
        /// </summary>
        internal ConcreteJobToProcessAssignmentOrmTemplate(DataManager dataContext, DataRow ROW): base(dataContext)
        {
            this.row = ROW;
        }
        
        // indexer to allow access by integer index
        public object this[int index]
        {
            // Reads by column ordinal, turning DBNull into null; an out-of-range ordinal throws
            // from DataRow.
            get
            {
                if(row.IsNull(index))
                {
                    return null;
                }
                else
                {
                    return row[index];
                }
            }
            // Writes by ordinal, storing DBNull.Value for null so callers never deal with DBNull
            // themselves.
            set
            {
                if(value == null)
                {
                    row[index] = System.DBNull.Value;
                }
                else
                {
                    row[index] = value;
                }
            }
        }

        public object this[string property]
        {
            // Resolves the name by reflection on the runtime type: first a readable public
            // property, otherwise a parameterless method named "Get" plus the name. For example,
            // "JobProcessStatusID" reads that property. Names that match neither yield null rather
            // than throwing.
            get 
            { 
                //if there is a property then 
                PropertyInfo propInfo = this.GetType().GetProperty(property);
                if(propInfo != null && propInfo.CanRead)
                {
                    return propInfo.GetValue(this, null);
                }
                
                MethodInfo method =  this.GetType().GetMethod("Get" + property,  new Type[0]);
                if(method != null)
                {
                    return method.Invoke(this, null);
                }
                
                return null;
            }
            // Prefers a writable property. Otherwise it looks for a method named "Set" plus the
            // name whose single parameter type equals the value's runtime type, so the value must
            // not be null on that path. If neither exists, the assignment does nothing.
            set
            {
                //if there is a property then 
                PropertyInfo propInfo = this.GetType().GetProperty(property);
                if(propInfo != null && propInfo.CanWrite)
                {
                    propInfo.SetValue(this, value, null);
                    return;
                }
                
                MethodInfo method =  this.GetType().GetMethod("Set" + property,  new Type[]{value.GetType()});
                if(method != null)
                {
                    method.Invoke(this, new object[]{value});
                }
            }
        }


        /// <summary>
        /// True only while the row is marked deleted. Once AcceptChanges removes the row, its state
        /// becomes Detached and this returns false.
        /// </summary>
        public virtual bool IsDeleted()
        {
            return this.row.RowState == DataRowState.Deleted;
        }

        public virtual System.Int32 ConcreteJobToProcessAssignmentID
        {
            // Read-only key. A deleted row is read through its Original version, because asking a
            // deleted DataRow for its Current version throws DeletedRowInaccessibleException.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    return (System.Int32) this.row["ConcreteJobToProcessAssignmentID "];
                }
                else
                {
                    return (System.Int32) this.row["ConcreteJobToProcessAssignmentID ", DataRowVersion.Original];
                }
            }
        }
        
        public virtual SqlInt32 JobToWorkflowAssignmentID
        {
            // Nullable foreign key: DBNull maps to SqlInt32.Null, and the Original version is used
            // once the row is deleted.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    if(this.row.IsNull("JobToWorkflowAssignmentID"))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["JobToWorkflowAssignmentID"]);
                    }
                }
                else
                {
                    // Column-object overload of IsNull, used because it is the form that takes a
                    // DataRowVersion.
                    if(this.row.IsNull(this.row.Table.Columns["JobToWorkflowAssignmentID"], DataRowVersion.Original))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["JobToWorkflowAssignmentID", DataRowVersion.Original]);
                    }
                }
            }
            // Stores DBNull for SqlInt32.Null and the plain int otherwise. DataRow rejects writes
            // to a deleted row, so values must be set before deleting.
            set
            {
                if(value.IsNull)
                {
                    this.row["JobToWorkflowAssignmentID"] = System.DBNull.Value;
                }
                else
                {
                    this.row["JobToWorkflowAssignmentID"] = value.Value;
                }
            }
        }
        
        public virtual SqlInt32 JobProcessStatusID
        {
            // Same null and deleted-row handling as JobToWorkflowAssignmentID, applied to the
            // status column.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    if(this.row.IsNull("JobProcessStatusID"))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["JobProcessStatusID"]);
                    }
                }
                else
                {
                    if(this.row.IsNull(this.row.Table.Columns["JobProcessStatusID"], DataRowVersion.Original))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["JobProcessStatusID", DataRowVersion.Original]);
                    }
                }
            }
            set
            {
                if(value.IsNull)
                {
                    this.row["JobProcessStatusID"] = System.DBNull.Value;
                }
                else
                {
                    this.row["JobProcessStatusID"] = value.Value;
                }
            }
        }
        
        public virtual SqlInt32 ProcessToWorkflowAssignmentID
        {
            // Same null and deleted-row handling, applied to the process assignment key.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    if(this.row.IsNull("ProcessToWorkflowAssignmentID"))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["ProcessToWorkflowAssignmentID"]);
                    }
                }
                else
                {
                    if(this.row.IsNull(this.row.Table.Columns["ProcessToWorkflowAssignmentID"], DataRowVersion.Original))
                    {
                        return SqlInt32.Null;
                    }
                    else
                    {
                        return new SqlInt32((System.Int32)this.row["ProcessToWorkflowAssignmentID", DataRowVersion.Original]);
                    }
                }
            }
            set
            {
                if(value.IsNull)
                {
                    this.row["ProcessToWorkflowAssignmentID"] = System.DBNull.Value;
                }
                else
                {
                    this.row["ProcessToWorkflowAssignmentID"] = value.Value;
                }
            }
        }
        
        public virtual SqlDateTime JobProcessStartDate
        {
            // Stored as DateTime but exposed as SqlDateTime, whose range is narrower than
            // DateTime's. A stored value outside that range throws SqlTypeException when read.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    if(this.row.IsNull("JobProcessStartDate"))
                    {
                        return SqlDateTime.Null;
                    }
                    else
                    {
                        return new SqlDateTime((System.DateTime)this.row["JobProcessStartDate"]);
                    }
                }
                else
                {
                    if(this.row.IsNull(this.row.Table.Columns["JobProcessStartDate"], DataRowVersion.Original))
                    {
                        return SqlDateTime.Null;
                    }
                    else
                    {
                        return new SqlDateTime((System.DateTime)this.row["JobProcessStartDate", DataRowVersion.Original]);
                    }
                }
            }
            // Stores DBNull for SqlDateTime.Null and the DateTime value otherwise.
            set
            {
                if(value.IsNull)
                {
                    this.row["JobProcessStartDate"] = System.DBNull.Value;
                }
                else
                {
                    this.row["JobProcessStartDate"] = value.Value;
                }
            }
        }
        
        public virtual SqlDateTime JobProcessEndDate
        {
            // End date, read with the same null, range and deleted-row rules as the start date.
            get
            {
                if(this.row.RowState != DataRowState.Deleted)
                {
                    if(this.row.IsNull("JobProcessEndDate"))
                    {
                        return SqlDateTime.Null;
                    }
                    else
                    {
                        return new SqlDateTime((System.DateTime)this.row["JobProcessEndDate"]);
                    }
                }
                else
                {
                    if(this.row.IsNull(this.row.Table.Columns["JobProcessEndDate"], DataRowVersion.Original))
                    {
                        return SqlDateTime.Null;
                    }
                    else
                    {
                        return new SqlDateTime((System.DateTime)this.row["JobProcessEndDate", DataRowVersion.Original]);
                    }
                }
            }
            set
            {
                if(value.IsNull)
                {
                    this.row["JobProcessEndDate"] = System.DBNull.Value;
                }
                else
                {
                    this.row["JobProcessEndDate"] = value.Value;
                }
            }
        }
        
        public virtual JobToWorkflowAssignment JobToWorkflowAssignment
        {
            // Builds a fresh wrapper around the parent row on each call, so two reads give
            // different objects for the same row. Returns null when no parent row is linked
            // through the relation.
            get
            {
                if(this.row.GetParentRow(DataSet.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"]) != null)
                {
                    return new JobToWorkflowAssignment(this.DataContext, this.row.GetParentRow("JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // Linking copies the parent's key into this row's foreign-key column through the
            // relation; passing null clears the link instead.
            set
            {
                if(value == null)
                {
                    this.row.SetParentRow(null, DataSet.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
                }
                else
                {
                    this.row.SetParentRow(value.row, DataSet.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
                }
            }
        }
        
        public virtual ProcessStatus ProcessStatus
        {
            // Each read wraps the linked status row anew, or returns null if the row has none.
            get
            {
                if(this.row.GetParentRow(DataSet.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"]) != null)
                {
                    return new ProcessStatus(this.DataContext, this.row.GetParentRow("JobProcessStatusIDConcreteJobToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // Relinks or unlinks the status parent through the named relation.
            set
            {
                if(value == null)
                {
                    this.row.SetParentRow(null, DataSet.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"]);
                }
                else
                {
                    this.row.SetParentRow(value.row, DataSet.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"]);
                }
            }
        }
        
        public virtual ProcessToWorkflowAssignment ProcessToWorkflowAssignment
        {
            // Each read wraps the linked process assignment row anew, or returns null if the row
            // has none.
            get
            {
                if(this.row.GetParentRow(DataSet.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"]) != null)
                {
                    return new ProcessToWorkflowAssignment(this.DataContext, this.row.GetParentRow("ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // Relinks or unlinks the process assignment parent through the named relation.
            set
            {
                if(value == null)
                {
                    this.row.SetParentRow(null, DataSet.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
                }
                else
                {
                    this.row.SetParentRow(value.row, DataSet.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
                }
            }
        }


    	/// <summary>
    	/// Cache of child rows that point at this row through the relation named with
    	/// PredecessorProcessID; it stays null until first needed.
    	/// </summary>
    	private ConcreteProcessToProcessAssignmentCollection _ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs;
        
        /// <summary>
        /// Keeps the same collection object when one exists, empties it, and rebuilds it with one
        /// new wrapper per current child row, then sets its Parent to this. Holders of the
        /// collection therefore see the refreshed contents. Child rows changed outside the Add and
        /// New methods show up only after this runs.
        /// </summary>
        internal void refreshConcreteProcessToProcessAssignment_by_PredecessorProcessIDs()
        {
            if(this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs == null)
            {
                this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs = new ConcreteProcessToProcessAssignmentCollection();
            }
            
            this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs.Clear();
            DataRow[] childRows = this.row.GetChildRows("PredecessorProcessIDConcreteProcessToProcessAssignment");
            
            foreach(DataRow childRow in childRows)
            {
                ConcreteProcessToProcessAssignment child = new ConcreteProcessToProcessAssignment(this.DataContext, childRow);
                this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs.Add(child);    
            }
            
            this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs.Parent = this;
        }    
        
        public virtual ConcreteProcessToProcessAssignmentCollection ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs
        {
            // Builds the cache only on the first read. Later reads return the same collection even
            // if the DataSet has changed since.
            get
            {
                if(this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs == null)
                {
                    this.refreshConcreteProcessToProcessAssignment_by_PredecessorProcessIDs();
                }
                return this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs;
            }
        }
        
        /// <summary>
        /// Fills the cache before linking, so the new child is not picked up by the refresh and
        /// then appended a second time. A child already linked to this row is not re-added; its
        /// IndexOf position is returned instead.
        /// </summary>
        public virtual int AddConcreteProcessToProcessAssignment_by_PredecessorProcessID(ConcreteProcessToProcessAssignment newConcreteProcessToProcessAssignment_by_PredecessorProcessID)
        {
            if(this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs == null)
            {
                this.refreshConcreteProcessToProcessAssignment_by_PredecessorProcessIDs();
            }
            
            if(newConcreteProcessToProcessAssignment_by_PredecessorProcessID.row.GetParentRow(DataSet.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"]) == this.row)
            {
                return this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs.IndexOf(newConcreteProcessToProcessAssignment_by_PredecessorProcessID);
            }
            
            // Points the child's row at this row. A cached collection on any previous parent still
            // lists the child until that collection is refreshed.
            newConcreteProcessToProcessAssignment_by_PredecessorProcessID.row.SetParentRow(this.row, DataSet.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"]);
            
            int returnValue = this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs.Add(newConcreteProcessToProcessAssignment_by_PredecessorProcessID);
            
            return returnValue;            
        }
        
        /// <summary>
        /// Creates a blank row from the table schema and adds it to the table. It then links the
        /// row to this one through the Add method and returns the new wrapper for the caller to
        /// fill in.
        /// </summary>
        public virtual ConcreteProcessToProcessAssignment NewConcreteProcessToProcessAssignment_by_PredecessorProcessID()
        {
            if(this._ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs == null)
            {
                this.refreshConcreteProcessToProcessAssignment_by_PredecessorProcessIDs();
            }
            
            ConcreteProcessToProcessAssignment child = new ConcreteProcessToProcessAssignment(this.DataContext, this.DataSet.Tables["ConcreteProcessToProcessAssignment"].NewRow());
            this.DataSet.Tables["ConcreteProcessToProcessAssignment"].Rows.Add(child.row);
            this.AddConcreteProcessToProcessAssignment_by_PredecessorProcessID(child);
            return child;
        }
        

    	/// <summary>
    	/// Cache of child rows linked through the relation named with SuccessorProcessID. A row can
    	/// sit in both sets if both of its relations point at this row.
    	/// </summary>
    	private ConcreteProcessToProcessAssignmentCollection _ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs;
        
        /// <summary>
        /// Rebuilds the successor set the same way as the predecessor refresh, reusing the
        /// collection object and resetting its Parent.
        /// </summary>
        internal void refreshConcreteProcessToProcessAssignment_by_SuccessorProcessIDs()
        {
            if(this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs == null)
            {
                this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs = new ConcreteProcessToProcessAssignmentCollection();
            }
            
            this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs.Clear();
            DataRow[] childRows = this.row.GetChildRows("SuccessorProcessIDConcreteProcessToProcessAssignment");
            
            foreach(DataRow childRow in childRows)
            {
                ConcreteProcessToProcessAssignment child = new ConcreteProcessToProcessAssignment(this.DataContext, childRow);
                this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs.Add(child);    
            }
            
            this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs.Parent = this;
        }    
        
        public virtual ConcreteProcessToProcessAssignmentCollection ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs
        {
            // Lazily builds the successor cache, then returns that same cached collection on later
            // reads.
            get
            {
                if(this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs == null)
                {
                    this.refreshConcreteProcessToProcessAssignment_by_SuccessorProcessIDs();
                }
                return this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs;
            }
        }
        
        /// <summary>
        /// Mirrors the predecessor Add: it fills the cache first, does not re-add a child that is
        /// already linked, and otherwise links the child and appends it.
        /// </summary>
        public virtual int AddConcreteProcessToProcessAssignment_by_SuccessorProcessID(ConcreteProcessToProcessAssignment newConcreteProcessToProcessAssignment_by_SuccessorProcessID)
        {
            if(this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs == null)
            {
                this.refreshConcreteProcessToProcessAssignment_by_SuccessorProcessIDs();
            }
            
            if(newConcreteProcessToProcessAssignment_by_SuccessorProcessID.row.GetParentRow(DataSet.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"]) == this.row)
            {
                return this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs.IndexOf(newConcreteProcessToProcessAssignment_by_SuccessorProcessID);
            }
            
            newConcreteProcessToProcessAssignment_by_SuccessorProcessID.row.SetParentRow(this.row, DataSet.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"]);
            
            int returnValue = this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs.Add(newConcreteProcessToProcessAssignment_by_SuccessorProcessID);
            
            return returnValue;            
        }
        
        /// <summary>
        /// Creates a blank child row, adds it to the table, and links it to this row as a
        /// successor.
        /// </summary>
        public virtual ConcreteProcessToProcessAssignment NewConcreteProcessToProcessAssignment_by_SuccessorProcessID()
        {
            if(this._ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs == null)
            {
                this.refreshConcreteProcessToProcessAssignment_by_SuccessorProcessIDs();
            }
            
            ConcreteProcessToProcessAssignment child = new ConcreteProcessToProcessAssignment(this.DataContext, this.DataSet.Tables["ConcreteProcessToProcessAssignment"].NewRow());
            this.DataSet.Tables["ConcreteProcessToProcessAssignment"].Rows.Add(child.row);
            this.AddConcreteProcessToProcessAssignment_by_SuccessorProcessID(child);
            return child;
        }
        
    }
    
    /// <summary>
    /// Concrete type with an internal constructor, so only code in this assembly, such as the
    /// relation getters and child refreshes, creates these wrappers.
    /// </summary>
    public class ConcreteJobToProcessAssignment: ConcreteJobToProcessAssignmentOrmTemplate
    { 
        internal ConcreteJobToProcessAssignment(DataManager dataContext, DataRow ROW): base(dataContext, ROW){
            this.row = ROW;
        }
    }
}
