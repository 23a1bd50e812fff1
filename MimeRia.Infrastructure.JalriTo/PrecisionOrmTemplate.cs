/*
 * Wraps one row of a precision table with a text key and a description, and gives access to its
 * child product-item rows. Column reads fall back to the original version when the row is deleted.
 * The child collection is built on first use from the "PrecisionIDTJProductItem" relation and
 * cached in a field. AddTJProductItem and NewTJProductItem extend it, and both load the cache
 * before linking.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data;
    using System.Data.OleDb;
    using OrmLib;
    
    
    public abstract class PrecisionOrmTemplate : Business {
        
        /// <summary>
        /// Cached child wrappers; null until first use and rebuilt only by refreshTJProductItems.
        /// </summary>
        private TJProductItemCollection _TJProductItems;
        
        internal PrecisionOrmTemplate(DataManager dataContext, DataRow ROW) : 
                base(dataContext) {
            row = ROW;
        }
        
        /// <summary>
        /// Index-based column access that turns DBNull into null on read and null into DBNull on
        /// write.
        /// </summary>
        public object this[int index] {
            get {
                if (row.IsNull(index)) {
                    return null;
                }
                return row[index];
            }
            set {
                if ((value == null)) {
                    row[index] = System.DBNull.Value;
                }
                else {
                    row[index] = value;
                }
            }
        }
        
        /// <summary>
        /// Name lookup tries a readable property, then a parameterless "Get" method, and returns
        /// null if neither exists.
        /// </summary>
        public object this[string property] {
            get {
                System.Reflection.PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) 
                            && prop.CanRead)) {
                    return prop.GetValue(this, null);
                }
                System.Reflection.MethodInfo mi = this.GetType().GetMethod(("Get" + property), new System.Type[0]);
                if ((mi != null)) {
                    return mi.Invoke(this, null);
                }
                return null;
            }
            // Tries a writable property, then a "Set" method matching the value's runtime type;
            // with neither, the write is dropped.
            set {
                System.Reflection.PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) 
                            && prop.CanWrite)) {
                    prop.SetValue(this, value, null);
                }
                else {
                    System.Reflection.MethodInfo mi = this.GetType().GetMethod(("Set" + property), new System.Type[] {
                                value.GetType()});
                    if ((mi != null)) {
                        mi.Invoke(this, new object[] {
                                    value});
                    }
                }
            }
        }
        
        public virtual bool IsDeleted() {
            return (row.RowState == DataRowState.Deleted);
        }
        
        /// <summary>
        /// Unlike the integer keys of the other wrappers here, this key is a string and has a
        /// setter, so it can be assigned directly. DBNull reads as null, and a deleted row yields
        /// its original value.
        /// </summary>
        public virtual string PrecisionID {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PrecisionID") != true)) {
                        return ((string)(row["PrecisionID"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PrecisionID"], DataRowVersion.Original) != true)) {
                        return ((string)(row["PrecisionID", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            set {
                row["PrecisionID"] = value;
            }
        }
        
        /// <summary>
        /// Nullable text column; deleted rows answer from the original version, and the setter
        /// stores the value as given.
        /// </summary>
        public virtual string PrecisionDescription {
            get {
                if ((row.RowState != DataRowState.Deleted)) {
                    if ((row.IsNull("PrecisionDescription") != true)) {
                        return ((string)(row["PrecisionDescription"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    if ((row.IsNull(row.Table.Columns["PrecisionDescription"], DataRowVersion.Original) != true)) {
                        return ((string)(row["PrecisionDescription", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            set {
                row["PrecisionDescription"] = value;
            }
        }
        
        /// <summary>
        /// Clears and refills the same collection instance from the current child rows, then sets
        /// its Parent to this object.
        /// </summary>
        internal void refreshTJProductItems() {
            if ((this._TJProductItems == null)) {
                this._TJProductItems = new TJProductItemCollection();
            }
            this._TJProductItems.Clear();
            DataRow[] rows = row.GetChildRows("PrecisionIDTJProductItem");
            foreach (DataRow childRow in rows) {
                TJProductItem tempTJProductItem = new TJProductItem(DataContext, childRow);
                _TJProductItems.Add(tempTJProductItem);
            }
            _TJProductItems.Parent = this;
        }
        
        public virtual TJProductItemCollection TJProductItems {
            get {
                if ((this._TJProductItems == null)) {
                    this.refreshTJProductItems();
                }
                return _TJProductItems;
            }
        }
        
        /// <summary>
        /// Loads the cache before SetParentRow, so the newly linked row is not picked up by the
        /// load and then appended a second time. An item whose row is already under this one is
        /// only looked up with IndexOf.
        /// </summary>
        public virtual int AddTJProductItem(TJProductItem newTJProductItem) {
            if ((_TJProductItems == null)) {
                this.refreshTJProductItems();
            }
            if ((newTJProductItem.row.GetParentRow(DataSet.Relations["PrecisionIDTJProductItem"]) == row)) {
                return _TJProductItems.IndexOf(newTJProductItem);
            }
            newTJProductItem.row.SetParentRow(row, DataSet.Relations["PrecisionIDTJProductItem"]);
            return _TJProductItems.Add(newTJProductItem);
        }
        
        /// <summary>
        /// Makes a new product-item row, adds it to its table, then links and caches it through
        /// AddTJProductItem before returning the wrapper.
        /// </summary>
        public virtual TJProductItem NewTJProductItem() {
            if ((_TJProductItems == null)) {
                this.refreshTJProductItems();
            }
            TJProductItem tempTJProductItem = new TJProductItem(DataContext, DataSet.Tables["TJProductItem"].NewRow());
            DataSet.Tables["TJProductItem"].Rows.Add(tempTJProductItem.row);
            this.AddTJProductItem(tempTJProductItem);
            return tempTJProductItem;
        }
    }
}
