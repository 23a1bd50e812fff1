/*
 * Wraps one DataRow of the process-status table. It exposes the status key and name, and keeps two
 * independent child collections, each fed by its own DataSet relation.
 * ConcreteJobToProcessAssignments follows "JobProcessStatusIDConcreteJobToProcessAssignment", and
 * ProcessToWorkflowAssignments follows "StartingProcessStatusIDProcessToWorkflowAssignment". Each
 * collection is built lazily and has its own refresh, add and new methods. Refreshing one leaves
 * the other untouched.
 */
using MimeRia.Infrastructure;
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class ProcessStatusOrmTemplate : Business
    {
        /// <summary>
        /// Wrappers for rows under the job relation; null until first requested.
        /// </summary>
        private ConcreteJobToProcessAssignmentCollection _ConcreteJobToProcessAssignments;
        /// <summary>
        /// Wrappers for rows under the starting-status relation; loaded separately from the field
        /// above.
        /// </summary>
        private ProcessToWorkflowAssignmentCollection _ProcessToWorkflowAssignments;
        internal ProcessStatusOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
            : base(dataContext)
        {
            row = ROW;
        }

        /// <summary>
        /// A null write becomes DBNull, and a DBNull read becomes null.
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
		/// A property found by name is used first; otherwise a parameterless Get&lt;name&gt; method
		/// is tried. A name matching neither gives null.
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
					// The lookup passes the value's runtime type, so only an exact-type Set<name>
					// overload is invoked.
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
      /// A deleted row exposes only its original values, so the key is read from that version. The
      /// cast expects a non-null int.
      /// </summary>
      public virtual int ProcessStatusID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    return (int)row["ProcessStatusID"];
                }
                else
                {
                    return (int)row["ProcessStatusID", DataRowVersion.Original];
                }
            }
        }

      /// <summary>
      /// Null is returned both for DBNull and, on a deleted row, for an original value that was
      /// DBNull.
      /// </summary>
      public virtual string ProcessStatusName
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("ProcessStatusName"))
                    {
                        return (string)row["ProcessStatusName"];
                    }
                    else
                    {
                        return null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["ProcessStatusName"], DataRowVersion.Original))
                    {
                        return (string)row["ProcessStatusName", DataRowVersion.Original];
                    }
                    else
                    {
                        return null;
                    }
                }
            }
            // The value goes straight into the column, without the null-to-DBNull step the int
            // indexer performs.
            set { row["ProcessStatusName"] = value; }
        }
    
        /// <summary>
        /// This reuses the collection object and fills it with a new wrapper for each row the
        /// relation returns. If there are no child rows, it leaves an empty collection with Parent
        /// set.
        /// </summary>
        internal void refreshConcreteJobToProcessAssignments()
        {
            if(_ConcreteJobToProcessAssignments == null)
            {
                _ConcreteJobToProcessAssignments = new ConcreteJobToProcessAssignmentCollection();
            }
            else
            {
                _ConcreteJobToProcessAssignments.Clear();
            }
            
            foreach (System.Data.DataRow child in row.GetChildRows("JobProcessStatusIDConcreteJobToProcessAssignment"))
            {
                ConcreteJobToProcessAssignment tmp = 
                    new ConcreteJobToProcessAssignment(DataContext, child);
                _ConcreteJobToProcessAssignments.Add(tmp);
            }
            _ConcreteJobToProcessAssignments.Parent = this;
        }

        public virtual ConcreteJobToProcessAssignmentCollection ConcreteJobToProcessAssignments
        {
            get
            {
                if(_ConcreteJobToProcessAssignments == null)
                {
                    refreshConcreteJobToProcessAssignments();
                }

                return _ConcreteJobToProcessAssignments;
            }
        }

        /// <summary>
        /// If the cache is empty, it is loaded before the parent check, so the child is added only
        /// if it was not already among the rows just read.
        /// </summary>
        public virtual int AddConcreteJobToProcessAssignment(ConcreteJobToProcessAssignment newConcreteJobToProcessAssignment)
        {
            if(_ConcreteJobToProcessAssignments == null)
            {
                refreshConcreteJobToProcessAssignments();
            }
            // The same-parent case changes nothing and returns the index the collection reports
            // for this wrapper instance.
            if(newConcreteJobToProcessAssignment.row.GetParentRow(DataSet.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"]) == row)
            {
                return _ConcreteJobToProcessAssignments.IndexOf(newConcreteJobToProcessAssignment);
            }
            else
            {
                // This moves the child under this status by rewriting its foreign-key columns for
                // this relation only; its other relations keep their values.
                newConcreteJobToProcessAssignment.row.SetParentRow(row, DataSet.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"]);
                int index = _ConcreteJobToProcessAssignments.Add(newConcreteJobToProcessAssignment);
                return index;
            }
        }

        public virtual ConcreteJobToProcessAssignment NewConcreteJobToProcessAssignment()
        {
            if(_ConcreteJobToProcessAssignments == null)
            {
                refreshConcreteJobToProcessAssignments();
            }
            
            // A detached row is created, put into the ConcreteJobToProcessAssignment table, and
            // only then linked. The cache was loaded earlier, so the link does not add the row to
            // the collection twice.
            ConcreteJobToProcessAssignment created = new ConcreteJobToProcessAssignment(DataContext, DataSet.Tables["ConcreteJobToProcessAssignment"].NewRow());
            DataSet.Tables["ConcreteJobToProcessAssignment"].Rows.Add(created.row);
            
            AddConcreteJobToProcessAssignment(created);
            
            return created;
        }

        /// <summary>
        /// The same refresh pattern as for the job collection, but over the
        /// "StartingProcessStatusIDProcessToWorkflowAssignment" relation, filling the second cache
        /// only.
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
            
            foreach (System.Data.DataRow child in row.GetChildRows("StartingProcessStatusIDProcessToWorkflowAssignment"))
            {
                ProcessToWorkflowAssignment tmp = 
                    new ProcessToWorkflowAssignment(DataContext, child);
                _ProcessToWorkflowAssignments.Add(tmp);
            }
            _ProcessToWorkflowAssignments.Parent = this;
        }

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

        /// <summary>
        /// A row already under this status through the starting-status relation is not re-added.
        /// Any other row is reparented under this relation and appended.
        /// </summary>
        public virtual int AddProcessToWorkflowAssignment(ProcessToWorkflowAssignment newProcessToWorkflowAssignment)
        {
            if(_ProcessToWorkflowAssignments == null)
            {
                refreshProcessToWorkflowAssignments();
            }
            if(newProcessToWorkflowAssignment.row.GetParentRow(DataSet.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"]) == row)
            {
                return _ProcessToWorkflowAssignments.IndexOf(newProcessToWorkflowAssignment);
            }
            else
            {
                newProcessToWorkflowAssignment.row.SetParentRow(row, DataSet.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"]);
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
            
            // A ProcessToWorkflowAssignment row created here is linked through the starting-status
            // relation. The returned wrapper is the same object that was placed in the cache.
            ProcessToWorkflowAssignment created = new ProcessToWorkflowAssignment(DataContext, DataSet.Tables["ProcessToWorkflowAssignment"].NewRow());
            DataSet.Tables["ProcessToWorkflowAssignment"].Rows.Add(created.row);
            
            AddProcessToWorkflowAssignment(created);
            
            return created;
        }
    }
}
