/*
 * Wraps one DataRow of a cut-pattern table and exposes its columns as typed properties. Nullable
 * columns map between DBNull and the Null value of a System.Data.SqlTypes type. Deleted rows are
 * read through their Original version. Two indexers give untyped access by column ordinal or by
 * member name through reflection. The relation ProductItemIDCutPattern reaches the parent product
 * item. Child CutPiece rows are cached in a collection that is built lazily and kept in step by
 * AddCutPiece and NewCutPiece.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Reflection;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
   /// <summary>
   /// This business layer extends BusinessBase from OrmLib.Business
   /// </summary>
[Serializable]
	public abstract class CutPatternOrmTemplate : Business{

      /// <summary>
      /// Every accessor below reads the row field, so it is assigned here before the object is
      /// used. The constructor is internal, so callers outside the assembly cannot create instances
      /// directly.
      /// </summary>
      internal CutPatternOrmTemplate(DataManager dataContext, DataRow ROW):
         base(dataContext) {
         this.row = ROW;
      }

      /// <summary>
      /// This allow reads/writes into the underlying DataSet via table columns
      /// </summary>
      public object this[int index] {
         // Reads a cell by column ordinal and returns null instead of DBNull.Value, so callers
         // test for null only.
         get { 
            if (row.IsNull(index))
               return null;
            else
               return row[index]; 
         }
         // Mirrors the getter: null is stored as DBNull.Value, so writing back a value read
         // through this indexer restores the same cell.
         set {
            if (value == null)
               row[index] = DBNull.Value;
            else
               row[index] = value;
         }
      }

     /// <summary>
     /// Sets/Gets an object based on a property string
     /// </summary>
      public object this[string property] {
         // Lookup uses the runtime type, so members declared in subclasses count too. A public
         // readable property wins; otherwise a parameterless method named "Get" plus the name is
         // called. For example, this["ComboLength"] returns a boxed SqlDecimal, which is
         // SqlDecimal.Null rather than null when the cell is empty.
         get {
            // first try for an actual property
            PropertyInfo TargetProperty = GetType().GetProperty(property);
            if(null != TargetProperty && TargetProperty.CanRead)
               return TargetProperty.GetValue(this, null);
            // not a property; try for Get-type method
            MethodInfo TargetMethod = GetType().GetMethod("Get" + property, new Type[]{});
            if(null != TargetMethod)
               return TargetMethod.Invoke(this, null);
            // A null result can mean either that no member matched or that the member itself
            // returned null.
            return null;
         }
         // A writable property is set first; read-only ones such as CutPatternID fall through to a
         // search for a one-argument method named "Set" plus the name. When neither exists, the
         // assignment is ignored without error.
         set {
            // first try for an actual property
            PropertyInfo TargetProperty = GetType().GetProperty(property);
            if(null != TargetProperty && TargetProperty.CanWrite){
               TargetProperty.SetValue(this, value, null);
               return;
            }
            // not a property; try for Set-type method
            MethodInfo TargetMethod = GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
            if(null != TargetMethod)
               TargetMethod.Invoke(this, new object[]{value});
         }
      }

      // true when object is Row.RowState == Deleted
      public virtual bool IsDeleted(){
         // Reading the Current version of a deleted DataRow throws, which is why each column
         // getter below checks RowState first.
         return row.RowState == DataRowState.Deleted;
      }

		
		// column CutPatternID
		public virtual int CutPatternID {
			// Read-only, and unlike the other columns it has no Null case: the cast assumes the
			// cell always holds an int.
			get{ 
				if( DataRowState.Deleted != row.RowState)
					return (int)row["CutPatternID"]; 
				else
					return (int)row["CutPatternID", DataRowVersion.Original];
			}
		}
		// column IsOptimized
		public virtual SqlBoolean IsOptimized {
			// The same pattern repeats for every nullable column. A stored true returns
			// SqlBoolean.True, and DBNull returns SqlBoolean.Null, whose IsNull is true.
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("IsOptimized"))
						return new SqlBoolean((bool)row["IsOptimized"]);
					else
						return SqlBoolean.Null;
				}else{
					// The deleted branch uses the IsNull overload that takes a DataColumn and a
					// DataRowVersion, because only that overload can check the Original version.
					if(!row.IsNull(row.Table.Columns["IsOptimized"], DataRowVersion.Original))
						return new SqlBoolean((bool)row["IsOptimized", DataRowVersion.Original]);
					else
						return SqlBoolean.Null;
				}
			}
			// Stores a plain bool, not the SqlBoolean, so the (bool) cast in the getter holds on
			// the next read.
			set{
				if(value.IsNull)
					row["IsOptimized"] = DBNull.Value;
				else
					row["IsOptimized"] = value.Value;
			}
		}
		// column HasElrotix
		public virtual SqlBoolean HasElrotix {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("HasElrotix"))
						return new SqlBoolean((bool)row["HasElrotix"]);
					else
						return SqlBoolean.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["HasElrotix"], DataRowVersion.Original))
						return new SqlBoolean((bool)row["HasElrotix", DataRowVersion.Original]);
					else
						return SqlBoolean.Null;
				}
			}
			set{
				if(value.IsNull)
					row["HasElrotix"] = DBNull.Value;
				else
					row["HasElrotix"] = value.Value;
			}
		}
		// column IsDecorated
		public virtual SqlBoolean IsDecorated {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("IsDecorated"))
						return new SqlBoolean((bool)row["IsDecorated"]);
					else
						return SqlBoolean.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["IsDecorated"], DataRowVersion.Original))
						return new SqlBoolean((bool)row["IsDecorated", DataRowVersion.Original]);
					else
						return SqlBoolean.Null;
				}
			}
			set{
				if(value.IsNull)
					row["IsDecorated"] = DBNull.Value;
				else
					row["IsDecorated"] = value.Value;
			}
		}
		// column CanAddCutPiece
		public virtual SqlBoolean CanAddCutPiece {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("CanAddCutPiece"))
						return new SqlBoolean((bool)row["CanAddCutPiece"]);
					else
						return SqlBoolean.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["CanAddCutPiece"], DataRowVersion.Original))
						return new SqlBoolean((bool)row["CanAddCutPiece", DataRowVersion.Original]);
					else
						return SqlBoolean.Null;
				}
			}
			set{
				if(value.IsNull)
					row["CanAddCutPiece"] = DBNull.Value;
				else
					row["CanAddCutPiece"] = value.Value;
			}
		}
		// column ComboLength
		public virtual SqlDecimal ComboLength {
			// The getter casts to decimal, so the column must hold System.Decimal. A cell of 12.5
			// reads as SqlDecimal 12.5, and calling .Value on SqlDecimal.Null throws instead of
			// returning 0.
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("ComboLength"))
						return new SqlDecimal((decimal)row["ComboLength"]);
					else
						return SqlDecimal.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["ComboLength"], DataRowVersion.Original))
						return new SqlDecimal((decimal)row["ComboLength", DataRowVersion.Original]);
					else
						return SqlDecimal.Null;
				}
			}
			// Unwraps to decimal before storing; SqlDecimal.Null becomes DBNull.Value.
			set{
				if(value.IsNull)
					row["ComboLength"] = DBNull.Value;
				else
					row["ComboLength"] = value.Value;
			}
		}
		// column WasteLength
		public virtual SqlDecimal WasteLength {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("WasteLength"))
						return new SqlDecimal((decimal)row["WasteLength"]);
					else
						return SqlDecimal.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["WasteLength"], DataRowVersion.Original))
						return new SqlDecimal((decimal)row["WasteLength", DataRowVersion.Original]);
					else
						return SqlDecimal.Null;
				}
			}
			set{
				if(value.IsNull)
					row["WasteLength"] = DBNull.Value;
				else
					row["WasteLength"] = value.Value;
			}
		}
		// column TotalKerf
		public virtual SqlDecimal TotalKerf {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("TotalKerf"))
						return new SqlDecimal((decimal)row["TotalKerf"]);
					else
						return SqlDecimal.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["TotalKerf"], DataRowVersion.Original))
						return new SqlDecimal((decimal)row["TotalKerf", DataRowVersion.Original]);
					else
						return SqlDecimal.Null;
				}
			}
			set{
				if(value.IsNull)
					row["TotalKerf"] = DBNull.Value;
				else
					row["TotalKerf"] = value.Value;
			}
		}
		// column InitialOffCut
		public virtual SqlDecimal InitialOffCut {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("InitialOffCut"))
						return new SqlDecimal((decimal)row["InitialOffCut"]);
					else
						return SqlDecimal.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["InitialOffCut"], DataRowVersion.Original))
						return new SqlDecimal((decimal)row["InitialOffCut", DataRowVersion.Original]);
					else
						return SqlDecimal.Null;
				}
			}
			set{
				if(value.IsNull)
					row["InitialOffCut"] = DBNull.Value;
				else
					row["InitialOffCut"] = value.Value;
			}
		}
		// column ProductItemID
		public virtual SqlInt32 ProductItemID {
			// Same SqlInt32 pattern. The column is reached separately from the TJProductItem
			// property, which goes through the relation named ProductItemIDCutPattern.
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("ProductItemID"))
						return new SqlInt32((int)row["ProductItemID"]);
					else
						return SqlInt32.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["ProductItemID"], DataRowVersion.Original))
						return new SqlInt32((int)row["ProductItemID", DataRowVersion.Original]);
					else
						return SqlInt32.Null;
				}
			}
			set{
				if(value.IsNull)
					row["ProductItemID"] = DBNull.Value;
				else
					row["ProductItemID"] = value.Value;
			}
		}
		// column Score
		public virtual SqlDecimal Score {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("Score"))
						return new SqlDecimal((decimal)row["Score"]);
					else
						return SqlDecimal.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["Score"], DataRowVersion.Original))
						return new SqlDecimal((decimal)row["Score", DataRowVersion.Original]);
					else
						return SqlDecimal.Null;
				}
			}
			set{
				if(value.IsNull)
					row["Score"] = DBNull.Value;
				else
					row["Score"] = value.Value;
			}
		}
		// column BlockingPanelNumber
		public virtual SqlInt32 BlockingPanelNumber {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("BlockingPanelNumber"))
						return new SqlInt32((int)row["BlockingPanelNumber"]);
					else
						return SqlInt32.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["BlockingPanelNumber"], DataRowVersion.Original))
						return new SqlInt32((int)row["BlockingPanelNumber", DataRowVersion.Original]);
					else
						return SqlInt32.Null;
				}
			}
			set{
				if(value.IsNull)
					row["BlockingPanelNumber"] = DBNull.Value;
				else
					row["BlockingPanelNumber"] = value.Value;
			}
		}
		// column StackCount
		public virtual SqlInt32 StackCount {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("StackCount"))
						return new SqlInt32((int)row["StackCount"]);
					else
						return SqlInt32.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["StackCount"], DataRowVersion.Original))
						return new SqlInt32((int)row["StackCount", DataRowVersion.Original]);
					else
						return SqlInt32.Null;
				}
			}
			set{
				if(value.IsNull)
					row["StackCount"] = DBNull.Value;
				else
					row["StackCount"] = value.Value;
			}
		}
		// column StackID
		public virtual SqlInt32 StackID {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("StackID"))
						return new SqlInt32((int)row["StackID"]);
					else
						return SqlInt32.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["StackID"], DataRowVersion.Original))
						return new SqlInt32((int)row["StackID", DataRowVersion.Original]);
					else
						return SqlInt32.Null;
				}
			}
			set{
				if(value.IsNull)
					row["StackID"] = DBNull.Value;
				else
					row["StackID"] = value.Value;
			}
		}
		// column InfeedSequence
		public virtual SqlInt32 InfeedSequence {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("InfeedSequence"))
						return new SqlInt32((int)row["InfeedSequence"]);
					else
						return SqlInt32.Null;
				}else{
					if(!row.IsNull(row.Table.Columns["InfeedSequence"], DataRowVersion.Original))
						return new SqlInt32((int)row["InfeedSequence", DataRowVersion.Original]);
					else
						return SqlInt32.Null;
				}
			}
			set{
				if(value.IsNull)
					row["InfeedSequence"] = DBNull.Value;
				else
					row["InfeedSequence"] = value.Value;
			}
		}		
         // table ProductItem
         // ParentMapsTo TJProductItem
      public virtual TJProductItem TJProductItem {
         // Returns null when the relation finds no parent row. Each read builds a new
         // TJProductItem wrapper around the parent row, so two reads give distinct objects over
         // the same row.
         get {
            if(null != row.GetParentRow(DataSet.Relations["ProductItemIDCutPattern"]))
               return new TJProductItem(DataContext, row.GetParentRow("ProductItemIDCutPattern"));
            else
               return null;
         }
         // SetParentRow with null detaches this row from any product item. Otherwise the row is
         // linked to the given item's row through the relation, which updates this row's key
         // columns to match.
         set {
            if(value == null)
               row.SetParentRow(null, DataSet.Relations["ProductItemIDCutPattern"]);
            else
               row.SetParentRow(value.row, DataSet.Relations["ProductItemIDCutPattern"]);
         }
      }
      /// <summary>
      /// Holds the wrapped child CutPiece rows. It stays null until first needed, and changes made
      /// directly to the child rows elsewhere show up only after refreshCutPieces runs.
      /// </summary>
      private CutPieceCollection _CutPieces;

      /// <summary>
      /// Rebuilds the cache in place, so callers already holding the collection see the new
      /// contents. Each call creates fresh CutPiece wrappers for the current child rows of relation
      /// CutPatternIDCutPiece.
      /// </summary>
      internal void refreshCutPieces() {
         if(null == _CutPieces)
            _CutPieces = new CutPieceCollection();
         _CutPieces.Clear();
         DataRow [] rows = row.GetChildRows("CutPatternIDCutPiece");
         CutPiece itemCutPiece;
         foreach(DataRow mrCutPiece in rows){
            itemCutPiece = new CutPiece(DataContext, mrCutPiece);
            _CutPieces.Add(itemCutPiece);
         }
         // Parent is set once the collection is filled, pointing the collection back at this
         // pattern.
         _CutPieces.Parent = this;
      }

      /// <summary>
      /// Builds the cache lazily on first access; later reads return the same instance without
      /// re-querying the rows.
      /// </summary>
      public virtual CutPieceCollection CutPieces {
         get {
            if(null == _CutPieces)
               refreshCutPieces();
            return _CutPieces;
         }
      }

      /// <summary>
      /// Adds a piece to this pattern and returns its position in the cache. A piece whose row
      /// already has this row as parent is not added twice. A piece taken from another pattern is
      /// re-parented here, but that pattern's own cached collection is not updated by this method.
      /// </summary>
      public virtual int AddCutPiece(CutPiece newCutPiece){
         if(null == _CutPieces)
            refreshCutPieces();
         // Compares DataRow references, so the check matches only the very same row object.
         if(newCutPiece.row.GetParentRow(DataSet.Relations["CutPatternIDCutPiece"]) == row)
            return _CutPieces.IndexOf(newCutPiece);
         // Links the row through the relation first, then appends the wrapper, so the row data and
         // the cache agree.
         newCutPiece.row.SetParentRow(row, DataSet.Relations["CutPatternIDCutPiece"]);
         int indx = _CutPieces.Add(newCutPiece);
         return indx;
      }

      /// <summary>
      /// Creates a new row in the CutPiece table, adds it to that table, then links it to this
      /// pattern through AddCutPiece; the returned piece is already in CutPieces.
      /// </summary>
      public virtual CutPiece NewCutPiece() {
         if(null == _CutPieces)
            refreshCutPieces();
         CutPiece newCutPiece = new CutPiece(DataContext, DataSet.Tables["CutPiece"].NewRow());
         // The new row joins the table before AddCutPiece sets its parent, so the piece is part of
         // the table when the link is made.
         DataSet.Tables["CutPiece"].Rows.Add(newCutPiece.row);
         AddCutPiece(newCutPiece);
         return newCutPiece;
      }

	}
}
