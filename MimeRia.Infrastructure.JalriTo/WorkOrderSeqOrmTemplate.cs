/*
 * Base class giving typed and indexed access to one WorkOrderSeq row. Getters read the Original
 * version once the row is deleted, since a deleted row's current values cannot be read; sequence
 * has no setter, so through this class it can only be read.
 */
using System;
using OrmLib;
using System.Reflection;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class WorkOrderSeqOrmTemplate : Business 
	{
		internal  WorkOrderSeqOrmTemplate(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext)
		{
			this.row = ROW;
		}

		public object this[int index] 
		{
			get 
			{
				// Maps DBNull to null on read and null to DBNull on write.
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
				if (value == null)
				{
					row[index] = DBNull.Value;
				}
				else
				{
					row[index] = value;
				}
			}
		}

		/// <summary>
		/// Looks for a public property of that name first, then a parameterless method named "Get"
		/// plus the name; if neither exists the getter returns null.
		/// </summary>
		public object this[string property] 
		{ 
			get 
			{
				PropertyInfo p = this.GetType().GetProperty(property);
				if (p != null && p.CanRead)
				{
					return p.GetValue(this, null);
				}
				else
				{
					MethodInfo m = this.GetType().GetMethod("Get" + property, new Type[] { });
					if (m != null)
					{
						return m.Invoke(this, null);
					}
					return null;
				}
			}
			set
			{
				PropertyInfo p = this.GetType().GetProperty(property);
				if (p != null && p.CanWrite)
				{
					p.SetValue(this, value, null);
				}
				else
				{
					// The fallback matches a "Set" method by the value's runtime type, so it needs
					// a non-null value; when nothing matches the write is dropped.
					MethodInfo m = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
					if (m != null)
					{
						m.Invoke(this, new object[] { value });
					}
				}
			}
		}
		
		virtual public bool IsDeleted ()
		{
			return this.row.RowState == DataRowState.Deleted;
		}		
		/// <summary>
		/// Read-only key column, cast without a null check, so it must hold a value.
		/// </summary>
		virtual public int sequence 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					return ((int)(row["sequence"]));
				}
				else
				{
					return ((int)(row["sequence",DataRowVersion.Original]));
				}
			}
		} 		
		virtual public string DummyName 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("DummyName"))
					{
						return null;
					}
					else
					{
					return ((string)(row["DummyName"]));
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["DummyName"],DataRowVersion.Original))
					{
						return null;
					}
					else
					{
					return ((string)(row["DummyName",DataRowVersion.Original]));
					}
				}
			}
			set 
			{
				row["DummyName"] = value;
			}
		} 
	}
}
