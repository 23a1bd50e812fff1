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
    ///The generated superclass for the <see cref="Project"></see> business object.
    ///</summary>
    ///<remarks>
    ///This class is not intended to be instaniated directly.	 To create an instance of the <see cref="Project"></see> class the <see cref="BizManager.NewProject"></see> method should be used.
    ///</remarks>
    ///<seealso cref="Project"></seealso>
    public abstract class ProjectOrmTemplate : Business
    {

        /// <summary>
        /// Internal constructor used to create an object of this class from an existing DataRow.	 
        /// This method should not be used to create a new object directly 
        /// (ie, new Project()).	 To create an instance of the 
        /// <see cref="Project"/> class the <see cref="BizManager.NewProject()"/> 
        /// method should be used.  This ensures that the DataRow is constructed and 
        /// that the proper table schema is applied to the underlying DataRow.
        /// </summary>
        internal ProjectOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) 
        {
            // The row is shared by reference. Property writes change the DataSet row directly.
            this.row = ROW;
        }

        ///<summary>
        ///Gets or sets property values by index to accomodate generic data
        ///binding. Generally, generated interfaces or concrete properties
        ///should be used to access and modify column values.
        ///</summary>
        ///<seealso cref="Project"/>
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
        ///<seealso cref="Project"/>
        public object this[string property]
        {
            get
            {
                // A property is tried first, then a parameterless Get method. An unresolved name
                // yields null.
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
                // A property without a setter falls back to a Set method lookup.
                PropertyInfo p = this.GetType().GetProperty(property);
                if (p != null && p.CanWrite)
                {
                    p.SetValue(this, value, null);
                }
                else
                {
                    // The Set method lookup uses the value's exact runtime type. A mismatch skips
                    // the write without any error.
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
            // Getters check this same state so that deleted rows are read from their Original
            // version.
            return (this.row.RowState == DataRowState.Deleted);
        }		
		



        ///<summary>
        ///Gets or sets the value of the <c>ProjectID</c> column.
        ///</summary>
        ///<remarks>
        ///This is a primary key column.
        ///Not Nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual int ProjectID
        {			
            // Reading the current version of a Deleted row throws, so the key comes from the
            // Original version instead.
            get { return (this.row.RowState != DataRowState.Deleted) ? (int)row["ProjectID"] : (int)this.row["ProjectID", DataRowVersion.Original]; }
            set { row["ProjectID"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Uid</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual SqlInt32 Uid
        {			
            // Uid is the child-side column of the "UidProject" relation used by ProjectGrouping
            // below. Setting it directly changes which grouping this project belongs to.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Uid")) ? new SqlInt32((int) row["Uid"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["Uid"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["Uid", DataRowVersion.Original]) : SqlInt32.Null; }
            set { if (value.IsNull) row["Uid"] = System.DBNull.Value; else row["Uid"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>ProjectName</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual string ProjectName
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("ProjectName")) ? (string)row["ProjectName"] : null : (!this.row.IsNull(this.row.Table.Columns["ProjectName"], DataRowVersion.Original)) ? (string)this.row["ProjectName", DataRowVersion.Original] : null; }
            set { row["ProjectName"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Creator</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual string Creator
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Creator")) ? (string)row["Creator"] : null : (!this.row.IsNull(this.row.Table.Columns["Creator"], DataRowVersion.Original)) ? (string)this.row["Creator", DataRowVersion.Original] : null; }
            set { row["Creator"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>CreationDateTime</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual SqlDateTime CreationDateTime
        {			
            // The DateTime must fall within the SqlDateTime range of 1753 to 9999, or the wrap
            // throws on read.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("CreationDateTime")) ? new SqlDateTime((DateTime) row["CreationDateTime"]) : SqlDateTime.Null : (!this.row.IsNull(this.row.Table.Columns["CreationDateTime"], DataRowVersion.Original)) ? new SqlDateTime((DateTime) this.row["CreationDateTime", DataRowVersion.Original]) : SqlDateTime.Null; }
            set { if (value.IsNull) row["CreationDateTime"] = System.DBNull.Value; else row["CreationDateTime"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>CompletionDateTime</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual SqlDateTime CompletionDateTime
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("CompletionDateTime")) ? new SqlDateTime((DateTime) row["CompletionDateTime"]) : SqlDateTime.Null : (!this.row.IsNull(this.row.Table.Columns["CompletionDateTime"], DataRowVersion.Original)) ? new SqlDateTime((DateTime) this.row["CompletionDateTime", DataRowVersion.Original]) : SqlDateTime.Null; }
            set { if (value.IsNull) row["CompletionDateTime"] = System.DBNull.Value; else row["CompletionDateTime"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>LastMaintUser</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual string LastMaintUser
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("LastMaintUser")) ? (string)row["LastMaintUser"] : null : (!this.row.IsNull(this.row.Table.Columns["LastMaintUser"], DataRowVersion.Original)) ? (string)this.row["LastMaintUser", DataRowVersion.Original] : null; }
            set { row["LastMaintUser"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>LastMaintDate</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual SqlDateTime LastMaintDate
        {			
            // The same range rule applies as for CreationDateTime. DBNull maps to
            // SqlDateTime.Null.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("LastMaintDate")) ? new SqlDateTime((DateTime) row["LastMaintDate"]) : SqlDateTime.Null : (!this.row.IsNull(this.row.Table.Columns["LastMaintDate"], DataRowVersion.Original)) ? new SqlDateTime((DateTime) this.row["LastMaintDate", DataRowVersion.Original]) : SqlDateTime.Null; }
            set { if (value.IsNull) row["LastMaintDate"] = System.DBNull.Value; else row["LastMaintDate"] = value.Value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Status</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual string Status
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Status")) ? (string)row["Status"] : null : (!this.row.IsNull(this.row.Table.Columns["Status"], DataRowVersion.Original)) ? (string)this.row["Status", DataRowVersion.Original] : null; }
            set { row["Status"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Notes</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual string Notes
        {			
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Notes")) ? (string)row["Notes"] : null : (!this.row.IsNull(this.row.Table.Columns["Notes"], DataRowVersion.Original)) ? (string)this.row["Notes", DataRowVersion.Original] : null; }
            set { row["Notes"] = value; }
        }        

        ///<summary>
        ///Gets or sets the value of the <c>Version</c> column.
        ///</summary>
        ///<remarks>
        ///This column is nullable.
        ///</remarks>
        ///<seealso cref="Project" />
        public virtual SqlInt32 Version
        {			
            // The cell is unboxed as int. DBNull and deleted rows are handled as for the other
            // nullable columns.
            get { return (this.row.RowState != DataRowState.Deleted) ? (!this.row.IsNull("Version")) ? new SqlInt32((int) row["Version"]) : SqlInt32.Null : (!this.row.IsNull(this.row.Table.Columns["Version"], DataRowVersion.Original)) ? new SqlInt32((int) this.row["Version", DataRowVersion.Original]) : SqlInt32.Null; }
            set { if (value.IsNull) row["Version"] = System.DBNull.Value; else row["Version"] = value.Value; }
        }        










		///<summary>This relation provides a link between this table and the ProjectGrouping table.</summary>		
		///<seealso cref="ProjectGrouping" />
		///<seealso cref="Project" />
        public virtual ProjectGrouping ProjectGrouping
		{
			get 
			{
				// No parent row, for example when Uid is DBNull or matches no grouping, gives null
				// rather than an exception.
				if ((this.row.GetParentRow(DataSet.Relations["UidProject"]) != null))
				{
					// A new wrapper is created on every read, so two reads return different
					// instances for the same grouping row.
					return new ProjectGrouping(DataContext, this.row.GetParentRow("UidProject"));
				}
				return null;
			}
			set 
			{
				if ((value == null))
				{
					// Clearing the parent sets this project's foreign-key columns for the relation
					// to DBNull.
					this.row.SetParentRow(null, DataSet.Relations["UidProject"]);
				}
				else
				{
					// Linking copies the grouping's key into this project's Uid column.
					this.row.SetParentRow(value.row, DataSet.Relations["UidProject"]);
				}
			}
        }
		#region child relative methods
    
        /// <summary>
        /// The sites cache is loaded lazily and then refilled in place, so held references stay
        /// current.
        /// </summary>
        private SiteCollection _Sites;

        internal void refreshSites()
        {			
			if ((this._Sites == null))
			{			  
				this._Sites = new SiteCollection();
			}
			((IList)this._Sites).Clear();
			// Children come from the "ProjectIDSite" relation, including unsaved sites already
			// linked.
			DataRow[] rows = row.GetChildRows("ProjectIDSite");
			Site newSite;
			foreach (DataRow row in rows)
			{
				// Each refresh creates new Site wrappers, so earlier instances are not the ones in
				// the list.
				newSite = new Site(this.DataContext, row);
				this._Sites.Add(newSite);
			}	

			// Parent is set after the list is filled, so the collection refers back to this
			// project.
			_Sites.Parent = this;
        }

	    ///<summary>
        ///Gets the <see cref="SiteCollection"></see> related to this <see cref="Project"></see> object.
        ///</summary>
        ///<seealso cref="SiteCollection" />
        ///<seealso cref="Site" />
		public virtual SiteCollection Sites
		{			
			get
			{ 
				// The first access loads the sites. Later accesses reuse the cache.
				if ((this._Sites == null))
				{
					refreshSites();
				}
				return (this._Sites);
			}
		}			
		
        ///<summary>
        ///Associates a <see cref="Site"></see> object to the current <see cref="Project"></see>.
        ///</summary>
        ///<remarks>
		///The child <see cref="Site"></see> will now have as its parent the current <see cref="Project"></see>.
        ///</remarks>
        ///<seealso cref="Site" />
        ///<seealso cref="SiteCollection" />
		///<seealso cref="Project" />
		public virtual int AddSite(Site newSite) 
        {
			// The cache is loaded before linking. Otherwise the new site would be listed twice.
			if ((this._Sites == null))
			{
				refreshSites();
			}
			// A site already under this project is left alone. Its cached index is returned, which
			// is -1 if the instance is not in the list.
			if ((newSite.row.GetParentRow(DataSet.Relations["ProjectIDSite"]) == row)) {
				return this._Sites.IndexOf(newSite);
			}
			// Linking writes this project's ProjectID into the site's foreign-key columns.
			newSite.row.SetParentRow(row, DataSet.Relations["ProjectIDSite"]);
			int newIndex = this._Sites.Add(newSite);
			return newIndex;
        }

        ///<summary>
        ///Warning! Calling this method will prevent the object from being Garbage Collected.
        ///</summary>
        ///<remarks>
		///Creates a new instance of the <see cref="Site"></see> class and
		///associates it to the current <see cref="Project"></see> object.
        ///</remarks>
        ///<seealso cref="Site" />
        ///<seealso cref="SiteCollection" />
		///<seealso cref="Project" />
		public virtual Site NewSite()
        {			
			// The cache is loaded before the new row exists, so AddSite adds the row to the list
			// exactly once.
			if ((this._Sites == null))
			{
				refreshSites();
			}
			Site newSite = new Site(this.DataContext, this.DataSet.Tables["Site"].NewRow());
			// The row is added to the Site table before it is linked, so it is saved as a new
			// record.
			this.DataSet.Tables["Site"].Rows.Add(newSite.row);
			this.AddSite(newSite);
			return (newSite);
        }
        #endregion
    }
}
