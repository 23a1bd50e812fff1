/*
 * Wraps one row holding a read-only sequence number and a nullable DummyName column. It also
 * offers positional and reflection-based access to the same row, and its reads fall back to the
 * Original version once the row is deleted.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class
	ProjectGroupingSeqOrmTemplate
	: Business
	{

		internal ProjectGroupingSeqOrmTemplate(DataManager dataContext, DataRow ROW)
			:base(dataContext)
		{
			this.row = ROW;
		}


/// <summary>
/// Swaps null and DBNull at the boundary; any other value passes to the row unchanged.
/// </summary>
public object this[int index]
{
get
{
if(this.row.IsNull(index))
{
return null;
}
else
{
return this.row[index];
}
}
set
{
if(value == null)
{
this.row[index] = DBNull.Value;
}
else
{
this.row[index] = value;
}
}
}


/// <summary>
/// Tries a readable public property first, then a parameterless Get method, and returns null when
/// neither exists.
/// </summary>
public object this[string property]
{
get
{
System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
if(pi!=null && pi.CanRead)
{
return pi.GetValue(this, null);
}
else
{
System.Reflection.MethodInfo mi = this.GetType().GetMethod("Get" + property, new System.Type[] { });
if(mi!=null)
{
return mi.Invoke(this, null);
}
else
{
return null;
}
}
}
set
{
System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
if(pi!=null && pi.CanWrite)
{
pi.SetValue(this, value, null);
}
else
{
// If no Set method matches the runtime type of value, nothing is written.
System.Reflection.MethodInfo mi = this.GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
if(mi!=null)
{
mi.Invoke(this, new object[]{value});
}
}
}
}

public virtual bool IsDeleted()
{
return this.row.RowState == System.Data.DataRowState.Deleted;
}


/// <summary>
/// There is no setter and no null check, so the column must always hold an int. For a Deleted row,
/// the Original value is returned.
/// </summary>
public virtual int sequence
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
return (int)this.row["sequence"];
}
else
{
return (int)this.row["sequence", System.Data.DataRowVersion.Original];
}
}
}

/// <summary>
/// Returns null for DBNull, in both the current and the Original version.
/// </summary>
public virtual string DummyName
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("DummyName"))
{
return null;
}
else
{
return (string)this.row["DummyName"];
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["DummyName"], System.Data.DataRowVersion.Original))
{
return null;
}
else
{
return (string)this.row["DummyName", System.Data.DataRowVersion.Original];
}
}
}
set
{
this.row["DummyName"] = value;
}
}


}
}
