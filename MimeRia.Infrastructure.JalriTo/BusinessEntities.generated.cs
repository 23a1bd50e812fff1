/*
 * Wraps one DataRow as an entity for a link between a predecessor and a successor process, and
 * reads and writes its columns straight through that row. When the row is deleted, getters read
 * the Original row version, because a deleted DataRow no longer exposes current values. Nullable
 * integer columns map DBNull to SqlInt32.Null both ways. Two parent relations turn the predecessor
 * and successor IDs into ConcreteJobToProcessAssignment wrappers. Two indexers give untyped
 * access, one by column position and one by member name through reflection.
 */
using System;
using Microsoft.VisualBasic;
using System.Data.SqlTypes;
using System.Data;
using System.Reflection;
using OrmLib;

#region "Entities"
namespace MimeRia.Infrastructure.JalriTo
{
	// Template, don't change
	public abstract class ConcreteProcessToProcessAssignmentOrmTemplate:Business
	{
		internal ConcreteProcessToProcessAssignmentOrmTemplate(DataManager dataContext, DataRow ROW):base(dataContext)
		{
			this.row=ROW;
		}
		/// <summary>
		/// Callers see null instead of DBNull.Value: a null column reads as null, and writing null
		/// stores DBNull.Value.
		/// </summary>
		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
					return null;
				else
					return row[index];
			}
			
			set
			{
				if (value==null)
					this.row[index]=DBNull.Value;
				else
					row[index]=value;
			}
		}

		public object this[string property] 
		{
			get
			{
				// The lookup tries a readable public property first, then a parameterless method
				// named "Get"+name. For "X", that is property X, then GetX(). If neither exists,
				// the result is null.
				PropertyInfo pi=GetType().GetProperty(property);
				if (pi!=null && pi.CanRead) 
					return pi.GetValue(this, null);					
				else
				{
					MethodInfo method = GetType().GetMethod("Get"+property, new Type[0]);
					if (method!= null)
						return method.Invoke(this, null);
					else 
						return null;
				}
			}
			set
			{
				PropertyInfo pi=GetType().GetProperty(property);
				// A property that exists but is read-only falls through to the method lookup.
				if (pi!=null  && pi.CanWrite) 
					pi.SetValue(this, value, null);
				else
				{
					// The method's single parameter must match the runtime type of value exactly.
					// If there is no such method, the assignment is silently dropped.
					MethodInfo method = GetType().GetMethod("Set"+property,new Type[]{value.GetType()});
					if (method!= null)
						method.Invoke(this, new object [] {value});
					else
						return ;
				}
			}

		}

		public virtual bool IsDeleted()
		{
			return (this.row.RowState == DataRowState.Deleted);
		}
		public virtual int ConcreteProcessToProcessAssignmentID
		{
			get
			{
				// Reading current values of a deleted row throws in ADO.NET, so the key comes from
				// the Original version instead.
				if (row.RowState != DataRowState.Deleted)
					return (System.Int32)row["ConcreteProcessToProcessAssignmentID"];
				else
					return (System.Int32)row["ConcreteProcessToProcessAssignmentID", DataRowVersion.Original];

			}
			
		}
		public virtual SqlInt32 PredecessorProcessID
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("PredecessorProcessID"))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((System.Int32)row["PredecessorProcessID"]);
					}
				}
				else
				{
					// The null test also needs the Original version, since IsNull on the current
					// version of a deleted row would throw.
					if (row.IsNull(row.Table.Columns["PredecessorProcessID"], DataRowVersion.Original))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((System.Int32)row["PredecessorProcessID", DataRowVersion.Original]);
					}
				}

			}
			
			set
			{
				// SqlInt32.Null is stored as DBNull.Value, so the getter maps it back to
				// SqlInt32.Null.
				if (value.IsNull)
				{
					row["PredecessorProcessID"] = DBNull.Value;
				}
				else
				{
					row["PredecessorProcessID"] = value.Value;
				}
			}
		}
		public virtual SqlInt32 SuccessorProcessID
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("SuccessorProcessID"))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((System.Int32)row["SuccessorProcessID"]);
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["SuccessorProcessID"], DataRowVersion.Original))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((System.Int32)row["SuccessorProcessID", DataRowVersion.Original]);
					}
				}

			}
			
			set
			{
				if (value.IsNull)
				{
					row["SuccessorProcessID"] = DBNull.Value;
				}
				else
				{
					row["SuccessorProcessID"] = value.Value;
				}
			}
		}
		public virtual ConcreteJobToProcessAssignment ConcreteJobToProcessAssignment_by_PredecessorProcessID
		{
			get
			{
				// Each read that finds a parent row builds a new wrapper, so two reads return
				// distinct objects over the same parent row.
				if ((row.GetParentRow(DataSet.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"])) != null)
				{
					return new ConcreteJobToProcessAssignment(DataContext, row.GetParentRow("PredecessorProcessIDConcreteProcessToProcessAssignment"));
				}
				else
				{
					return null;
				}
			}
			set
			{
				// Passing null detaches the row from this relation, which also clears
				// PredecessorProcessID.
				if (value==null)
					row.SetParentRow (null, DataSet.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"]);
				else
					row.SetParentRow (value.row, DataSet.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"]);
			}

		}
		public virtual ConcreteJobToProcessAssignment ConcreteJobToProcessAssignment_by_SuccessorProcessID
		{
			get
			{
				if ((row.GetParentRow(DataSet.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"])) != null)
				{
					return new ConcreteJobToProcessAssignment(DataContext, row.GetParentRow("SuccessorProcessIDConcreteProcessToProcessAssignment"));
				}
				else
				{
					return null;
				}
			}
			set
			{
				// Passing null detaches the row from this relation, which also clears
				// SuccessorProcessID.
				if (value==null)
					row.SetParentRow (null, DataSet.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"]);
				else
					row.SetParentRow (value.row, DataSet.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"]);
			}

		}
	}

	// Add user code
	public class ConcreteProcessToProcessAssignment:ConcreteProcessToProcessAssignmentOrmTemplate
	{
		internal ConcreteProcessToProcessAssignment(DataManager dataContext, DataRow ROW):base(dataContext, ROW)
		{
			this.row=ROW;
		}

		
	}
}
#endregion
