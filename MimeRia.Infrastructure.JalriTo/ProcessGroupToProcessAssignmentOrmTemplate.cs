/*
 * Wraps one DataRow of the process-group-to-process assignment table. It reads the row's key and
 * exposes two foreign-key columns as SqlInt32 values, so DBNull stays distinct from 0. It resolves
 * the linked Process and ProcessGroup rows through two named DataSet relations. It also keeps a
 * lazily built collection of rows linked to it through
 * "ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment". Every getter falls back to the
 * original row version once the row is deleted, because the current version can no longer be read.
 */
using MimeRia.Infrastructure;
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class ProcessGroupToProcessAssignmentOrmTemplate : Business
    {
        /// <summary>
        /// Holds child wrappers once they are first read; it is null until then.
        /// </summary>
        private ProcessToWorkflowAssignmentCollection _ProcessToWorkflowAssignments;
        internal ProcessGroupToProcessAssignmentOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
            : base(dataContext)
        {
            row = ROW;
        }

        /// <summary>
        /// The null/DBNull mapping lets callers pass and receive plain nulls for any column
        /// position.
        /// </summary>
        public object this[int index] 
        { 
            get
            {
                if (row.IsNull(index))
                {
					
					return null;
                }
                else
                {
					return row[index];
				}
            }
            set
            {
				if(value == null)
				{
					row[index] = System.DBNull.Value;
				}
				else
				{
					row [index] = value;
				}
			} 
        } 

		/// <summary>
		/// Name lookup works in three steps: a readable property, then a parameterless
		/// Get&lt;name&gt; method, then null.
		/// </summary>
		public object this[string property]
		{
			get { 
				System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
				if(pi != null && pi.CanRead)
				{
					return pi.GetValue(this, null);
				} 
				else 
				{
					System.Reflection.MethodInfo getter = this.GetType().GetMethod("Get" + property, new System.Type[]{});
					if(getter != null)
					{
						return getter.Invoke(this, null);
					}
				}
			  
				return null;
			}
			set {
				
				System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
				if(pi != null && pi.CanWrite)
				{
					pi.SetValue(this, value, null);
				} 
				else 
				{
					// Only a Set<name> method whose single parameter type equals the value's
					// runtime type is found. Otherwise the assignment has no effect.
					System.Reflection.MethodInfo setter = 
						this.GetType().GetMethod("Set" + property, new System.Type[] { value.GetType() });

					if(setter != null)
					{
						setter.Invoke(this, new object[] { value } );
					}
				}
			}
		}

       public virtual bool IsDeleted()
        {
            return row.RowState == DataRowState.Deleted;
        }

        
      /// <summary>
      /// The key is read from the original version when the row is deleted, since the current
      /// version of a deleted row cannot be read.
      /// </summary>
      public virtual int ProcessGroupToProcessAssignmentID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    return (int)row["ProcessGroupToProcessAssignmentID"];
                }
                else
                {
                    return (int)row["ProcessGroupToProcessAssignmentID", DataRowVersion.Original];
                }
            }
        }

      /// <summary>
      /// Example: a column holding 12 reads as SqlInt32 12, and a DBNull column reads as
      /// SqlInt32.Null rather than 0. On a deleted row, both the null check and the read use the
      /// original version.
      /// </summary>
      public virtual SqlInt32 ProcessGroupID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("ProcessGroupID"))
                    {
                        return new SqlInt32((int)row["ProcessGroupID"]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["ProcessGroupID"], DataRowVersion.Original))
                    {
                        return new SqlInt32((int)row["ProcessGroupID", DataRowVersion.Original]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
            }
            // SqlInt32.Null is written as DBNull; any other value is unwrapped, e.g. new
            // SqlInt32(7) stores 7.
            set {
                if (value.IsNull)
                {
                    row["ProcessGroupID"] = System.DBNull.Value;
                }
                else
                {
                    row["ProcessGroupID"] = value.Value;
                }
            }
        }

      /// <summary>
      /// Follows the same DBNull-to-SqlInt32.Null rule as ProcessGroupID, with its own column.
      /// </summary>
      public virtual SqlInt32 ProcessID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("ProcessID"))
                    {
                        return new SqlInt32((int)row["ProcessID"]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["ProcessID"], DataRowVersion.Original))
                    {
                        return new SqlInt32((int)row["ProcessID", DataRowVersion.Original]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
            }
            set 
			{
                if (value.IsNull)
                {
                    row["ProcessID"] = System.DBNull.Value;
                }
                else
                {
                    row["ProcessID"] = value.Value;
                }
            }
        }

        
		
      /// <summary>
      /// A new Process wrapper is built on every read, so two reads give different objects over the
      /// same row. The result is null when the relation finds no parent row.
      /// </summary>
      public virtual Process Process
        {
            get
            {
                if (row.GetParentRow(DataSet.Relations["ProcessIDProcessGroupToProcessAssignment"]) != null)
                {
                    return new Process(DataContext, 
                        row.GetParentRow("ProcessIDProcessGroupToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // SetParentRow copies the given process row's key into this row's foreign-key columns
            // for the relation; null sets those columns to DBNull.
            set
            {
                if(value == null)
                {
                    row.SetParentRow(null, DataSet.Relations["ProcessIDProcessGroupToProcessAssignment"]);
                }
                else
                {
                    row.SetParentRow(value.row, DataSet.Relations["ProcessIDProcessGroupToProcessAssignment"]);
                }
            }
        }
                

        
		
      public virtual ProcessGroup ProcessGroup
        {
            get
            {
                if (row.GetParentRow(DataSet.Relations["ProcessGroupIDProcessGroupToProcessAssignment"]) != null)
                {
                    return new ProcessGroup(DataContext, 
                        row.GetParentRow("ProcessGroupIDProcessGroupToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // This relinks the row to another group, but neither group's cached
            // ProcessGroupToProcessAssignments collection is changed here.
            set
            {
                if(value == null)
                {
                    row.SetParentRow(null, DataSet.Relations["ProcessGroupIDProcessGroupToProcessAssignment"]);
                }
                else
                {
                    row.SetParentRow(value.row, DataSet.Relations["ProcessGroupIDProcessGroupToProcessAssignment"]);
                }
            }
        }

        

        /// <summary>
        /// The collection is cleared and refilled in place with fresh wrappers for the rows
        /// returned by the named relation. Parent is set once the collection is filled.
        /// </summary>
        internal void refreshProcessToWorkflowAssignments()
        {
            if(_ProcessToWorkflowAssignments == null)
            {
                _ProcessToWorkflowAssignments = new ProcessToWorkflowAssignmentCollection();
            }
            else
            {
                _ProcessToWorkflowAssignments.Clear();
            }
            
            foreach (System.Data.DataRow child in row.GetChildRows("ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"))
            {
                ProcessToWorkflowAssignment tmp = 
                    new ProcessToWorkflowAssignment(DataContext, child);
                _ProcessToWorkflowAssignments.Add(tmp);
            }
            _ProcessToWorkflowAssignments.Parent = this;
        }

        /// <summary>
        /// The first read builds the collection. Later reads return that same object, even if rows
        /// were linked or unlinked in the meantime.
        /// </summary>
        public virtual ProcessToWorkflowAssignmentCollection ProcessToWorkflowAssignments
        {
            get
            {
                if(_ProcessToWorkflowAssignments == null)
                {
                    refreshProcessToWorkflowAssignments();
                }

                return _ProcessToWorkflowAssignments;
            }
        }

        public virtual int AddProcessToWorkflowAssignment(ProcessToWorkflowAssignment newProcessToWorkflowAssignment)
        {
            if(_ProcessToWorkflowAssignments == null)
            {
                refreshProcessToWorkflowAssignments();
            }
            // DataRow references are compared, so the early return happens only when the child is
            // already attached to this exact row.
            if(newProcessToWorkflowAssignment.row.GetParentRow(DataSet.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"]) == row)
            {
                return _ProcessToWorkflowAssignments.IndexOf(newProcessToWorkflowAssignment);
            }
            else
            {
                // The child is reparented to this row. A wrapper collection of its previous parent
                // still lists it until that collection is refreshed.
                newProcessToWorkflowAssignment.row.SetParentRow(row, DataSet.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"]);
                int index = _ProcessToWorkflowAssignments.Add(newProcessToWorkflowAssignment);
                return index;
            }
        }

        public virtual ProcessToWorkflowAssignment NewProcessToWorkflowAssignment()
        {
            if(_ProcessToWorkflowAssignments == null)
            {
                refreshProcessToWorkflowAssignments();
            }
            
            // The cache is loaded before this point, so the new row, once linked, is added to it
            // only by AddProcessToWorkflowAssignment. The detached row from NewRow is put into the
            // table just before linking.
            ProcessToWorkflowAssignment created = new ProcessToWorkflowAssignment(DataContext, DataSet.Tables["ProcessToWorkflowAssignment"].NewRow());
            DataSet.Tables["ProcessToWorkflowAssignment"].Rows.Add(created.row);
            
            AddProcessToWorkflowAssignment(created);
            
            return created;
        }
    }
}
