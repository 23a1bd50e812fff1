/*
 * Wraps one DataRow of the process-to-process assignment table, which connects a predecessor and a
 * successor through two foreign-key columns and carries an IsActive flag. The foreign keys are
 * exposed both as raw SqlInt32 values and as navigation properties. The navigation properties
 * resolve ProcessToWorkflowAssignment parent rows through two named relations. There is no child
 * collection. Every getter switches to the original row version once the row is deleted.
 */
using MimeRia.Infrastructure;
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class ProcessToProcessAssignmentOrmTemplate : Business
    {
        /// <summary>
        /// The supplied row becomes the inherited row that all members of this wrapper read and
        /// write.
        /// </summary>
        internal ProcessToProcessAssignmentOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
            : base(dataContext)
        {
            row = ROW;
        }

        /// <summary>
        /// Column access by position, with DBNull shown to callers as null and null stored as
        /// DBNull.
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
		/// A runtime name lookup that prefers a property and falls back to a parameterless
		/// Get&lt;name&gt; method, returning null if neither exists.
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
					// Setter methods are matched on the value's exact runtime type, so an overload
					// with another parameter type is skipped.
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
      /// A deleted row allows only original-version reads, so the key comes from there in that
      /// state.
      /// </summary>
      public virtual int ProcessToProcessAssignmentID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    return (int)row["ProcessToProcessAssignmentID"];
                }
                else
                {
                    return (int)row["ProcessToProcessAssignmentID", DataRowVersion.Original];
                }
            }
        }

      /// <summary>
      /// Example: a stored 4 reads as SqlInt32 4, and DBNull reads as SqlInt32.Null. On a deleted
      /// row, the null check and the read both use the original version.
      /// </summary>
      public virtual SqlInt32 PredecessorProcessID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("PredecessorProcessID"))
                    {
                        return new SqlInt32((int)row["PredecessorProcessID"]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["PredecessorProcessID"], DataRowVersion.Original))
                    {
                        return new SqlInt32((int)row["PredecessorProcessID", DataRowVersion.Original]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
            }
            // SqlInt32.Null stores DBNull; any other value stores its int, e.g. new SqlInt32(9)
            // stores 9.
            set {
                if (value.IsNull)
                {
                    row["PredecessorProcessID"] = System.DBNull.Value;
                }
                else
                {
                    row["PredecessorProcessID"] = value.Value;
                }
            }
        }

      /// <summary>
      /// Follows the same DBNull and deleted-row rules as PredecessorProcessID, applied to the
      /// successor column.
      /// </summary>
      public virtual SqlInt32 SuccessorProcessID
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("SuccessorProcessID"))
                    {
                        return new SqlInt32((int)row["SuccessorProcessID"]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["SuccessorProcessID"], DataRowVersion.Original))
                    {
                        return new SqlInt32((int)row["SuccessorProcessID", DataRowVersion.Original]);
                    }
                    else
                    {
                        return SqlInt32.Null;
                    }
                }
            }
            set {
                if (value.IsNull)
                {
                    row["SuccessorProcessID"] = System.DBNull.Value;
                }
                else
                {
                    row["SuccessorProcessID"] = value.Value;
                }
            }
        }

      /// <summary>
      /// This is three-valued: true, false, or SqlBoolean.Null when the column holds DBNull. A
      /// deleted row is read from its original version.
      /// </summary>
      public virtual SqlBoolean IsActive
        {
            get
            {
                if (row.RowState != DataRowState.Deleted)
                {
                    if (!row.IsNull("IsActive"))
                    {
                        return new SqlBoolean((bool)row["IsActive"]);
                    }
                    else
                    {
                        return SqlBoolean.Null;
                    }
                }
                else
                {
                    if (!row.IsNull(row.Table.Columns["IsActive"], DataRowVersion.Original))
                    {
                        return new SqlBoolean((bool)row["IsActive", DataRowVersion.Original]);
                    }
                    else
                    {
                        return SqlBoolean.Null;
                    }
                }
            }
            // SqlBoolean.Null is written as DBNull; otherwise the unwrapped bool is stored.
            set {
                if (value.IsNull)
                {
                    row["IsActive"] = System.DBNull.Value;
                }
                else
                {
                    row["IsActive"] = value.Value;
                }
            }
        }

        
		
      /// <summary>
      /// The parent comes from the relation "PredecessorProcessIDProcessToProcessAssignment" and is
      /// wrapped as a ProcessToWorkflowAssignment. A new wrapper is built on each read, and null is
      /// returned when no parent row matches.
      /// </summary>
      public virtual ProcessToWorkflowAssignment ProcessToWorkflowAssignment_by_PredecessorProcessID
        {
            get
            {
                if (row.GetParentRow(DataSet.Relations["PredecessorProcessIDProcessToProcessAssignment"]) != null)
                {
                    return new ProcessToWorkflowAssignment(DataContext, 
                        row.GetParentRow("PredecessorProcessIDProcessToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // SetParentRow rewrites this row's foreign-key columns for this relation from the
            // given row's key; null sets them to DBNull.
            set
            {
                if(value == null)
                {
                    row.SetParentRow(null, DataSet.Relations["PredecessorProcessIDProcessToProcessAssignment"]);
                }
                else
                {
                    row.SetParentRow(value.row, DataSet.Relations["PredecessorProcessIDProcessToProcessAssignment"]);
                }
            }
        }
                

        
		
      /// <summary>
      /// This works the same way as the predecessor lookup but uses the
      /// "SuccessorProcessIDProcessToProcessAssignment" relation, so the two navigation properties
      /// can point at different rows.
      /// </summary>
      public virtual ProcessToWorkflowAssignment ProcessToWorkflowAssignment_by_SuccessorProcessID
        {
            get
            {
                if (row.GetParentRow(DataSet.Relations["SuccessorProcessIDProcessToProcessAssignment"]) != null)
                {
                    return new ProcessToWorkflowAssignment(DataContext, 
                        row.GetParentRow("SuccessorProcessIDProcessToProcessAssignment"));
                }
                else
                {
                    return null;
                }
            }
            // Only the columns of the successor relation are rewritten; the predecessor link is
            // left as it was.
            set
            {
                if(value == null)
                {
                    row.SetParentRow(null, DataSet.Relations["SuccessorProcessIDProcessToProcessAssignment"]);
                }
                else
                {
                    row.SetParentRow(value.row, DataSet.Relations["SuccessorProcessIDProcessToProcessAssignment"]);
                }
            }
        }

        
    }
}
