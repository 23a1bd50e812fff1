using System;
using OrmLib;
using System.Data.SqlTypes;
using System.Data;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Use the CutType class to get data from and save to table CutType.
	/// Each public property maps to a field in the database.
	/// </summary>
	public abstract class CutTypeOrmTemplate : Business
	{
		/// <summary>
		/// Wraps the given DataRow rather than copying it, so every property reads and writes that
		/// row in place.
		/// </summary>
		internal CutTypeOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext)
		{
			row = ROW;
		}


		/// <summary>
		/// Access a field of the Business Object by its column index.
		/// </summary>
		public object this[int index] 
		{
			get
			{
				return (row.IsNull(index) ? null : row[index]);
			}
			set
			{ 
				if(value == null)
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
        /// Access a property or method of the Business Object by its String name or "word".
	    /// e.g. CutType["Description"] or CutType["GetDescription"]
        /// </summary>
        public object this[string property]
        {
            get
            {
                // If a public property exists that matches "property", retrieve its value.
                System.Reflection.PropertyInfo p = GetType().GetProperty(property);
                if (p != null  &&  p.CanRead)
                {
                    return p.GetValue(this, null);
                }

                // If a public method exists that matches "property", call it.
                System.Reflection.MethodInfo m = GetType().GetMethod("Get" + property, new Type[]{});
                if (m != null)
                {
                    return m.Invoke(this, null);
                }

                return null;
            }
            set
            {
                // If a public property exists that matches "property", set its value.
                System.Reflection.PropertyInfo p = GetType().GetProperty(property);
                if (p != null  &&  p.CanWrite)
                {
                    p.SetValue(this, value, null);
                    return;
                }
                
                // If a public method exists that matches "property", call it.
                System.Reflection.MethodInfo m = GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
                if (m != null)
                {
                    m.Invoke(this, new object[]{value});
                    return;
                }
            }
        }


		/// <summary>
		/// Determine if this row has been deleted.
		/// </summary>
		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted; 
		}

		
        ///<summary>
		/// This matches table column 'CutType.CutTypeID'. This is a required field.
		///</summary>
		public virtual int CutTypeID
		{
			get
			{
                // A deleted row's current values cannot be read, so the key comes from the
                // Original version.
                if(row.RowState != DataRowState.Deleted)
				    return (int)row["CutTypeID"];
                else
                    return (int)row["CutTypeID", DataRowVersion.Original];
			}
		}

        ///<summary>
		/// This matches table column 'CutType.CutType'.
		///</summary>
		public virtual string PropertyCutType
		{
			get
			{
                if(row.RowState != DataRowState.Deleted)
                {
				    return row.IsNull("CutType") ? null : (string)row["CutType"];
                }
                else
                {
                    return row.IsNull(row.Table.Columns["CutType"], DataRowVersion.Original) ? null : (string)row["CutType", DataRowVersion.Original];					
                }
			}
			set
			{
				// A null string is passed straight to the row, which the DataRow stores as DBNull.
				row["CutType"] = value;
			}
		}

        ///<summary>
		/// This matches table column 'CutType.SortOrder'.
		///</summary>
		public virtual SqlInt32 SortOrder
		{
			get
			{
                if(row.RowState != DataRowState.Deleted)
                {
				    return row.IsNull("SortOrder") ? SqlInt32.Null : new SqlInt32((int)row["SortOrder"]);
                }
                else
                {
                    // Reads the pre-delete SortOrder so that a deleted row can still be inspected.
                    return row.IsNull(row.Table.Columns["SortOrder"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["SortOrder", DataRowVersion.Original]);					
                }
			}
			set
			{
                if(value.IsNull)
				    row["SortOrder"] = DBNull.Value;
                else
                    row["SortOrder"] = value.Value;
			}
		}
	}

	/// <summary>
	/// A single row of table CutType.
	/// </summary>
	public class CutType : CutTypeOrmTemplate
	{
		internal CutType(DataManager dataContext, DataRow ROW) : base(dataContext, ROW)
		{
			row = ROW;
		}
	}
}
