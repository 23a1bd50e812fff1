/*
 * Wraps one DataRow of the outfeed optimization table with a read-only integer key, the
 * OutfeedOptimization text column and a nullable SortOrder, using the same deleted-row and DBNull
 * handling as the other row wrappers.
 */
using System;
using System.Data;
using System.Reflection;
namespace MimeRia.Infrastructure.JalriTo {
#region Custom Code
#endregion
  public abstract class OutfeedOptimizationOrmTemplate : Business {
    internal OutfeedOptimizationOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) { row = ROW; }
    public object this[Int32 index] {
      get { return row.IsNull(index) ? null : row[index];}
      set { if (value == null) row[index] = DBNull.Value; else row[index] = value; }
    }
    #region Generic get/set with reflection
    public object this[String property] {
      get { 
        // Property names are matched, not column names. This class has no property named
        // OutfeedOptimization, because that column is exposed as PropertyOutfeedOptimization, so
        // this["OutfeedOptimization"] falls through to a lookup for a GetOutfeedOptimization
        // method, while this["PropertyOutfeedOptimization"] reaches the column.
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanRead))
          return propInfo.GetValue(this, null);
        else {
          MethodInfo getMethod = GetType().GetMethod("Get" + property, Type.EmptyTypes);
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
    #region OutfeedOptimizationID
    /// <summary>
    /// The key has no setter; a deleted row still reports its ID through the Original version, so
    /// it can be identified until changes are accepted.
    /// </summary>
    public virtual Int32 OutfeedOptimizationID { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return (Int32) row["OutfeedOptimizationID"];
      else
        return (Int32) row["OutfeedOptimizationID", DataRowVersion.Original];
      }
    }
    #endregion
    #region OutfeedOptimization
    /// <summary>
    /// The property is named PropertyOutfeedOptimization but reads and writes the
    /// OutfeedOptimization column, so code that lists or binds properties by name sees the property
    /// name.
    /// </summary>
    public virtual String PropertyOutfeedOptimization { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("OutfeedOptimization") ? null : (String) row["OutfeedOptimization"];
      else
        return row.IsNull(row.Table.Columns["OutfeedOptimization"], DataRowVersion.Original) ? null : (String) row["OutfeedOptimization", DataRowVersion.Original];
      }
      set {row["OutfeedOptimization"] = value;}
    }
    #endregion
    #region SortOrder
    public virtual System.Data.SqlTypes.SqlInt32 SortOrder { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("SortOrder"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["SortOrder"]);
      else
        if (row.IsNull(row.Table.Columns["SortOrder"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["SortOrder", DataRowVersion.Original]);
      }
      // A null SortOrder stays distinct from 0: writing SqlInt32.Null stores DBNull, which reads
      // back as SqlInt32.Null.
      set {if (value.IsNull) row["SortOrder"] = DBNull.Value; else row["SortOrder"] = value.Value;}
    }
    #endregion
  }
}
