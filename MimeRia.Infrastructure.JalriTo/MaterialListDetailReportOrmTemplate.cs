/*
 * Wraps one DataRow of the material list detail report table and exposes its columns as typed
 * properties. Reads come from the current row version, or from the Original version once the row
 * is Deleted, so values stay readable until changes are accepted. Nullable columns use
 * System.Data.SqlTypes values, with DBNull mapped to each type's Null on read and back again on
 * write. Two untyped indexers sit beside the properties: one by column position, and one by name
 * that resolves a property or a Get/Set method through reflection.
 */
using System;
using System.Data;
using System.Reflection;
namespace MimeRia.Infrastructure.JalriTo {
#region Custom Code
#endregion
  public abstract class MaterialListDetailReportOrmTemplate : Business {
    /// <summary>
    /// Every accessor below works on this row by column name, so a column missing from its table
    /// only shows up as an exception when that property is first used.
    /// </summary>
    internal MaterialListDetailReportOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) { row = ROW; }
    public object this[Int32 index] {
      // Position-based read that turns DBNull into null, so untyped callers test for null rather
      // than DBNull.Value.
      get { return row.IsNull(index) ? null : row[index];}
      // Null is written as DBNull.Value, which mirrors the getter; any other value is handed to
      // the DataRow, which converts it to the column type or rejects it.
      set { if (value == null) row[index] = DBNull.Value; else row[index] = value; }
    }
    #region Generic get/set with reflection
    public object this[String property] {
      get { 
        // GetType() searches the runtime type, so properties declared by a derived class are found
        // too; the match is on the public property name, not on the column name.
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanRead))
          return propInfo.GetValue(this, null);
        else {
          // When no readable property has the name, the lookup falls back to a public
          // parameterless method: for the name X it calls GetX(). With neither present the result
          // is null, the same as a null column.
          MethodInfo getMethod = GetType().GetMethod("Get" + property, Type.EmptyTypes);
          return (getMethod != null) ? getMethod.Invoke(this, null) : null; 
        }           
      }
      set { 
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanWrite))
          propInfo.SetValue(this, value, null);
        else {
          // The Set method is matched on the exact runtime type of value, so a method taking
          // SqlInt32 is not found for a boxed Int32. When nothing matches, the assignment is
          // dropped without an error.
          MethodInfo setMethod = GetType().GetMethod("Set" + property, new Type[] {value.GetType()});
          if (setMethod != null)
            setMethod.Invoke(this, new Object[] { value});
        }   
      } 
    }
    #endregion
    /// <summary>
    /// True only for DataRowState.Deleted; detached, added or modified rows report false. The
    /// getters below use the same test to choose the Original version.
    /// </summary>
    public virtual Boolean IsDeleted() {return (row.RowState == DataRowState.Deleted);}
    #region MaterialListDetailReportID
    public virtual Int32 MaterialListDetailReportID { 
      get { 
      // The key has no null check, so the (Int32) unbox assumes a non-null integer. A Deleted row
      // no longer allows reads of its current version, so the Original version is read instead.
      if (row.RowState != DataRowState.Deleted)
        return (Int32) row["MaterialListDetailReportID"];
      else
        return (Int32) row["MaterialListDetailReportID", DataRowVersion.Original];
      }
    }
    #endregion
    #region MaterialListID
    public virtual System.Data.SqlTypes.SqlInt32 MaterialListID { 
      get { 
      // Both the IsNull test and the read move to the Original version on deleted rows; a DBNull
      // in either version becomes SqlInt32.Null.
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("MaterialListID"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["MaterialListID"]);
      else
        if (row.IsNull(row.Table.Columns["MaterialListID"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["MaterialListID", DataRowVersion.Original]);
      }
      // Assigning 12 stores a boxed 12 in the column; assigning SqlInt32.Null stores DBNull.
      set {if (value.IsNull) row["MaterialListID"] = DBNull.Value; else row["MaterialListID"] = value.Value;}
    }
    #endregion
    #region MaterialListDetailId
    public virtual System.Data.SqlTypes.SqlInt32 MaterialListDetailId { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("MaterialListDetailId"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["MaterialListDetailId"]);
      else
        if (row.IsNull(row.Table.Columns["MaterialListDetailId"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["MaterialListDetailId", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["MaterialListDetailId"] = DBNull.Value; else row["MaterialListDetailId"] = value.Value;}
    }
    #endregion
    #region PlotLabel
    public virtual String PlotLabel { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("PlotLabel") ? null : (String) row["PlotLabel"];
      else
        return row.IsNull(row.Table.Columns["PlotLabel"], DataRowVersion.Original) ? null : (String) row["PlotLabel", DataRowVersion.Original];
      }
      set {row["PlotLabel"] = value;}
    }
    #endregion
    #region DecimalLength
    public virtual System.Data.SqlTypes.SqlDouble DecimalLength { 
      get { 
      // The (Double) unbox is exact, so the column must hold a Double; a value of any other
      // numeric type fails the cast.
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("DecimalLength"))
          return System.Data.SqlTypes.SqlDouble.Null;
        else
        return new System.Data.SqlTypes.SqlDouble((Double) row["DecimalLength"]);
      else
        if (row.IsNull(row.Table.Columns["DecimalLength"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlDouble.Null;
        else
        return new System.Data.SqlTypes.SqlDouble((Double) row["DecimalLength", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["DecimalLength"] = DBNull.Value; else row["DecimalLength"] = value.Value;}
    }
    #endregion
    #region Quantity
    public virtual System.Data.SqlTypes.SqlInt32 Quantity { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("Quantity"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Quantity"]);
      else
        if (row.IsNull(row.Table.Columns["Quantity"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Quantity", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["Quantity"] = DBNull.Value; else row["Quantity"] = value.Value;}
    }
    #endregion
    #region ProductDescription
    public virtual String ProductDescription { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("ProductDescription") ? null : (String) row["ProductDescription"];
      else
        return row.IsNull(row.Table.Columns["ProductDescription"], DataRowVersion.Original) ? null : (String) row["ProductDescription", DataRowVersion.Original];
      }
      set {row["ProductDescription"] = value;}
    }
    #endregion
    #region Operation
    public virtual String Operation { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Operation") ? null : (String) row["Operation"];
      else
        return row.IsNull(row.Table.Columns["Operation"], DataRowVersion.Original) ? null : (String) row["Operation", DataRowVersion.Original];
      }
      set {row["Operation"] = value;}
    }
    #endregion
    #region CreateDateTime
    public virtual System.Data.SqlTypes.SqlDateTime CreateDateTime { 
      get { 
      // new SqlDateTime(DateTime) throws for values outside the SQL Server datetime range, so such
      // a stored DateTime cannot be read through this property.
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("CreateDateTime"))
          return System.Data.SqlTypes.SqlDateTime.Null;
        else
        return new System.Data.SqlTypes.SqlDateTime((System.DateTime) row["CreateDateTime"]);
      else
        if (row.IsNull(row.Table.Columns["CreateDateTime"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlDateTime.Null;
        else
        return new System.Data.SqlTypes.SqlDateTime((System.DateTime) row["CreateDateTime", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["CreateDateTime"] = DBNull.Value; else row["CreateDateTime"] = value.Value;}
    }
    #endregion
  }
}
