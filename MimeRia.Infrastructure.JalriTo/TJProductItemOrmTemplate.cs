/*
 * Wraps one TJProductItem DataRow, held in the inherited row field, and exposes its columns as
 * typed properties, its three parent rows as wrapper objects and its CutPattern child rows as a
 * cached collection. Every read checks the row state first, because a deleted row keeps only its
 * Original version, so getters fall back to that version instead of throwing. Parent links and
 * child membership go through DataSet relations looked up by name, so those names must match the
 * relations defined on the DataSet. The CutPatterns collection is built lazily from the child rows
 * and is rebuilt only by refreshCutPatterns.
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
	///  Template abstract class providing properties, parent objects and child collections for business TJProductItem.
	/// </summary>
	[Serializable()]
	public abstract class TJProductItemOrmTemplate: Business
	{
		/// <summary>
		/// Cache of wrappers for the child rows under the ProductItemIDCutPattern relation. Null
		/// means it has not been built yet. It stays as built when child rows are relinked through
		/// other objects, until refreshCutPatterns runs.
		/// </summary>
		private CutPatternCollection _CutPatterns;



		#region Constructors


		/// <summary>
		/// The row is stored without checks. Every property below indexes it by column name, so it
		/// must come from a table with the TJProductItem columns and belong to the DataSet whose
		/// relations the parent and child members look up.
		/// </summary>
		internal TJProductItemOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) { row = ROW; } 

		#endregion  //Constructors

		#region "Indexers"

		/// <summary>
		/// Positional access to raw column values, mapping DBNull to null on read and null to
		/// DBNull on write. Unlike the typed properties, it does not switch to the Original version
		/// for deleted rows.
		/// </summary>
		public object this[int index]
		{ get { if (row.IsNull(index)) return null; else return row[index];}
				set { if (value == null) row[index] = DBNull.Value; else row[index] = value;}}
		
		
		/// <summary>
		/// Looks members up by name at run time.
		/// </summary>
		public object this[string property]
		{      
			get
			{   
				// A readable public property wins. Otherwise a parameterless method named Get plus
				// the name is called, and otherwise null is returned, so this["Location"] reads
				// the Location property and an unknown name gives null rather than an error.
				PropertyInfo NetProp = this.GetType().GetProperty(property);
				if (NetProp != null && NetProp.CanRead) return NetProp.GetValue(this, null);
				
				MethodInfo NetMethod = this.GetType().GetMethod("Get" + property, new System.Type[] {});
				if (NetMethod != null) return NetMethod.Invoke(this, null);
				
				return null ;
			}
			
			set
			{
				// A writable property wins. Otherwise the Set-prefixed method is searched using
				// the runtime type of value as its parameter type, and when neither is found the
				// write does nothing.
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
		/// Reports only the Deleted state. In ADO.NET a row that was added and then deleted before
		/// AcceptChanges becomes Detached instead, so this returns false for it.
		/// </summary>
		public virtual bool IsDeleted()
		{ return (row.RowState == DataRowState.Deleted); }
		

		#endregion  //Delete

		#region Properties

		// Properties

		// ProductItemID

		public virtual int ProductItemID 
		{ 
			// The key is read as a plain int with no null check, so the column must hold a boxed
			// int. The property has no setter.
			get{ if( row.RowState != DataRowState.Deleted ){ return (int)row["ProductItemID"];}
				 else{ return (int)row["ProductItemID", DataRowVersion.Original];}}
		}//ProductItemID
		
		// ProductID

		public virtual SqlInt32 ProductID 
		{ 
			// Pattern shared by every nullable value property. On a live row the current value is
			// read, on a deleted row the Original version, and DBNull maps to SqlInt32.Null. The
			// unboxing cast needs the column to hold exactly an int.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("ProductID") ) return SqlInt32.Null; else return new SqlInt32((int)row["ProductID"]);}
				 else{ if( row.IsNull(row.Table.Columns["ProductID"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["ProductID", DataRowVersion.Original]);}}
			 // SqlInt32.Null is stored as DBNull and any other value as a plain int, so writing
			 // Null reads back as SqlInt32.Null.
			 set{ if(value.IsNull) row["ProductID"] = DBNull.Value; else row["ProductID"] = value.Value;}
		}//ProductID
		
		// IsSelected

		public virtual SqlBoolean IsSelected 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("IsSelected") ) return SqlBoolean.Null; else return new SqlBoolean((bool)row["IsSelected"]);}
				 else{ if( row.IsNull(row.Table.Columns["IsSelected"], DataRowVersion.Original) ) return SqlBoolean.Null; else return new SqlBoolean((bool)row["IsSelected", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["IsSelected"] = DBNull.Value; else row["IsSelected"] = value.Value;}
		}//IsSelected
		
		// InStock

		public virtual SqlInt32 InStock 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("InStock") ) return SqlInt32.Null; else return new SqlInt32((int)row["InStock"]);}
				 else{ if( row.IsNull(row.Table.Columns["InStock"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["InStock", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["InStock"] = DBNull.Value; else row["InStock"] = value.Value;}
		}//InStock
		
		// Allocated

		public virtual SqlInt32 Allocated 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Allocated") ) return SqlInt32.Null; else return new SqlInt32((int)row["Allocated"]);}
				 else{ if( row.IsNull(row.Table.Columns["Allocated"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["Allocated", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["Allocated"] = DBNull.Value; else row["Allocated"] = value.Value;}
		}//Allocated
		
		// TargetLevel

		public virtual SqlInt32 TargetLevel 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("TargetLevel") ) return SqlInt32.Null; else return new SqlInt32((int)row["TargetLevel"]);}
				 else{ if( row.IsNull(row.Table.Columns["TargetLevel"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["TargetLevel", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["TargetLevel"] = DBNull.Value; else row["TargetLevel"] = value.Value;}
		}//TargetLevel
		
		// OrderTo

		public virtual SqlInt32 OrderTo 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("OrderTo") ) return SqlInt32.Null; else return new SqlInt32((int)row["OrderTo"]);}
				 else{ if( row.IsNull(row.Table.Columns["OrderTo"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["OrderTo", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["OrderTo"] = DBNull.Value; else row["OrderTo"] = value.Value;}
		}//OrderTo
		
		// Length

		public virtual SqlDecimal Length 
		{ 
			// The cast needs the stored value to be a boxed decimal; any other numeric type would
			// make the unboxing throw.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Length") ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["Length"]);}
				 else{ if( row.IsNull(row.Table.Columns["Length"], DataRowVersion.Original) ) return SqlDecimal.Null; else return new SqlDecimal((decimal)row["Length", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["Length"] = DBNull.Value; else row["Length"] = value.Value;}
		}//Length
		
		// UnitOfMeasureID

		public virtual string UnitOfMeasureID 
		{ 
			// String columns map DBNull to null and are cast directly, with no Sql wrapper type.
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("UnitOfMeasureID") ) return null; else return (string)row["UnitOfMeasureID"];}
				 else{ if( row.IsNull(row.Table.Columns["UnitOfMeasureID"], DataRowVersion.Original) ) return null; else return (string)row["UnitOfMeasureID", DataRowVersion.Original];}}
			 // The value is assigned as given, without the explicit null-to-DBNull branch that the
			 // value-type setters use.
			 set{ row["UnitOfMeasureID"] = value;}
		}//UnitOfMeasureID
		
		// PrecisionID

		public virtual string PrecisionID 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("PrecisionID") ) return null; else return (string)row["PrecisionID"];}
				 else{ if( row.IsNull(row.Table.Columns["PrecisionID"], DataRowVersion.Original) ) return null; else return (string)row["PrecisionID", DataRowVersion.Original];}}
			 set{ row["PrecisionID"] = value;}
		}//PrecisionID
		
		// Location

		public virtual string Location 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Location") ) return null; else return (string)row["Location"];}
				 else{ if( row.IsNull(row.Table.Columns["Location"], DataRowVersion.Original) ) return null; else return (string)row["Location", DataRowVersion.Original];}}
			 set{ row["Location"] = value;}
		}//Location
		
		// Version

		public virtual SqlInt32 Version 
		{ 
			get{ if( row.RowState != DataRowState.Deleted ){ if( row.IsNull("Version") ) return SqlInt32.Null; else return new SqlInt32((int)row["Version"]);}
				 else{ if( row.IsNull(row.Table.Columns["Version"], DataRowVersion.Original) ) return SqlInt32.Null; else return new SqlInt32((int)row["Version", DataRowVersion.Original]);}}
			 set{ if(value.IsNull) row["Version"] = DBNull.Value; else row["Version"] = value.Value;}
		}//Version

		#endregion // Properties


		#region Parent Objects

		// Precision

		public virtual MimeRia.Infrastructure.JalriTo.Precision Precision
		{ 
			// Each read wraps the parent row in a new Precision object, so two reads give
			// different objects over the same row. Null means the relation finds no parent for
			// this row's key. The parent lookup runs twice, once by relation object and once by
			// relation name.
			get{	if( row.GetParentRow(DataSet.Relations["PrecisionIDTJProductItem"]) != null)
						return new MimeRia.Infrastructure.JalriTo.Precision(DataContext, row.GetParentRow("PrecisionIDTJProductItem"));
					else return null;
			}
			// SetParentRow with null clears this row's link columns. With a wrapper, it copies
			// that parent's key into them, so the parent row must belong to this relation's parent
			// table.
			set{	if( value == null ) row.SetParentRow(null, DataSet.Relations["PrecisionIDTJProductItem"]);
					else row.SetParentRow(value.row, DataSet.Relations["PrecisionIDTJProductItem"]);
			}
		}//Precision

		// TJProduct

		public virtual MimeRia.Infrastructure.JalriTo.TJProduct TJProduct
		{ 
			// This item appears in the product's TJProductItems collection only if that cache was
			// built after the link existed or the item went through AddTJProductItem. Setting the
			// link here does not touch that cache.
			get{	if( row.GetParentRow(DataSet.Relations["ProductIDTJProductItem"]) != null)
						return new MimeRia.Infrastructure.JalriTo.TJProduct(DataContext, row.GetParentRow("ProductIDTJProductItem"));
					else return null;
			}
			set{	if( value == null ) row.SetParentRow(null, DataSet.Relations["ProductIDTJProductItem"]);
					else row.SetParentRow(value.row, DataSet.Relations["ProductIDTJProductItem"]);
			}
		}//TJProduct

		// UnitOfMeasure

		public virtual MimeRia.Infrastructure.JalriTo.UnitOfMeasure UnitOfMeasure
		{ 
			get{	if( row.GetParentRow(DataSet.Relations["UnitOfMeasureIDTJProductItem"]) != null)
						return new MimeRia.Infrastructure.JalriTo.UnitOfMeasure(DataContext, row.GetParentRow("UnitOfMeasureIDTJProductItem"));
					else return null;
			}
			set{	if( value == null ) row.SetParentRow(null, DataSet.Relations["UnitOfMeasureIDTJProductItem"]);
					else row.SetParentRow(value.row, DataSet.Relations["UnitOfMeasureIDTJProductItem"]);
			}
		}//UnitOfMeasure

		#endregion


		
		#region CutPatterns

		// Child collection of CutPattern

		internal void refreshCutPatterns()
		{
			// The existing collection object is reused when rebuilding, so references handed out
			// earlier by CutPatterns see the new contents.
			if( _CutPatterns == null ) _CutPatterns = new CutPatternCollection();
			else ((IList)_CutPatterns).Clear();
			
			DataRow[] rows = row.GetChildRows("ProductItemIDCutPattern");
			// One fresh CutPattern wrapper is built per linked child row, in the order
			// GetChildRows returns them, and every child shares this object's DataContext.
			foreach(DataRow r in rows){  CutPattern child = new CutPattern(DataContext, r); _CutPatterns.Add(child);}
			_CutPatterns.Parent = this;
				
		}//refreshCutPatterns()
		

		/// <summary>
		/// The first read builds the cache; later reads return the same collection without
		/// re-reading the rows.
		/// </summary>
		public virtual CutPatternCollection CutPatterns
		{ get{ if (_CutPatterns == null) refreshCutPatterns(); return _CutPatterns;} }
	
		// Add CutPattern
		
		public virtual int AddCutPattern(CutPattern newCutPattern)
		{
			// The cache must exist before relinking. If it were built after SetParentRow,
			// GetChildRows would already include the new row and the Add below would list it a
			// second time.
			if ( _CutPatterns == null) refreshCutPatterns();
			
			// A child already linked to this row is not added again. The returned index comes from
			// IndexOf on the cache and so depends on how the collection matches wrappers.
			if ( newCutPattern.row.GetParentRow(DataSet.Relations["ProductItemIDCutPattern"]) == row)
				return _CutPatterns.IndexOf(newCutPattern);

			// Rewrites the child's link columns to point at this row. The collection of a previous
			// parent, if already built, still holds the child.
			newCutPattern.row.SetParentRow(row, DataSet.Relations["ProductItemIDCutPattern"]);
				
			// Returns whatever the collection's Add returns.
			int count =  _CutPatterns.Add(newCutPattern);
			return count;

		}//AddCutPattern(CutPattern newCutPattern)
		

		public virtual CutPattern NewCutPattern()
		{	
			if ( _CutPatterns == null) refreshCutPatterns();
			
			// NewRow gives a detached row with the CutPattern table's schema and defaults. It is
			// attached to the table before being linked, so it enters the table as a new row.
			CutPattern newCutPattern = new CutPattern(DataContext, DataSet.Tables["CutPattern"].NewRow());
			DataSet.Tables["CutPattern"].Rows.Add(newCutPattern.row);
			// The cache was built above while the new row was still unlinked, so AddCutPattern
			// takes the relink path and appends it exactly once.
			AddCutPattern(newCutPattern);
			return newCutPattern;
		}

		#endregion

	}//class TJProductItemOrmTemplate
}//namespace
