/*
 * Wraps one stock item DataRow and exposes its columns as typed properties: a read-only Int32 key,
 * string columns that map DBNull to null, and SqlInt32 or SqlBoolean columns that map DBNull to
 * their Null value. Every getter checks RowState first, because ADO.NET refuses to read the
 * Current version of a Deleted row, and on a deleted row it reads the Original version instead.
 * Setters write the Current version directly, and two indexers give untyped access by column
 * position or by property name.
 */
using System;
using System.Data;
using System.Reflection;
namespace MimeRia.Infrastructure.JalriTo {
#region Custom Code
#endregion
  /// <summary>
  /// Wrapper over a stock item row holding stock levels, a location and a version number.
  /// </summary>
  public abstract class NonTJProductItemOrmTemplate : Business {
    /// <summary>
    /// The wrapper keeps only a reference to the given row, so every read and write goes straight
    /// to that DataRow and is seen by any other wrapper over the same row.
    /// </summary>
    internal NonTJProductItemOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext) { row = ROW; }
    /// <summary>
    /// DBNull reads as null and null is written back as DBNull.
    /// </summary>
    public object this[Int32 index] {
      // This reads the Current version with no deleted-row branch, so unlike the named properties
      // it throws on a Deleted row. An index outside the table's columns also throws.
      get { return row.IsNull(index) ? null : row[index];}
      set { if (value == null) row[index] = DBNull.Value; else row[index] = value; }
    }
    #region Generic get/set with reflection
    /// <summary>
    /// Property first, then Get or Set method. Unknown names read as null and are silently ignored
    /// on write. A null value needs a writable property.
    /// </summary>
    public object this[String property] {
      get { 
        // Lookup is by exact, case-sensitive public name, so this["InStock"] returns a boxed
        // SqlInt32 and this["instock"] finds nothing and returns null.
        PropertyInfo propInfo = GetType().GetProperty(property); 
        if ((propInfo != null) && (propInfo.CanRead))
          return propInfo.GetValue(this, null);
        else {
          // Only a parameterless Get method matches here. A name that matches nothing gives null,
          // which looks the same as a property whose value is null.
          MethodInfo getMethod = GetType().GetMethod("Get" + property, Type.EmptyTypes);
          return (getMethod != null) ? getMethod.Invoke(this, null) : null; 
        }           
      }
      set { 
        PropertyInfo propInfo = GetType().GetProperty(property); 
        // SetValue applies no implicit conversion, so this["InStock"] = 5 throws an
        // ArgumentException. The value must already have the property's type, as in new
        // SqlInt32(5).
        if ((propInfo != null) && (propInfo.CanWrite))
          propInfo.SetValue(this, value, null);
        else {
          // A write to the read-only ProductItemID falls through to here. It calls a
          // SetProductItemID method that accepts the value's runtime type if one is found, and
          // otherwise does nothing.
          MethodInfo setMethod = GetType().GetMethod("Set" + property, new Type[] {value.GetType()});
          if (setMethod != null)
            setMethod.Invoke(this, new Object[] { value});
        }   
      } 
    }
    #endregion
    /// <summary>
    /// Only the Deleted state counts. A Detached row, meaning one removed from its table or never
    /// added, returns false.
    /// </summary>
    public virtual Boolean IsDeleted() {return (row.RowState == DataRowState.Deleted);}
    #region ProductItemID
    /// <summary>
    /// Read-only key with a plain Int32 cast. A DBNull value throws instead of returning null.
    /// </summary>
    public virtual Int32 ProductItemID { 
      // There is no setter, so the key can only be changed through the integer indexer or through
      // the row itself.
      get { 
      if (row.RowState != DataRowState.Deleted)
        return (Int32) row["ProductItemID"];
      else
        return (Int32) row["ProductItemID", DataRowVersion.Original];
      }
    }
    #endregion
    #region Series
    public virtual String Series { 
      get { 
      // A deleted row returns the value loaded before deletion, because only the Original version
      // survives Delete(). Any edit made since loading is not returned.
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Series") ? null : (String) row["Series"];
      else
        return row.IsNull(row.Table.Columns["Series"], DataRowVersion.Original) ? null : (String) row["Series", DataRowVersion.Original];
      }
      // The setter has no deleted-row branch, so assigning to any property of a Deleted row throws
      // a DeletedRowInaccessibleException.
      set {row["Series"] = value;}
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
    #region IsSelected
    /// <summary>
    /// Three-state value. SqlBoolean.Null marks an unset selection, which is not the same as false.
    /// </summary>
    public virtual System.Data.SqlTypes.SqlBoolean IsSelected { 
      get { 
      // The (Boolean) unboxing needs the column's DataType to be Boolean. Any other stored type
      // throws an InvalidCastException rather than being converted.
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("IsSelected"))
          return System.Data.SqlTypes.SqlBoolean.Null;
        else
        return new System.Data.SqlTypes.SqlBoolean((Boolean) row["IsSelected"]);
      else
        if (row.IsNull(row.Table.Columns["IsSelected"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlBoolean.Null;
        else
        return new System.Data.SqlTypes.SqlBoolean((Boolean) row["IsSelected", DataRowVersion.Original]);
      }
      // SqlBoolean.True stores true, SqlBoolean.False stores false and SqlBoolean.Null stores
      // DBNull, so all three states survive a round trip through the row.
      set {if (value.IsNull) row["IsSelected"] = DBNull.Value; else row["IsSelected"] = value.Value;}
    }
    #endregion
    #region InStock
    /// <summary>
    /// Stock counts use SqlInt32, so a null count stays distinct from 0. Arithmetic on a Null
    /// operand yields Null, not an exception.
    /// </summary>
    public virtual System.Data.SqlTypes.SqlInt32 InStock { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("InStock"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["InStock"]);
      else
        if (row.IsNull(row.Table.Columns["InStock"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["InStock", DataRowVersion.Original]);
      }
      // Only a Null SqlInt32 becomes DBNull. SqlInt32 0 is stored as 0, so clearing a count and
      // zeroing it are different writes.
      set {if (value.IsNull) row["InStock"] = DBNull.Value; else row["InStock"] = value.Value;}
    }
    #endregion
    #region Allocated
    /// <summary>
    /// For example, InStock 10 minus Allocated 3 gives SqlInt32 7. With Allocated unset the result
    /// is SqlInt32.Null rather than 10. SqlInt32 addition that overflows Int32 throws instead of
    /// wrapping.
    /// </summary>
    public virtual System.Data.SqlTypes.SqlInt32 Allocated { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("Allocated"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Allocated"]);
      else
        if (row.IsNull(row.Table.Columns["Allocated"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Allocated", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["Allocated"] = DBNull.Value; else row["Allocated"] = value.Value;}
    }
    #endregion
    #region TargetLevel
    public virtual System.Data.SqlTypes.SqlInt32 TargetLevel { 
      get { 
      // The (Int32) unboxing needs an Int32 column exactly. An Int16 or Int64 column throws an
      // InvalidCastException even when the number would fit.
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("TargetLevel"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["TargetLevel"]);
      else
        if (row.IsNull(row.Table.Columns["TargetLevel"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["TargetLevel", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["TargetLevel"] = DBNull.Value; else row["TargetLevel"] = value.Value;}
    }
    #endregion
    #region OrderTo
    public virtual System.Data.SqlTypes.SqlInt32 OrderTo { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("OrderTo"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["OrderTo"]);
      else
        if (row.IsNull(row.Table.Columns["OrderTo"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["OrderTo", DataRowVersion.Original]);
      }
      set {if (value.IsNull) row["OrderTo"] = DBNull.Value; else row["OrderTo"] = value.Value;}
    }
    #endregion
    #region Location
    public virtual String Location { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        return row.IsNull("Location") ? null : (String) row["Location"];
      else
        return row.IsNull(row.Table.Columns["Location"], DataRowVersion.Original) ? null : (String) row["Location", DataRowVersion.Original];
      }
      set {row["Location"] = value;}
    }
    #endregion
    #region Version
    /// <summary>
    /// On a deleted row this returns the Original value, the one loaded before deletion.
    /// </summary>
    public virtual System.Data.SqlTypes.SqlInt32 Version { 
      get { 
      if (row.RowState != DataRowState.Deleted)
        if (row.IsNull("Version"))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Version"]);
      else
        if (row.IsNull(row.Table.Columns["Version"], DataRowVersion.Original))
          return System.Data.SqlTypes.SqlInt32.Null;
        else
        return new System.Data.SqlTypes.SqlInt32((Int32) row["Version", DataRowVersion.Original]);
      }
      // The setter stores whatever it is given. Nothing in this class increments Version or
      // compares it before a write.
      set {if (value.IsNull) row["Version"] = DBNull.Value; else row["Version"] = value.Value;}
    }
    #endregion
  }
}
