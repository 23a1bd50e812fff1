namespace MimeRia.Infrastructure.JalriTo
{
    using System;
    using System.Data;
    using System.Data.SqlTypes;
    using System.Collections;
    using System.Collections.Generic;
    using System.Reflection;

    using MimeRia.Infrastructure.JalriTo;

    ///<summary>
    ///The generated superclass for the <see cref="ProductionRun"></see> business object.
    ///</summary>
    ///<remarks>
    ///This class is not intended to be instaniated directly.	 To create an instance of the <see cref="ProductionRun"></see> class the <see cref="BizManager.NewProductionRun"></see> method should be used.
    ///</remarks>
    ///<seealso cref="ProductionRun"></seealso>
    public abstract class ProductionRunOrmTemplate : Business
    {

        /// <summary>
        /// Internal constructor used to create an object of this class from an existing DataRow.	 
        /// This method should not be used to create a new object directly 
        /// (ie, new ProductionRun()).	 To create an instance of the 
        /// <see cref="ProductionRun"/> class the <see cref="BizManager.NewProductionRun()"/> 
        /// method should be used.  This ensures that the DataRow is constructed and 
        /// that the proper table schema is applied to the underlying DataRow.
        /// </summary>
        internal ProductionRunOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) 
        {
            // The wrapper holds the row itself, not a copy, so every property read and write goes
            // straight to the shared DataSet row.
            this.row = ROW;
        }

        ///<summary>
        ///Gets or sets property values by index to accomodate generic data
        ///binding. Generally, generated interfaces or concrete properties
        ///should be used to access and modify column values.
        ///</summary>
        ///<seealso cref="ProductionRun"/>
        public object this[int index]
        {                
            get
            { 
                // A DBNull cell comes back as a plain null, so binding code never sees
                // DBNull.Value.
                if (row.IsNull(index))
                {
                    return null;
                }
                return row[index]; 
            }
            
            set
            {
                // A null from binding is stored as DBNull.Value, which is the row's own marker for
                // an empty cell.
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
        ///<seealso cref="ProductionRun"/>
        public object this[string property]
        {
            get
            {
                // Lookup tries a public property first and then falls back to a parameterless Get
                // method with the same suffix. If neither exists, null is returned, which looks
                // the same as a null column value.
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
                // A property that has no setter falls through to a Set method lookup instead.
                PropertyInfo p = this.GetType().GetProperty(property);
                if (p != null && p.CanWrite)
                {
                    p.SetValue(this, value, null);
                }
                else
                {
                    // The Set method is matched on the runtime type of the value, so the argument
                    // type must equal the parameter type exactly; a derived or boxed-different
                    // type finds no method and the write is silently skipped.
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
            // A row in Deleted state can still be read, but only through its Original version,
            // which is why the column getters below branch on this same test.
            return (this.row.RowState == DataRowState.Deleted);
        }		
		



        ///<summary>
        ///Gets or sets the value of the <c>ProductionRunID</c> column.
        ///</summary>
        ///<remarks>
        ///This is a primary key column.
        ///Not Nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual int ProductionRunID
        {			
            // Reading the current version of a Deleted row throws, so a deleted row reports its
            // key from the Original version. The unboxing cast requires the column to hold an
            // Int32 exactly.
            get { return (this.row.RowState != DataRowState.Deleted) ? (int)row["ProductionRunID"] : (int)this.row["ProductionRunID", DataRowVersion.Original]; }
            set { row["ProductionRunID"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductionRunName</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual string ProductionRunName
        {			
            // Both the current and the Original branch map DBNull to null, so callers never need
            // to know whether the row has been deleted.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductionRunName")) ? (string)row["ProductionRunName"] : null : (!this.row.IsNull(this.row.Table.Columns["ProductionRunName"], DataRowVersion.Original)) ? (string)this.row["ProductionRunName", DataRowVersion.Original] : null; }
            set { row["ProductionRunName"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductionDateTime</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual SqlDateTime ProductionDateTime
        {			
            // The stored DateTime is wrapped in SqlDateTime, which only covers the years 1753 to
            // 9999. A value outside that range throws on read rather than coming back as null.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductionDateTime")) ? new SqlDateTime((DateTime) row["ProductionDateTime"]) : SqlDateTime.Null : (!this.row.IsNull(this.row.Table.Columns["ProductionDateTime"], DataRowVersion.Original)) ? new SqlDateTime((DateTime) this.row["ProductionDateTime", DataRowVersion.Original]) : SqlDateTime.Null; }
            // SqlDateTime.Null clears the cell to DBNull. Any other value is unwrapped to a
            // DateTime so the column keeps its CLR type.
            set { if (value.IsNull) row["ProductionDateTime"] = System.DBNull.Value; else row["ProductionDateTime"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductionFilePath</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual string ProductionFilePath
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductionFilePath")) ? (string)row["ProductionFilePath"] : null : (!this.row.IsNull(this.row.Table.Columns["ProductionFilePath"], DataRowVersion.Original)) ? (string)this.row["ProductionFilePath", DataRowVersion.Original] : null; }
            set { row["ProductionFilePath"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProductionStatus</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual SqlInt32 ProductionStatus
        {			
            // The cell is unboxed as int, so a column typed as any other numeric type fails here
            // with an invalid cast.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProductionStatus")) ? new SqlInt32((int) row["ProductionStatus"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["ProductionStatus"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["ProductionStatus", DataRowVersion.Original]) : SqlInt32.Null; }
            set { if (value.IsNull) row["ProductionStatus"] = System.DBNull.Value; else row["ProductionStatus"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Version</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual SqlInt32 Version
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Version")) ? new SqlInt32((int) row["Version"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["Version"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["Version", DataRowVersion.Original]) : SqlInt32.Null; }
            // SqlInt32.Null writes DBNull. Otherwise the plain int is stored.
            set { if (value.IsNull) row["Version"] = System.DBNull.Value; else row["Version"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>BatchScheduleDate</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="ProductionRun" />
        public virtual SqlDateTime BatchScheduleDate
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("BatchScheduleDate")) ? new SqlDateTime((DateTime) row["BatchScheduleDate"]) : SqlDateTime.Null : (!this.row.IsNull(this.row.Table.Columns["BatchScheduleDate"], DataRowVersion.Original)) ? new SqlDateTime((DateTime) this.row["BatchScheduleDate", DataRowVersion.Original]) : SqlDateTime.Null; }
            set { if (value.IsNull) row["BatchScheduleDate"] = System.DBNull.Value; else row["BatchScheduleDate"] = value.Value; }
        }        












        #region child relative methods
    
        /// <summary>
        /// This cache stays null until first use and is then kept and refilled in place, so callers
        /// holding the collection see later refreshes.
        /// </summary>
        private WorkOrderCollection _WorkOrders;

        /// <summary>
        /// Rebuilds the cached list from the relation's current child rows. It reuses the existing
        /// collection object instead of replacing it.
        /// </summary>
        internal void refreshWorkOrders()
        {			
			if ((this._WorkOrders == null))
			{			  
				this._WorkOrders = new WorkOrderCollection();
			}
			((IList)this._WorkOrders).Clear();
			// The child rows come from the DataSet relation, so they include unsaved children
			// already linked to this row.
			DataRow[] rows = row.GetChildRows("ProductionRunIDWorkOrder");
			WorkOrder newWorkOrder;
			foreach (DataRow row in rows)
			{
				// Each refresh creates new wrapper objects, so a WorkOrder obtained before a
				// refresh is a different instance from the ones in the list afterwards.
				newWorkOrder = new WorkOrder(this.DataContext, row);
				this._WorkOrders.Add(newWorkOrder);
			}	

			// Parent is set after the list is filled, so the collection always points back to this
			// run.
			_WorkOrders.Parent = this;
        }


	    ///<summary>
        ///Gets the <see cref="WorkOrderCollection"></see> related to this <see cref="ProductionRun"></see> object.
        ///</summary>
        ///<seealso cref="WorkOrderCollection" />
        ///<seealso cref="WorkOrder" />
		public virtual WorkOrderCollection WorkOrders
		{			
			get
			{ 
				// The first access loads the list. Later accesses return the cached list without
				// re-reading the relation.
				if ((this._WorkOrders == null))
				{
					refreshWorkOrders();
				}
				return (this._WorkOrders);
			}
		}			
		
        ///<summary>
        ///Associates a <see cref="WorkOrder"></see> object to the current <see cref="ProductionRun"></see>.
        ///</summary>
        ///<remarks>
		///The child <see cref="WorkOrder"></see> will now have as its parent the current <see cref="ProductionRun"></see>.
        ///</remarks>
        ///<seealso cref="WorkOrder" />
        ///<seealso cref="WorkOrderCollection" />
		///<seealso cref="ProductionRun" />
		public virtual int AddWorkOrder(WorkOrder newWorkOrder) 
        {
			// The cache is loaded before the parent link is changed. Otherwise the first load
			// would already include the new child and the Add below would list it twice.
			if ((this._WorkOrders == null))
			{
				refreshWorkOrders();
			}
			// A child already linked to this run is not linked again. Its position in the cached
			// list is returned instead, or -1 if that instance is not in the list.
			if ((newWorkOrder.row.GetParentRow(DataSet.Relations["ProductionRunIDWorkOrder"]) == row)) {
				return this._WorkOrders.IndexOf(newWorkOrder);
			}
			// Setting the parent row writes this run's key into the child's foreign-key columns.
			// That is what persists the link.
			newWorkOrder.row.SetParentRow(row, DataSet.Relations["ProductionRunIDWorkOrder"]);
			int newIndex = this._WorkOrders.Add(newWorkOrder);
			return newIndex;
        }

        ///<summary>
        ///Warning! Calling this method will prevent the object from being Garbage Collected.
        ///</summary>
        ///<remarks>
		///Creates a new instance of the <see cref="WorkOrder"></see> class and
		///associates it to the current <see cref="ProductionRun"></see> object.
        ///</remarks>
        ///<seealso cref="WorkOrder" />
        ///<seealso cref="WorkOrderCollection" />
		///<seealso cref="ProductionRun" />
		public virtual WorkOrder NewWorkOrder()
        {			
			// The cache is loaded before the new row exists, so the new row is added to the list
			// only once, by AddWorkOrder.
			if ((this._WorkOrders == null))
			{
				refreshWorkOrders();
			}
			WorkOrder newWorkOrder = new WorkOrder(this.DataContext, this.DataSet.Tables["WorkOrder"].NewRow());
			// The row is attached to the WorkOrder table before it is linked, so it is saved as an
			// insert along with the DataSet.
			this.DataSet.Tables["WorkOrder"].Rows.Add(newWorkOrder.row);
			this.AddWorkOrder(newWorkOrder);
			return (newWorkOrder);
        }
    
        private InventoryStagingCollection _InventoryStagings;

        internal void refreshInventoryStagings()
        {			
			if ((this._InventoryStagings == null))
			{			  
				this._InventoryStagings = new InventoryStagingCollection();
			}
			((IList)this._InventoryStagings).Clear();
			// The child rows come from the "ProductionRunIDInventoryStaging" relation, so unsaved
			// linked rows are included.
			DataRow[] rows = row.GetChildRows("ProductionRunIDInventoryStaging");
			InventoryStaging newInventoryStaging;
			foreach (DataRow row in rows)
			{
				newInventoryStaging = new InventoryStaging(this.DataContext, row);
				this._InventoryStagings.Add(newInventoryStaging);
			}	

			// Parent is assigned after the list is filled, so the collection always refers back to
			// this run.
			_InventoryStagings.Parent = this;
        }

	    ///<summary>
        ///Gets the <see cref="InventoryStagingCollection"></see> related to this <see cref="ProductionRun"></see> object.
        ///</summary>
        ///<seealso cref="InventoryStagingCollection" />
        ///<seealso cref="InventoryStaging" />
		public virtual InventoryStagingCollection InventoryStagings
		{			
			get
			{ 
				// The collection is built lazily on first access and cached after that.
				if ((this._InventoryStagings == null))
				{
					refreshInventoryStagings();
				}
				return (this._InventoryStagings);
			}
		}			
		
        ///<summary>
        ///Associates a <see cref="InventoryStaging"></see> object to the current <see cref="ProductionRun"></see>.
        ///</summary>
        ///<remarks>
		///The child <see cref="InventoryStaging"></see> will now have as its parent the current <see cref="ProductionRun"></see>.
        ///</remarks>
        ///<seealso cref="InventoryStaging" />
        ///<seealso cref="InventoryStagingCollection" />
		///<seealso cref="ProductionRun" />
		public virtual int AddInventoryStaging(InventoryStaging newInventoryStaging) 
        {
			// The cache is loaded before linking. Otherwise the new child would appear in the list
			// twice.
			if ((this._InventoryStagings == null))
			{
				refreshInventoryStagings();
			}
			// If the child is already under this run, nothing changes and its index in the cache
			// is returned, which is -1 if this instance was never added.
			if ((newInventoryStaging.row.GetParentRow(DataSet.Relations["ProductionRunIDInventoryStaging"]) == row)) {
				return this._InventoryStagings.IndexOf(newInventoryStaging);
			}
			// Linking writes this run's key into the staging row's foreign-key columns.
			newInventoryStaging.row.SetParentRow(row, DataSet.Relations["ProductionRunIDInventoryStaging"]);
			int newIndex = this._InventoryStagings.Add(newInventoryStaging);
			return newIndex;
        }

        ///<summary>
        ///Warning! Calling this method will prevent the object from being Garbage Collected.
        ///</summary>
        ///<remarks>
		///Creates a new instance of the <see cref="InventoryStaging"></see> class and
		///associates it to the current <see cref="ProductionRun"></see> object.
        ///</remarks>
        ///<seealso cref="InventoryStaging" />
        ///<seealso cref="InventoryStagingCollection" />
		///<seealso cref="ProductionRun" />
		public virtual InventoryStaging NewInventoryStaging()
        {			
			// The cache is loaded before the new row is created, so the row enters the list
			// exactly once.
			if ((this._InventoryStagings == null))
			{
				refreshInventoryStagings();
			}
			InventoryStaging newInventoryStaging = new InventoryStaging(this.DataContext, this.DataSet.Tables["InventoryStaging"].NewRow());
			// The row must belong to the table before it is linked, so that it is saved as a new
			// record.
			this.DataSet.Tables["InventoryStaging"].Rows.Add(newInventoryStaging.row);
			this.AddInventoryStaging(newInventoryStaging);
			return (newInventoryStaging);
        }
        #endregion
    }
}
