/*
 * Wraps one DataRow of the NonTJProduct table with typed properties for its key, its text columns,
 * a nullable IsDelete flag and a ProductGroupingID foreign key. A ProductGrouping navigation
 * property follows the ProductGroupingIDNonTJProduct relation in the DataSet to the parent row.
 * Reads fall back to the Original row version once a row is Deleted, and SqlTypes values or null
 * stand in for DBNull.
 */
using System;
using System.Data;
using System.Reflection;
namespace MimeRia.Infrastructure.JalriTo {
#region Custom Code
#endregion
  public abstract class NonTJProductOrmTemplate : Business {
    /// <summary>
    /// ProductGrouping below also depends on the DataSet containing a relation named
    /// ProductGroupingIDNonTJProduct.
    /// </summary>
    internal NonTJProductOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) { row = ROW; }
    public object this[Int32 index] {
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
    /// <summary>
    /// Reports the DataRow state, not the IsDelete column: a row whose IsDelete is true is still
    /// not Deleted here, and a Deleted row returns true whatever IsDelete held.
    /// </summary>
    public virtual Boolean IsDeleted() {return (row.RowState == DataRowState.Deleted);}
    #region NonTJProductID
    public virtual Int32 NonTJProductID { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return (Int32) row["NonTJProductID"];
      else
        return (Int32) row["NonTJProductID", DataRowVersion.Original];
      }
    }
    #endregion
    #region SupplierSeries
    public virtual String SupplierSeries { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("SupplierSeries") ? null : (String) row["SupplierSeries"];
      else
        return row.IsNull(row.Table.Columns["SupplierSeries"], DataRowVersion.Original) ? null : (String) row["SupplierSeries", DataRowVersion.Original];
      }
      set {row["SupplierSeries"] = value;}
    }
    #endregion
    #region Model
    public virtual String Model { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Model") ? null : (String) row["Model"];
      else
        return row.IsNull(row.Table.Columns["Model"], DataRowVersion.Original) ? null : (String) row["Model", DataRowVersion.Original];
      }
      set {row["Model"] = value;}
    }
    #endregion
    #region Series
    public virtual String Series { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Series") ? null : (String) row["Series"];
      else
        return row.IsNull(row.Table.Columns["Series"], DataRowVersion.Original) ? null : (String) row["Series", DataRowVersion.Original];
      }
      set {row["Series"] = value;}
    }
    #endregion
    #region Supplier
    public virtual String Supplier { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Supplier") ? null : (String) row["Supplier"];
      else
        return row.IsNull(row.Table.Columns["Supplier"], DataRowVersion.Original) ? null : (String) row["Supplier", DataRowVersion.Original];
      }
      set {row["Supplier"] = value;}
    }
    #endregion
    #region IsDelete
    /// <summary>
    /// IsDelete is a stored flag separate from IsDeleted(); because SqlBoolean.Null stands for
    /// DBNull, the flag has three states: true, false and null.
    /// </summary>
    public virtual System.Data.SqlTypes.SqlBoolean IsDelete { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("IsDelete"))
          return System.Data.SqlTypes.SqlBoolean.Null;
        else
        return new System.Data.SqlTypes.SqlBoolean((Boolean) row["IsDelete"]);
      else
        if (row.IsNull(row.Table.Columns["IsDelete"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlBoolean.Null;
        else
        return new System.Data.SqlTypes.SqlBoolean((Boolean) row["IsDelete", DataRowVersion.Original]);
      }
      // SqlBoolean.Null writes DBNull; any other value stores a plain Boolean.
      set {if (value.IsNull) row["IsDelete"] = DBNull.Value; else row["IsDelete"] = value.Value;}
    }
    #endregion
    #region ProductGroupingID
    public virtual System.Data.SqlTypes.SqlInt32 ProductGroupingID { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("ProductGroupingID"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["ProductGroupingID"]);
      else
        if (row.IsNull(row.Table.Columns["ProductGroupingID"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["ProductGroupingID", DataRowVersion.Original]);
      }
      // Only the key column is written; ProductGrouping resolves the parent through the relation,
      // so its next read reflects this change whenever a matching parent row exists.
      set {if (value.IsNull) row["ProductGroupingID"] = DBNull.Value; else row["ProductGroupingID"] = value.Value;}
    }
    #endregion
    #region Entity Relationship properties
    public virtual ProductGrouping ProductGrouping {
      // GetParentRow follows the relation from this child row and returns null when
      // ProductGroupingID is null or matches no parent, so the property returns null too.
      get {DataRow parentRow = row.GetParentRow(DataSet.Relations["ProductGroupingIDNonTJProduct"]);
        // A new ProductGrouping wrapper is built on every read, so two reads return different
        // objects over the same parent row; compare rows or keys, not references.
        return (parentRow != null) ? new ProductGrouping(DataContext, parentRow) : null;
      }
      set { 
        // SetParentRow with null sets ProductGroupingID to DBNull; a non-null value copies that
        // grouping's key into it. In either case only this child row changes.
        if (value == null)
          row.SetParentRow(null, DataSet.Relations["ProductGroupingIDNonTJProduct"]);
        else
          row.SetParentRow(value.row, DataSet.Relations["ProductGroupingIDNonTJProduct"]);
      }
    }
    #endregion
  }
}
