/*
 * Wraps one TJProduct DataRow and exposes its columns as typed properties, its grouping and
 * root-product parents as wrapper objects, and four child sets as lazily built caches: drop
 * stagings, consider lists, child products and product items. Reads check the row state and use
 * the Original version for deleted rows. Each child set follows one cycle: a refresh method builds
 * or rebuilds the cache from GetChildRows, the collection property builds it on first use, and the
 * Add and New methods relink child rows and append them. The RootProductIDTJProduct relation is
 * used upward by ParentRelationTJProduct and downward by ChildRelationTJProducts, both within the
 * TJProduct table.
 */
using MimeRia;
using MimeRia.Infrastructure;
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Collections;
	using System.Data;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;
	using System.Reflection;
	using OrmLib;

	/// <summary>
	///  Template abstract class providing properties, parent objects and child collections for business TJProduct.
	/// </summary>
	[Serializable()]
	public abstract class TJProductOrmTemplate: Business
	{
		/// <summary>
		/// Each of these four caches is null until first use, and each is built independently.
		/// Relinking a child through its own parent property, or through another product's Add
		/// method, does not update a cache already built here.
		/// </summary>
		private DropStagingCollection _DropStagings;
		private ProductConsiderListCollection _ProductConsiderLists;
		private TJProductCollection _ChildRelationTJProducts;
		private TJProductItemCollection _TJProductItems;



		#region Constructors


		/// <summary>
		/// The row is kept as given; every member below reads it by column name or through named
		/// DataSet relations.
		/// </summary>
		internal TJProductOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) { row = ROW; } 

		#endregion  //Constructors

		#region "Indexers"

		/// <summary>
		/// Reads return null instead of DBNull and writes turn null into DBNull. This path never
		/// consults the Original version, even for a deleted row.
		/// </summary>
		public object this[int index]
		{ get { if (row.IsNull(index)) return null; else return row[index];}
				set { if (value == null) row[index] = DBNull.Value; else row[index] = value;}}
		
		
		public object this[string property]
		{      
			get
			{   
				// Resolution order is a readable property, then a parameterless Get-prefixed
				// method, then null.
				PropertyInfo NetProp = this.GetType().GetProperty(property);
				if (NetProp != null && NetProp.CanRead) return NetProp.GetValue(this, null);
				
				MethodInfo NetMethod = this.GetType().GetMethod("Get" + property, new System.Type[] {});
				if (NetMethod != null) return NetMethod.Invoke(this, null);
				
				return null ;
			}
			
			set
			{
				// A writable property is tried first. The fallback Set-prefixed method is found by
				// the runtime type of value, and if nothing matches the assignment is ignored.
				PropertyInfo NetProp = this.GetType().GetProperty(property);
				if(NetProp != null && NetProp.CanWrite) NetProp.SetValue(this, value, null);
				else{ 
						MethodInfo NetMethod = this.GetType().GetMethod("Set" + property, new System.Type[] {value.GetType()});
						if(NetMethod != null) NetMethod.Invoke(this, new object[] {value});
					}
			}
		}
		#endregion  //Indexers

		#region Delete

		/// <summary>
		/// True only while the row is in the Deleted state; after AcceptChanges or for a deleted
		/// new row it is false.
		/// </summary>
		public virtual bool IsDeleted()
		{ return (row.RowState == DataRowState.Deleted); }
		

		#endregion  //Delete

		#region Properties

		// Properties

		// ProductID

		public virtual int ProductID 
		{ 
			// Read with no null check, so the column must hold a boxed int. On a deleted row the
			// Original version is returned, and the setter writes the int directly.
			get{ if( row.RowState != DataRowState.Deleted ){ return (int)row["ProductID"];}
				 else{ return (int)row["ProductID", DataRowVersion.Original];}}
			 set{ row["ProductID"] = value;}
		}//ProductID
		
		// RootProductID

		public virtual SqlInt32 RootProductID 
		{ 
			// Same nullable pattern as the other value columns: DBNull becomes SqlInt32.Null, and
			// on a deleted row the Original version is read.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("RootProductID") ) return SqlInt32.Null; else return new SqlInt32((int)row["RootProductID"]);}
				 else{ if( row.IsNull(row.Table.Columns["RootProductID"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["RootProductID", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["RootProductID"] = DBNull.Value; else row["RootProductID"] = value.Value;}
		}//RootProductID
		
		// ProductLabel

		public virtual string ProductLabel 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductLabel") ) return null; else return (string)row["ProductLabel"];}
				 else{ if( row.IsNull(row.Table.Columns["ProductLabel"], DataRowVersion.Original) ) return null; else return (string)row["ProductLabel", DataRowVersion.Original];}}
			 set{ row["ProductLabel"] = value;}
		}//ProductLabel
		
		// Series

		public virtual string Series 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Series") ) return null; else return (string)row["Series"];}
				 else{ if( row.IsNull(row.Table.Columns["Series"], DataRowVersion.Original) ) return null; else return (string)row["Series", DataRowVersion.Original];}}
			 set{ row["Series"] = value;}
		}//Series
		
		// ProductSKU

		public virtual string ProductSKU 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductSKU") ) return null; else return (string)row["ProductSKU"];}
				 else{ if( row.IsNull(row.Table.Columns["ProductSKU"], DataRowVersion.Original) ) return null; else return (string)row["ProductSKU", DataRowVersion.Original];}}
			 set{ row["ProductSKU"] = value;}
		}//ProductSKU
		
		// ProductGroupingID

		public virtual SqlInt32 ProductGroupingID 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductGroupingID") ) return SqlInt32.Null; else return new SqlInt32((int)row["ProductGroupingID"]);}
				 else{ if( row.IsNull(row.Table.Columns["ProductGroupingID"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["ProductGroupingID", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["ProductGroupingID"] = DBNull.Value; else row["ProductGroupingID"] = value.Value;}
		}//ProductGroupingID
		
		// ProductWeight

		public virtual SqlDecimal ProductWeight 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductWeight") ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["ProductWeight"]);}
				 else{ if( row.IsNull(row.Table.Columns["ProductWeight"], DataRowVersion.Original) ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["ProductWeight", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["ProductWeight"] = DBNull.Value; else row["ProductWeight"] = value.Value;}
		}//ProductWeight
		
		// ProductDepth

		public virtual SqlDecimal ProductDepth 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductDepth") ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["ProductDepth"]);}
				 else{ if( row.IsNull(row.Table.Columns["ProductDepth"], DataRowVersion.Original) ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["ProductDepth", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["ProductDepth"] = DBNull.Value; else row["ProductDepth"] = value.Value;}
		}//ProductDepth
		
		// ProductStatusID

		public virtual SqlByte ProductStatusID 
		{ 
			// Unboxing to byte requires the column to hold a byte; an int stored there would make
			// the cast throw.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductStatusID") ) return SqlByte.Null; else return new SqlByte((byte)row["ProductStatusID"]);}
				 else{ if( row.IsNull(row.Table.Columns["ProductStatusID"], DataRowVersion.Original) ) return SqlByte.Null; else return new SqlByte((byte)row["ProductStatusID", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["ProductStatusID"] = DBNull.Value; else row["ProductStatusID"] = value.Value;}
		}//ProductStatusID
		
		// LastMaintUser

		public virtual string LastMaintUser 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("LastMaintUser") ) return null; else return (string)row["LastMaintUser"];}
				 else{ if( row.IsNull(row.Table.Columns["LastMaintUser"], DataRowVersion.Original) ) return null; else return (string)row["LastMaintUser", DataRowVersion.Original];}}
			 set{ row["LastMaintUser"] = value;}
		}//LastMaintUser
		
		// LastMaintDateTime

		public virtual SqlDateTime LastMaintDateTime 
		{ 
			// SqlDateTime covers a narrower range than DateTime, so a stored DateTime outside that
			// range makes the SqlDateTime constructor throw.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("LastMaintDateTime") ) return SqlDateTime.Null; else return new SqlDateTime((DateTime)row["LastMaintDateTime"]);}
				 else{ if( row.IsNull(row.Table.Columns["LastMaintDateTime"], DataRowVersion.Original) ) return SqlDateTime.Null; else return new SqlDateTime((DateTime)row["LastMaintDateTime", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["LastMaintDateTime"] = DBNull.Value; else row["LastMaintDateTime"] = value.Value;}
		}//LastMaintDateTime
		
		// Width

		public virtual SqlDecimal Width 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Width") ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["Width"]);}
				 else{ if( row.IsNull(row.Table.Columns["Width"], DataRowVersion.Original) ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["Width", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["Width"] = DBNull.Value; else row["Width"] = value.Value;}
		}//Width

		#endregion // Properties


		#region Parent Objects

		// ProductGrouping

		public virtual MimeRia.Infrastructure.JalriTo.ProductGrouping ProductGrouping
		{ 
			// Each read builds a new ProductGrouping wrapper, or returns null when the relation
			// finds no grouping row for this product.
			get{	if( row.GetParentRow(DataSet.Relations["ProductGroupingIDTJProduct"]) != null)
						return new MimeRia.Infrastructure.JalriTo.ProductGrouping(DataContext, row.GetParentRow("ProductGroupingIDTJProduct"));
					else return null;
			}
			// Null clears the link columns through the relation. A wrapper's row must belong to
			// the relation's parent table.
			set{	if( value == null ) row.SetParentRow(null, DataSet.Relations["ProductGroupingIDTJProduct"]);
					else row.SetParentRow(value.row, DataSet.Relations["ProductGroupingIDTJProduct"]);
			}
		}//ProductGrouping

		// ParentRelationTJProduct

		public virtual MimeRia.Infrastructure.JalriTo.TJProduct ParentRelationTJProduct
		{ 
			// The parent is another row of the same TJProduct table, wrapped in a new TJProduct on
			// each read. A product with no row linked by this relation gets null.
			get{	if( row.GetParentRow(DataSet.Relations["RootProductIDTJProduct"]) != null)
						return new MimeRia.Infrastructure.JalriTo.TJProduct(DataContext, row.GetParentRow("RootProductIDTJProduct"));
					else return null;
			}
			// Linking this row under another product does not add it to that product's
			// ChildRelationTJProducts cache if that cache is already built;
			// refreshChildRelationTJProducts picks it up.
			set{	if( value == null ) row.SetParentRow(null, DataSet.Relations["RootProductIDTJProduct"]);
					else row.SetParentRow(value.row, DataSet.Relations["RootProductIDTJProduct"]);
			}
		}//ParentRelationTJProduct

		#endregion


		
		#region DropStagings

		// Child collection of DropStaging

		internal void refreshDropStagings()
		{
			// Clearing through IList keeps the same collection object, so earlier references to
			// DropStagings see the rebuilt contents.
			if( _DropStagings == null ) _DropStagings = new DropStagingCollection();
			else ((IList)_DropStagings).Clear();
			
			DataRow[] rows = row.GetChildRows("ProductIDDropStaging");
			// Each linked row gets a new DropStaging wrapper sharing this DataContext; an empty
			// result leaves the collection empty but not null.
			foreach(DataRow r in rows){  DropStaging child = new DropStaging(DataContext, r); _DropStagings.Add(child);}
			_DropStagings.Parent = this;
				
		}//refreshDropStagings()
		

		/// <summary>
		/// Built on first read; later changes to the child rows show here only through the Add and
		/// New methods or a refresh.
		/// </summary>
		public virtual DropStagingCollection DropStagings
		{ get{ if (_DropStagings == null) refreshDropStagings(); return _DropStagings;} }
	
		// Add DropStaging
		
		public virtual int AddDropStaging(DropStaging newDropStaging)
		{
			// Building the cache before SetParentRow keeps the row being added out of the
			// snapshot, so it is appended once, not twice.
			if ( _DropStagings == null) refreshDropStagings();
			
			// Re-adding a child already linked to this row returns its position from IndexOf
			// instead of appending a duplicate.
			if ( newDropStaging.row.GetParentRow(DataSet.Relations["ProductIDDropStaging"]) == row)
				return _DropStagings.IndexOf(newDropStaging);

			// Moves the child under this product by rewriting its link columns; the old parent's
			// cache, if built, still lists it.
			newDropStaging.row.SetParentRow(row, DataSet.Relations["ProductIDDropStaging"]);
				
			int count =  _DropStagings.Add(newDropStaging);
			return count;

		}//AddDropStaging(DropStaging newDropStaging)
		

		/// <summary>
		/// Creates, attaches and links a new child in that order.
		/// </summary>
		public virtual DropStaging NewDropStaging()
		{	
			if ( _DropStagings == null) refreshDropStagings();
			
			// The detached row is attached to the DropStaging table before linking, so the
			// relation relinks a row that is already in the table.
			DropStaging newDropStaging = new DropStaging(DataContext, DataSet.Tables["DropStaging"].NewRow());
			DataSet.Tables["DropStaging"].Rows.Add(newDropStaging.row);
			AddDropStaging(newDropStaging);
			return newDropStaging;
		}

		
		#endregion


		
		#region ProductConsiderLists

		// Child collection of ProductConsiderList

		internal void refreshProductConsiderLists()
		{
			// Reuses the collection object so outstanding references stay current after a rebuild.
			if( _ProductConsiderLists == null ) _ProductConsiderLists = new ProductConsiderListCollection();
			else ((IList)_ProductConsiderLists).Clear();
			
			DataRow[] rows = row.GetChildRows("ProductIDProductConsiderList");
			// Wrappers are rebuilt from the rows linked through ProductIDProductConsiderList, one
			// per row, in GetChildRows order.
			foreach(DataRow r in rows){  ProductConsiderList child = new ProductConsiderList(DataContext, r); _ProductConsiderLists.Add(child);}
			_ProductConsiderLists.Parent = this;
				
		}//refreshProductConsiderLists()
		

		public virtual ProductConsiderListCollection ProductConsiderLists
		{ get{ if (_ProductConsiderLists == null) refreshProductConsiderLists(); return _ProductConsiderLists;} }
	
		// Add ProductConsiderList
		
		public virtual int AddProductConsiderList(ProductConsiderList newProductConsiderList)
		{
			if ( _ProductConsiderLists == null) refreshProductConsiderLists();
			
			// Returns the existing index for a child already linked here rather than appending it
			// again.
			if ( newProductConsiderList.row.GetParentRow(DataSet.Relations["ProductIDProductConsiderList"]) == row)
				return _ProductConsiderLists.IndexOf(newProductConsiderList);

			// The previous parent's cache, if built, is not updated when the child moves here.
			newProductConsiderList.row.SetParentRow(row, DataSet.Relations["ProductIDProductConsiderList"]);
				
			int count =  _ProductConsiderLists.Add(newProductConsiderList);
			return count;

		}//AddProductConsiderList(ProductConsiderList newProductConsiderList)
		

		public virtual ProductConsiderList NewProductConsiderList()
		{	
			if ( _ProductConsiderLists == null) refreshProductConsiderLists();
			
			// A new ProductConsiderList row is taken from its own table and added to it before
			// being linked to this product.
			ProductConsiderList newProductConsiderList = new ProductConsiderList(DataContext, DataSet.Tables["ProductConsiderList"].NewRow());
			DataSet.Tables["ProductConsiderList"].Rows.Add(newProductConsiderList.row);
			AddProductConsiderList(newProductConsiderList);
			return newProductConsiderList;
		}

		
		#endregion


		
		#region ChildRelationTJProducts

		// Child collection of TJProduct

		internal void refreshChildRelationTJProducts()
		{
			// Rebuilds the downward side of the self-relation, reusing the same collection object.
			if( _ChildRelationTJProducts == null ) _ChildRelationTJProducts = new TJProductCollection();
			else ((IList)_ChildRelationTJProducts).Clear();
			
			// Rows of the TJProduct table whose link under this relation points at this product
			// become the children.
			DataRow[] rows = row.GetChildRows("RootProductIDTJProduct");
			foreach(DataRow r in rows){  TJProduct child = new TJProduct(DataContext, r); _ChildRelationTJProducts.Add(child);}
			_ChildRelationTJProducts.Parent = this;
				
		}//refreshChildRelationTJProducts()
		

		public virtual TJProductCollection ChildRelationTJProducts
		{ get{ if (_ChildRelationTJProducts == null) refreshChildRelationTJProducts(); return _ChildRelationTJProducts;} }
	
		// Add TJProduct
		
		public virtual int AddChildRelationTJProduct(TJProduct newChildRelationTJProduct)
		{
			if ( _ChildRelationTJProducts == null) refreshChildRelationTJProducts();
			
			// Uses the same relation as ParentRelationTJProduct, so linking here is the same
			// change as setting the child's ParentRelationTJProduct to this product, except that
			// this cache is also updated.
			if ( newChildRelationTJProduct.row.GetParentRow(DataSet.Relations["RootProductIDTJProduct"]) == row)
				return _ChildRelationTJProducts.IndexOf(newChildRelationTJProduct);

			newChildRelationTJProduct.row.SetParentRow(row, DataSet.Relations["RootProductIDTJProduct"]);
				
			int count =  _ChildRelationTJProducts.Add(newChildRelationTJProduct);
			return count;

		}//AddChildRelationTJProduct(TJProduct newChildRelationTJProduct)
		

		public virtual TJProduct NewChildRelationTJProduct()
		{	
			if ( _ChildRelationTJProducts == null) refreshChildRelationTJProducts();
			
			// The new child row comes from the TJProduct table, the same table as this row, and is
			// attached before being linked under this product.
			TJProduct newChildRelationTJProduct = new TJProduct(DataContext, DataSet.Tables["TJProduct"].NewRow());
			DataSet.Tables["TJProduct"].Rows.Add(newChildRelationTJProduct.row);
			AddChildRelationTJProduct(newChildRelationTJProduct);
			return newChildRelationTJProduct;
		}

		
		#endregion


		
		#region TJProductItems

		// Child collection of TJProductItem

		internal void refreshTJProductItems()
		{
			// Rebuilds the item cache from the ProductIDTJProductItem child rows, one new
			// TJProductItem wrapper per row.
			if( _TJProductItems == null ) _TJProductItems = new TJProductItemCollection();
			else ((IList)_TJProductItems).Clear();
			
			DataRow[] rows = row.GetChildRows("ProductIDTJProductItem");
			foreach(DataRow r in rows){  TJProductItem child = new TJProductItem(DataContext, r); _TJProductItems.Add(child);}
			_TJProductItems.Parent = this;
				
		}//refreshTJProductItems()
		

		/// <summary>
		/// Built on first read, so items linked before then are included. Items linked later only
		/// through their own TJProduct setter are missing until refreshTJProductItems runs.
		/// </summary>
		public virtual TJProductItemCollection TJProductItems
		{ get{ if (_TJProductItems == null) refreshTJProductItems(); return _TJProductItems;} }
	
		// Add TJProductItem
		
		public virtual int AddTJProductItem(TJProductItem newTJProductItem)
		{
			if ( _TJProductItems == null) refreshTJProductItems();
			
			// An item already linked here is not appended again; its index comes from IndexOf on
			// the cache.
			if ( newTJProductItem.row.GetParentRow(DataSet.Relations["ProductIDTJProductItem"]) == row)
				return _TJProductItems.IndexOf(newTJProductItem);

			// Rewrites the item's link columns. Its previous product's TJProductItems cache, if
			// built, still holds it.
			newTJProductItem.row.SetParentRow(row, DataSet.Relations["ProductIDTJProductItem"]);
				
			int count =  _TJProductItems.Add(newTJProductItem);
			return count;

		}//AddTJProductItem(TJProductItem newTJProductItem)
		

		public virtual TJProductItem NewTJProductItem()
		{	
			if ( _TJProductItems == null) refreshTJProductItems();
			
			// Creates a detached TJProductItem row, attaches it to its table and then links it.
			// The cache was built above while the row was still unlinked, so it is appended
			// exactly once.
			TJProductItem newTJProductItem = new TJProductItem(DataContext, DataSet.Tables["TJProductItem"].NewRow());
			DataSet.Tables["TJProductItem"].Rows.Add(newTJProductItem.row);
			AddTJProductItem(newTJProductItem);
			return newTJProductItem;
		}

		#endregion

	}//class TJProductOrmTemplate
}//namespace
