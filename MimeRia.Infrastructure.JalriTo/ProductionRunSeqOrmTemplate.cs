namespace MimeRia.Infrastructure.JalriTo
{
    using System;
    using System.Data;
    using System.Data.SqlTypes;
    using System.Reflection;

    using MimeRia.Infrastructure.JalriTo;

    ///<summary>
    ///The generated superclass for the <see cref="ProductionRunSeq"></see> business object.
    ///</summary>
    ///<remarks>
    ///This class is not intended to be instaniated directly.	 To create an instance of the <see cref="ProductionRunSeq"></see> class the <see cref="BizManager.NewProductionRunSeq"></see> method should be used.
    ///</remarks>
    ///<seealso cref="ProductionRunSeq"></seealso>
    public abstract class ProductionRunSeqOrmTemplate : Business
    {

        /// <summary>
        /// Internal constructor used to create an object of this class from an existing DataRow.	 
        /// This method should not be used to create a new object directly 
        /// (ie, new ProductionRunSeq()).	 To create an instance of the 
        /// <see cref="ProductionRunSeq"/> class the <see cref="BizManager.NewProductionRunSeq()"/> 
        /// method should be used.  This ensures that the DataRow is constructed and 
        /// that the proper table schema is applied to the underlying DataRow.
        /// </summary>
        internal ProductionRunSeqOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) 
        {
            // The wrapper keeps a reference to the row and does not copy it. All changes land in
            // the shared DataSet.
            this.row = ROW;
        }

        ///<summary>
        ///Gets or sets property values by index to accomodate generic data
        ///binding. Generally, generated interfaces or concrete properties
        ///should be used to access and modify column values.
        ///</summary>
        ///<seealso cref="ProductionRunSeq"/>
        public object this[int index]
        {                
            get
            { 
                // A DBNull cell is returned as null for generic binding.
                if (row.IsNull(index))
                {
                    return null;
                }
                return row[index]; 
            }
            
            set
            {
                // A null from binding is stored as DBNull.Value.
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
        ///<seealso cref="ProductionRunSeq"/>
        public object this[string property]
        {
            get
            {
                // A matching property is used first. Otherwise a parameterless Get method with
                // that suffix is tried. An unknown name yields null.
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
                PropertyInfo p = this.GetType().GetProperty(property);
                if (p != null && p.CanWrite)
                {
                    p.SetValue(this, value, null);
                }
                else
                {
                    // The Set method is found by the exact runtime type of the value. A type
                    // mismatch means no method is found and nothing is written.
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
            // Getters use this same Deleted test to decide between the current and Original row
            // versions.
            return (this.row.RowState == DataRowState.Deleted);
        }		
		



        ///<summary>
        ///Gets the value of the <c>sequence</c> column.
        ///</summary>
        ///<remarks>
        ///This is a primary key column.
        ///Not Nullable.
        ///</remarks>
        ///<seealso cref="ProductionRunSeq" />
        public virtual int sequence
        {			
            // The key has no setter here, so it can only be set through the row. A deleted row
            // reports its key from the Original version, because reading its current version
            // throws.
            get { return (this.row.RowState != DataRowState.Deleted) ? (int)row["sequence"] : (int)this.row["sequence", DataRowVersion.Original]; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>DummyName</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRunSeq" />
        public virtual string DummyName
        {			
            // For deleted and live rows alike, DBNull maps to null.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("DummyName")) ? (string)row["DummyName"] : null : (!this.row.IsNull(this.row.Table.Columns["DummyName"], DataRowVersion.Original)) ? (string)this.row["DummyName", DataRowVersion.Original] : null; }
            set { row["DummyName"] = value; }
        }        









    }
}
