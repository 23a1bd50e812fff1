/*
 * Exposes one DataRow of the material list sequence table as a read-only integer sequence and a
 * nullable DummyName. Reads switch to the Original row version after deletion, and DBNull is
 * translated to null.
 */
using System;
using System.Data;
using System.Reflection;
namespace MimeRia.Infrastructure.JalriTo {
#region Custom Code
#endregion
  public abstract class MaterialListSeqOrmTemplate : Business {
    internal MaterialListSeqOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) { row = ROW; }
    public object this[Int32 index] {
      // Returns null for DBNull so untyped callers see a single marker for an empty column.
      get { return row.IsNull(index) ? null : row[index];}
      set { if (value == null) row[index] = DBNull.Value; else row[index] = value; }
    }
    #region Generic get/set with reflection
    public object this[String property] {
      get { 
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanRead))
          return propInfo.GetValue(this, null);
        else {
          MethodInfo getMethod = GetType().GetMethod("Get" + property, Type.EmptyTypes);
          // The result is null both when no Get method exists and when the method itself returns
          // null, so callers cannot tell the two cases apart.
          return (getMethod != null) ? getMethod.Invoke(this, null) : null; 
        }           
      }
      set { 
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanWrite))
          propInfo.SetValue(this, value, null);
        else {
          MethodInfo setMethod = GetType().GetMethod("Set" + property, new Type[] {value.GetType()});
          if (setMethod != null)
            setMethod.Invoke(this, new Object[] { value});
        }   
      } 
    }
    #endregion
    public virtual Boolean IsDeleted() {return (row.RowState == DataRowState.Deleted);}
    #region sequence
    /// <summary>
    /// Read-only and unguarded: the (Int32) cast needs the column to hold an Int32, and deleted
    /// rows are read from their Original version.
    /// </summary>
    public virtual Int32 sequence { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return (Int32) row["sequence"];
      else
        return (Int32) row["sequence", DataRowVersion.Original];
      }
    }
    #endregion
    #region DummyName
    public virtual String DummyName { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("DummyName") ? null : (String) row["DummyName"];
      else
        return row.IsNull(row.Table.Columns["DummyName"], DataRowVersion.Original) ? null : (String) row["DummyName", DataRowVersion.Original];
      }
      // Written without DBNull mapping, unlike the getter.
      set {row["DummyName"] = value;}
    }
    #endregion
  }
}
