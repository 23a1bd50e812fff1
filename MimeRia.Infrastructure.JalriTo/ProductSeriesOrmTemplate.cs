namespace MimeRia.Infrastructure.JalriTo
{
    using System;
    using System.Data;
    using System.Data.SqlTypes;
    using System.Reflection;

    using MimeRia.Infrastructure.JalriTo;

    ///<summary>
    ///The generated superclass for the <see cref="ProductSeries"></see> business object.
    ///</summary>
    ///<remarks>
    ///This class is not intended to be instaniated directly.	 To create an instance of the <see cref="ProductSeries"></see> class the <see cref="BizManager.NewProductSeries"></see> method should be used.
    ///</remarks>
    ///<seealso cref="ProductSeries"></seealso>
    public abstract class ProductSeriesOrmTemplate : Business
    {

        /// <summary>
        /// Internal constructor used to create an object of this class from an existing DataRow.	 
        /// This method should not be used to create a new object directly 
        /// (ie, new ProductSeries()).	 To create an instance of the 
        /// <see cref="ProductSeries"/> class the <see cref="BizManager.NewProductSeries()"/> 
        /// method should be used.  This ensures that the DataRow is constructed and 
        /// that the proper table schema is applied to the underlying DataRow.
        /// </summary>
        internal ProductSeriesOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) 
        {
            // The row is held by reference, not copied. Writes go directly to the shared DataSet
            // row.
            this.row = ROW;
        }

        ///<summary>
        ///Gets or sets property values by index to accomodate generic data
        ///binding. Generally, generated interfaces or concrete properties
        ///should be used to access and modify column values.
        ///</summary>
        ///<seealso cref="ProductSeries"/>
        public object this[int index]
        {                
            get
            { 
                // DBNull is returned as null for binding.
                if (row.IsNull(index))
                {
                    return null;
                }
                return row[index]; 
            }
            
            set
            {
                // A null from binding is written as DBNull.Value.
                if (value == null)
                {
                    row[index] = System.DBNull.Value;
                }
                else
                {
                    row[index] = value;
                }
            }
        }				
		
        ///<summary>
        ///Gets or sets property value by property name to accomodate generic data
        ///binding. Generally, generated interfaces or concrete properties
        ///should be used to access and modify column values.
        ///</summary>
        ///<seealso cref="ProductSeries"/>
        public object this[string property]
        {
            get
            {
                // A property is tried first, then a parameterless Get method. An unknown name
                // returns null, just like an empty column.
                PropertyInfo p = this.GetType().GetProperty(property);
                if (p != null && p.CanRead)
                {
                    return p.GetValue(this, null);
                }
                else
                {
                    MethodInfo m = this.GetType().GetMethod("Get" + property, new Type[0]);
                    if (m != null)
                    {
                        return m.Invoke(this, null);
                    }
                }
                
                return null;
            }
            
            set
            {
                // A property without a setter falls back to a Set method.
                PropertyInfo p = this.GetType().GetProperty(property);
                if (p != null && p.CanWrite)
                {
                    p.SetValue(this, value, null);
                }
                else
                {
                    // The Set method is matched on the exact runtime type of the value. If nothing
                    // matches, the assignment is silently ignored.
                    MethodInfo m = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
                    if (m != null)
                    {
                        m.Invoke(this, new object[] { value });
                    }
                }
            }	
        }
        
        /// <summary>
        /// Returns true if this object has been marked for deletion
        /// </summary>
        public virtual bool IsDeleted()
        {
            // This is the same Deleted test that makes getters read the Original version.
            return (this.row.RowState == DataRowState.Deleted);
        }		
		



        ///<summary>
        ///Gets the value of the <c>ProductSeriesID</c> column.
        ///</summary>
        ///<remarks>
        ///This is a primary key column.
        ///Not Nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual int ProductSeriesID
        {			
            // The key is read-only on this object. A deleted row reports its key from its Original
            // version.
            get { return (this.row.RowState != DataRowState.Deleted) ? (int)row["ProductSeriesID"] : (int)this.row["ProductSeriesID", DataRowVersion.Original]; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductSeries</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual string PropertyProductSeries
        {			
            // The member is named PropertyProductSeries because a class named ProductSeries
            // derives from this one, and C# does not allow a member to share its enclosing type's
            // name. The property still reads the ProductSeries column.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductSeries")) ? (string)row["ProductSeries"] : null : (!this.row.IsNull(this.row.Table.Columns["ProductSeries"], DataRowVersion.Original)) ? (string)this.row["ProductSeries", DataRowVersion.Original] : null; }
            set { row["ProductSeries"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductWidth</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual SqlDecimal ProductWidth
        {			
            // The column is unboxed as decimal, so it must be stored as System.Decimal. DBNull
            // becomes SqlDecimal.Null.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductWidth")) ? new SqlDecimal((decimal) row["ProductWidth"]) : SqlDecimal.Null : (!this.row.IsNull(this.row.Table.Columns["ProductWidth"], DataRowVersion.Original)) ? new SqlDecimal((decimal) this.row["ProductWidth", DataRowVersion.Original]) : SqlDecimal.Null; }
            // SqlDecimal.Null writes DBNull. Otherwise the plain decimal is stored, keeping the
            // column's CLR type.
            set { if (value.IsNull) row["ProductWidth"] = System.DBNull.Value; else row["ProductWidth"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>DefaultValue</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual SqlInt32 DefaultValue
        {			
            // The cell must hold an Int32 exactly, or the unboxing cast throws.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("DefaultValue")) ? new SqlInt32((int) row["DefaultValue"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["DefaultValue"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["DefaultValue", DataRowVersion.Original]) : SqlInt32.Null; }
            set { if (value.IsNull) row["DefaultValue"] = System.DBNull.Value; else row["DefaultValue"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>UserValue</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual SqlInt32 UserValue
        {			
            // Null and deleted-row handling are the same as for DefaultValue.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("UserValue")) ? new SqlInt32((int) row["UserValue"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["UserValue"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["UserValue", DataRowVersion.Original]) : SqlInt32.Null; }
            set { if (value.IsNull) row["UserValue"] = System.DBNull.Value; else row["UserValue"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>BlockingPanelOptions</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductSeries" />
        public virtual SqlBoolean BlockingPanelOptions
        {			
            // A null flag is a third state alongside true and false. It becomes SqlBoolean.Null,
            // not false.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("BlockingPanelOptions")) ? new SqlBoolean((bool) row["BlockingPanelOptions"]) : SqlBoolean.Null : (!this.row.IsNull(this.row.Table.Columns["BlockingPanelOptions"], DataRowVersion.Original)) ? new SqlBoolean((bool) this.row["BlockingPanelOptions", DataRowVersion.Original]) : SqlBoolean.Null; }
            // SqlBoolean.Null clears the cell. Otherwise the plain bool is stored.
            set { if (value.IsNull) row["BlockingPanelOptions"] = System.DBNull.Value; else row["BlockingPanelOptions"] = value.Value; }
        }        








    }
}
