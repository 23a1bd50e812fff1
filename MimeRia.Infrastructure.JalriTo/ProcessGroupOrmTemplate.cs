/*
 * Wraps one ADO.NET DataRow of the process-group table as a business object. Typed properties read
 * and write its columns, and two indexers reach columns by position or members by name. A
 * collection lists the assignment rows linked through the
 * "ProcessGroupIDProcessGroupToProcessAssignment" relation; it is built on first use and
 * afterwards changed only by the refresh and add methods, so rows that other code links to this
 * group appear in it only after a refresh. NewProcessGroupToProcessAssignment creates a child row
 * and links it through AddProcessGroupToProcessAssignment.
 */
using MimeRia.Infrastructure;
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class ProcessGroupOrmTemplate : Business
    {
        /// <summary>
        /// Holds wrappers for the child rows. It stays null until first needed and is rebuilt only
        /// by refreshProcessGroupToProcessAssignments.
        /// </summary>
        private ProcessGroupToProcessAssignmentCollection _ProcessGroupToProcessAssignments;
        internal ProcessGroupOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
            : base(dataContext)
        {
            row = ROW;
        }

        /// <summary>
        /// A DBNull column reads as null, and a null write stores DBNull, so callers only ever deal
        /// with ordinary nulls. The index is a column position in the row's table.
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
		/// Resolves a member name at run time: a public property of the runtime type first, then a
		/// parameterless Get&lt;name&gt; method. A name matching neither reads as null.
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
					// The Set<name> overload is matched on the exact runtime type of the value. A
					// method whose parameter takes a base type or another numeric type is not
					// found, and then nothing is written.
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
      /// ADO.NET refuses reads of the current version of a deleted row, so the original version is
      /// read instead. The int cast assumes the key column is never DBNull.
      /// </summary>
      public virtual int ProcessGroupID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    return (int)row["ProcessGroupID"];
                }
                else
                {
                    return (int)row["ProcessGroupID", DataRowVersion.Original];
                }
            }
        }

      public virtual string ProcessGroupName
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("ProcessGroupName"))
                    {
                        return (string)row["ProcessGroupName"];
                    }
                    else
                    {
                        return null;
                    }
                }
                else
                {
                    // For a deleted row, IsNull must also be asked of the original version; asking
                    // about the current one would hit the same deleted-row error.
                    if (!row.IsNull(row.Table.Columns["ProcessGroupName"], DataRowVersion.Original))
                    {
                        return (string)row["ProcessGroupName", DataRowVersion.Original];
                    }
                    else
                    {
                        return null;
                    }
                }
            }
            set { row["ProcessGroupName"] = value; }
        }
    
        /// <summary>
        /// The existing collection object is cleared and reused, so references callers already hold
        /// see the new contents. Every child row gets a fresh wrapper, so wrappers from before the
        /// refresh are no longer in it.
        /// </summary>
        internal void refreshProcessGroupToProcessAssignments()
        {
            if(_ProcessGroupToProcessAssignments == null)
            {
                _ProcessGroupToProcessAssignments = new ProcessGroupToProcessAssignmentCollection();
            }
            else
            {
                _ProcessGroupToProcessAssignments.Clear();
            }
            
            foreach (System.Data.DataRow child in row.GetChildRows("ProcessGroupIDProcessGroupToProcessAssignment"))
            {
                ProcessGroupToProcessAssignment tmp = 
                    new ProcessGroupToProcessAssignment(DataContext, child);
                _ProcessGroupToProcessAssignments.Add(tmp);
            }
            _ProcessGroupToProcessAssignments.Parent = this;
        }

        public virtual ProcessGroupToProcessAssignmentCollection ProcessGroupToProcessAssignments
        {
            get
            {
                if(_ProcessGroupToProcessAssignments == null)
                {
                    refreshProcessGroupToProcessAssignments();
                }

                return _ProcessGroupToProcessAssignments;
            }
        }

        public virtual int AddProcessGroupToProcessAssignment(ProcessGroupToProcessAssignment newProcessGroupToProcessAssignment)
        {
            if(_ProcessGroupToProcessAssignments == null)
            {
                refreshProcessGroupToProcessAssignments();
            }
            // The comparison is between DataRow references, so this branch is taken only when the
            // child already hangs off this exact row; then nothing is changed.
            if(newProcessGroupToProcessAssignment.row.GetParentRow(DataSet.Relations["ProcessGroupIDProcessGroupToProcessAssignment"]) == row)
            {
                return _ProcessGroupToProcessAssignments.IndexOf(newProcessGroupToProcessAssignment);
            }
            else
            {
                // SetParentRow copies this row's key into the child's foreign-key columns, moving
                // it away from any previous group. That group's cached collection is not updated.
                newProcessGroupToProcessAssignment.row.SetParentRow(row, DataSet.Relations["ProcessGroupIDProcessGroupToProcessAssignment"]);
                int index = _ProcessGroupToProcessAssignments.Add(newProcessGroupToProcessAssignment);
                return index;
            }
        }

        public virtual ProcessGroupToProcessAssignment NewProcessGroupToProcessAssignment()
        {
            if(_ProcessGroupToProcessAssignments == null)
            {
                refreshProcessGroupToProcessAssignments();
            }
            
            // The cache is loaded before the new row is linked. The row therefore enters the
            // collection only through the Add call below, and not a second time through
            // GetChildRows.
            ProcessGroupToProcessAssignment created = new ProcessGroupToProcessAssignment(DataContext, DataSet.Tables["ProcessGroupToProcessAssignment"].NewRow());
            // NewRow only creates a detached row with the table's schema. Adding it to Rows puts
            // it in the table with state Added before it is linked.
            DataSet.Tables["ProcessGroupToProcessAssignment"].Rows.Add(created.row);
            
            AddProcessGroupToProcessAssignment(created);
            
            return created;
        }
    }
}
