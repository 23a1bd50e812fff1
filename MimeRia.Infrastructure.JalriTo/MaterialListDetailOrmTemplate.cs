/*
 * Wraps one DataRow of the material-list-detail table as a typed object. Each column property
 * reads and writes the row live and maps DBNull to null or to the matching Sql* Null value. Once
 * the row is deleted, each getter reads the Original version instead, because a deleted row's
 * current values can't be read. The parent MaterialList and four child collections are reached
 * through named data relations. Each child collection is built lazily from GetChildRows, cached in
 * a field, and kept in step only by the Add and New methods or an explicit refresh call.
 */
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
    using System;
    using System.Data;
    using System.Data.SqlTypes;
    using System.Collections;
    using System.Reflection;
    
    /// <summary>
    /// Abstract, so instances are always of a derived type; the name-based indexer reflects over
    /// that runtime type, so members declared in a subclass are reachable through it too.
    /// </summary>
    public abstract class MaterialListDetailOrmTemplate : Business
    {
        /// <summary>
        /// Cached child wrappers; null means not yet loaded, and every accessor, Add and New method
        /// for the relation loads the cache through its refresh method before touching it.
        /// </summary>
        private BatchedMaterialListDetailCollection _BatchedMaterialListDetails = null;
        private CutPieceCollection _CutPieces = null;
        private CutOperationCollection _CutOperations = null;
        private MarkOperationCollection _MarkOperations = null;
        
        /// <summary>
        /// Keeps the given row as the only backing store; properties hold no copies, so every read
        /// goes straight to the current row contents.
        /// </summary>
        internal MaterialListDetailOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext)
        {
            row = ROW;
        }

        /// <summary>
        /// Positional access that hides DBNull: reads return null for a DBNull cell and writes turn
        /// null into DBNull.Value. It always uses the current row version, unlike the named
        /// properties, so it has no fallback for deleted rows.
        /// </summary>
        public object this[int index]
        {
            get 
            {
                return row.IsNull(index) ? null : row[index];
            }
            set
            {
                if (value == null)
                    row[index] = DBNull.Value;
                else
                    row[index] = value;
            }
        }
        
        /// <summary>
        /// Access by member name rather than column name. Lookup runs against the runtime type:
        /// first a public readable property, then a public parameterless method named Get plus the
        /// name. If neither exists the getter returns null, so an unknown name and a null value
        /// look the same to the caller.
        /// </summary>
        public object this[string property] 
        {
            get
            {
                PropertyInfo info = this.GetType().GetProperty(property);
                if (info != null && info.CanRead)
                    return info.GetValue(this, null);

                // Fallback for values exposed only as methods: this["Weight"] with no Weight
                // property would call a parameterless GetWeight() if one exists.
                MethodInfo meth = this.GetType().GetMethod("Get" + property, new Type[0]);
                if (meth != null)
                    return meth.Invoke(this, null);

                return null;
            }
            set
            {
                // Writing tries a public writable property first and returns as soon as it has
                // been set, so a matching Set method is never reached.
                PropertyInfo info = this.GetType().GetProperty(property);
                if (info != null && info.CanWrite)
                {
                    info.SetValue(this, value, null);
                    return;
                }

                // The overload is chosen from value's runtime type, so this["X"] = 5 looks for a
                // SetX taking Int32; if none is found the assignment is dropped without any error.
                MethodInfo meth = this.GetType().GetMethod("Set" + property, new Type[1] {value.GetType()});
                if (meth != null)
                    meth.Invoke(this, new object[1] {value});
            }

        }

        /// <summary>
        /// Reports DataRowState only, not the IsDelete column. A row that was added and then
        /// deleted before AcceptChanges becomes Detached rather than Deleted, so this returns false
        /// for it.
        /// </summary>
        public virtual bool IsDeleted()
        {
	        return this.row.RowState == DataRowState.Deleted;
        }

        /// <summary>
        /// Unboxed as a plain int, so this column is expected never to hold DBNull. The deleted-row
        /// branch reads the Original version; every column property below repeats this pattern.
        /// </summary>
        public virtual int MaterialListDetailID
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return (int)row["MaterialListDetailID"];
				else
					return (int)row["MaterialListDetailID", DataRowVersion.Original];
            }
            set
            {
                row["MaterialListDetailID"] = value;
            }
        }

        /// <summary>
        /// Nullable integer columns surface as SqlInt32 both ways. For deleted rows the null test
        /// also has to name the Original version, because IsNull on the default version would read
        /// the inaccessible current value.
        /// </summary>
        public virtual SqlInt32 MaterialListDetailRootID
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("MaterialListDetailRootID") ? SqlInt32.Null : new SqlInt32((int)row["MaterialListDetailRootID"]);
				else
					return row.IsNull(row.Table.Columns["MaterialListDetailRootID"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["MaterialListDetailRootID", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["MaterialListDetailRootID"] = DBNull.Value;
				else    
					row["MaterialListDetailRootID"] = value.Value;
            }
        }

        public virtual SqlInt32 MaterialListID
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("MaterialListID") ? SqlInt32.Null : new SqlInt32((int)row["MaterialListID"]);
				else
					return row.IsNull(row.Table.Columns["MaterialListID"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["MaterialListID", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["MaterialListID"] = DBNull.Value;
				else    
					row["MaterialListID"] = value.Value;
            }
        }

        /// <summary>
        /// String columns map DBNull to plain null on read, while the setter passes the value to
        /// the row unchanged, with no DBNull mapping of its own.
        /// </summary>
        public virtual string PlotLabel
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("PlotLabel") ? null : (string)row["PlotLabel"];
				else
					return row.IsNull(row.Table.Columns["PlotLabel"], DataRowVersion.Original) ? null : (string)row["PlotLabel", DataRowVersion.Original];
            }
            set
            {
                row["PlotLabel"] = value;
            }
        }

        public virtual string ProductID
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("ProductID") ? null : (string)row["ProductID"];
				else
					return row.IsNull(row.Table.Columns["ProductID"], DataRowVersion.Original) ? null : (string)row["ProductID", DataRowVersion.Original];
            }
            set
            {
                row["ProductID"] = value;
            }
        }

        public virtual string ProductDescription
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("ProductDescription") ? null : (string)row["ProductDescription"];
				else
					return row.IsNull(row.Table.Columns["ProductDescription"], DataRowVersion.Original) ? null : (string)row["ProductDescription", DataRowVersion.Original];
            }
            set
            {
                row["ProductDescription"] = value;
            }
        }

        /// <summary>
        /// Three-state flag: SqlBoolean.Null when the cell is DBNull, otherwise True or False; the
        /// cast assumes the column stores a Boolean.
        /// </summary>
        public virtual SqlBoolean IsCuttable
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("IsCuttable") ? SqlBoolean.Null : new SqlBoolean((bool)row["IsCuttable"]);
				else
					return row.IsNull(row.Table.Columns["IsCuttable"], DataRowVersion.Original) ? SqlBoolean.Null : new SqlBoolean((bool)row["IsCuttable", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["IsCuttable"] = DBNull.Value;
				else    
					row["IsCuttable"] = value.Value;
            }
        }

        public virtual SqlBoolean IsBlocking
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("IsBlocking") ? SqlBoolean.Null : new SqlBoolean((bool)row["IsBlocking"]);
				else
					return row.IsNull(row.Table.Columns["IsBlocking"], DataRowVersion.Original) ? SqlBoolean.Null : new SqlBoolean((bool)row["IsBlocking", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["IsBlocking"] = DBNull.Value;
				else    
					row["IsBlocking"] = value.Value;
            }
        }

        public virtual SqlInt32 ProductQuantity
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("ProductQuantity") ? SqlInt32.Null : new SqlInt32((int)row["ProductQuantity"]);
				else
					return row.IsNull(row.Table.Columns["ProductQuantity"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["ProductQuantity", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["ProductQuantity"] = DBNull.Value;
				else    
					row["ProductQuantity"] = value.Value;
            }
        }

        public virtual string UnitOfMeasurement
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("UnitOfMeasurement") ? null : (string)row["UnitOfMeasurement"];
				else
					return row.IsNull(row.Table.Columns["UnitOfMeasurement"], DataRowVersion.Original) ? null : (string)row["UnitOfMeasurement", DataRowVersion.Original];
            }
            set
            {
                row["UnitOfMeasurement"] = value;
            }
        }

        public virtual string LengthDescription
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("LengthDescription") ? null : (string)row["LengthDescription"];
				else
					return row.IsNull(row.Table.Columns["LengthDescription"], DataRowVersion.Original) ? null : (string)row["LengthDescription", DataRowVersion.Original];
            }
            set
            {
                row["LengthDescription"] = value;
            }
        }

        /// <summary>
        /// Decimal columns round-trip through SqlDecimal, so a stored 12.5 reads back as a
        /// SqlDecimal of 12.5 and SqlDecimal.Null clears the cell.
        /// </summary>
        public virtual SqlDecimal DecimalLength
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("DecimalLength") ? SqlDecimal.Null : new SqlDecimal((decimal)row["DecimalLength"]);
				else
					return row.IsNull(row.Table.Columns["DecimalLength"], DataRowVersion.Original) ? SqlDecimal.Null : new SqlDecimal((decimal)row["DecimalLength", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["DecimalLength"] = DBNull.Value;
				else    
					row["DecimalLength"] = value.Value;
            }
        }

        public virtual string PanelNumber
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("PanelNumber") ? null : (string)row["PanelNumber"];
				else
					return row.IsNull(row.Table.Columns["PanelNumber"], DataRowVersion.Original) ? null : (string)row["PanelNumber", DataRowVersion.Original];
            }
            set
            {
                row["PanelNumber"] = value;
            }
        }

        public virtual string BundleNumber
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("BundleNumber") ? null : (string)row["BundleNumber"];
				else
					return row.IsNull(row.Table.Columns["BundleNumber"], DataRowVersion.Original) ? null : (string)row["BundleNumber", DataRowVersion.Original];
            }
            set
            {
                row["BundleNumber"] = value;
            }
        }

        public virtual string CutOrder
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("CutOrder") ? null : (string)row["CutOrder"];
				else
					return row.IsNull(row.Table.Columns["CutOrder"], DataRowVersion.Original) ? null : (string)row["CutOrder", DataRowVersion.Original];
            }
            set
            {
                row["CutOrder"] = value;
            }
        }

        /// <summary>
        /// Handled like any decimal column: the getter unboxes decimal, so the column must be of
        /// that type for the cast to succeed.
        /// </summary>
        public virtual SqlDecimal ArchiCADID
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("ArchiCADID") ? SqlDecimal.Null : new SqlDecimal((decimal)row["ArchiCADID"]);
				else
					return row.IsNull(row.Table.Columns["ArchiCADID"], DataRowVersion.Original) ? SqlDecimal.Null : new SqlDecimal((decimal)row["ArchiCADID", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["ArchiCADID"] = DBNull.Value;
				else    
					row["ArchiCADID"] = value.Value;
            }
        }

        public virtual string State
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("State") ? null : (string)row["State"];
				else
					return row.IsNull(row.Table.Columns["State"], DataRowVersion.Original) ? null : (string)row["State", DataRowVersion.Original];
            }
            set
            {
                row["State"] = value;
            }
        }

        public virtual string OutfeedOptimization
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("OutfeedOptimization") ? null : (string)row["OutfeedOptimization"];
				else
					return row.IsNull(row.Table.Columns["OutfeedOptimization"], DataRowVersion.Original) ? null : (string)row["OutfeedOptimization", DataRowVersion.Original];
            }
            set
            {
                row["OutfeedOptimization"] = value;
            }
        }

        public virtual string PieceFunction
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("PieceFunction") ? null : (string)row["PieceFunction"];
				else
					return row.IsNull(row.Table.Columns["PieceFunction"], DataRowVersion.Original) ? null : (string)row["PieceFunction", DataRowVersion.Original];
            }
            set
            {
                row["PieceFunction"] = value;
            }
        }

        /// <summary>
        /// Wrapping in SqlDateTime narrows the range a read can return: a stored DateTime earlier
        /// than 1753 would make the SqlDateTime constructor throw.
        /// </summary>
        public virtual SqlDateTime LastMaintDate
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("LastMaintDate") ? SqlDateTime.Null : new SqlDateTime((DateTime)row["LastMaintDate"]);
				else
					return row.IsNull(row.Table.Columns["LastMaintDate"], DataRowVersion.Original) ? SqlDateTime.Null : new SqlDateTime((DateTime)row["LastMaintDate", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["LastMaintDate"] = DBNull.Value;
				else    
					row["LastMaintDate"] = value.Value;
            }
        }

        /// <summary>
        /// A stored flag, separate from IsDeleted(): setting it edits a column and leaves the
        /// DataRowState as it was, and deleting the row doesn't set it.
        /// </summary>
        public virtual SqlBoolean IsDelete
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("IsDelete") ? SqlBoolean.Null : new SqlBoolean((bool)row["IsDelete"]);
				else
					return row.IsNull(row.Table.Columns["IsDelete"], DataRowVersion.Original) ? SqlBoolean.Null : new SqlBoolean((bool)row["IsDelete", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["IsDelete"] = DBNull.Value;
				else    
					row["IsDelete"] = value.Value;
            }
        }

        /// <summary>
        /// Exposed like any other nullable integer column; nothing in this class increments it, so
        /// any change comes through this setter.
        /// </summary>
        public virtual SqlInt32 Version
        {
            get
            {
				if ( this.row.RowState != DataRowState.Deleted )
					return row.IsNull("Version") ? SqlInt32.Null : new SqlInt32((int)row["Version"]);
				else
					return row.IsNull(row.Table.Columns["Version"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["Version", DataRowVersion.Original]);
            }
            set
            {
				if (value.IsNull)
					row["Version"] = DBNull.Value;
				else    
					row["Version"] = value.Value;
            }
        }

        /// <summary>
        /// Returns null when the relation finds no parent row, otherwise a new MaterialList wrapper
        /// on every read, so two reads give distinct objects over the same row. The getter resolves
        /// the parent twice, once by DataRelation object and once by relation name.
        /// </summary>
        public virtual MaterialList MaterialList
        {
            get
            {
                return (row.GetParentRow(DataSet.Relations["MaterialListIDMaterialListDetail"]) == null) ? null : new MaterialList(DataContext, row.GetParentRow("MaterialListIDMaterialListDetail"));            
            }
            set
            {
                // Passing null unlinks this row from its parent through the relation, which clears
                // the child-side key values in this row.
                if (value == null)
	                row.SetParentRow(null, DataSet.Relations["MaterialListIDMaterialListDetail"]);
	            else
		            row.SetParentRow(value.row, DataSet.Relations["MaterialListIDMaterialListDetail"]);            
            }
        }

        /// <summary>
        /// Rebuilds the cache from the relation's current child rows. The existing collection
        /// instance is kept and cleared through IList, so any caller holding it sees the new
        /// contents. Each child row gets a fresh wrapper, and Parent is set to this detail after
        /// filling. Call this after child rows change outside the Add and New methods, since
        /// nothing else updates the cache.
        /// </summary>
        internal void refreshBatchedMaterialListDetails()
        {
            if (_BatchedMaterialListDetails == null)
	            _BatchedMaterialListDetails = new BatchedMaterialListDetailCollection();

            ((IList)_BatchedMaterialListDetails).Clear();
            
            foreach (DataRow rowChild in row.GetChildRows("MaterialListDetailIDBatchedMaterialListDetail"))
            {
                BatchedMaterialListDetail objChild = new BatchedMaterialListDetail(DataContext, rowChild);
	            _BatchedMaterialListDetails.Add(objChild);
	      }
            _BatchedMaterialListDetails.Parent = this;
        }

        /// <summary>
        /// Built on first read and then cached; later reads return the same instance even if child
        /// rows were linked elsewhere in the meantime.
        /// </summary>
        public virtual BatchedMaterialListDetailCollection BatchedMaterialListDetails
        {
            get
            {
                if (_BatchedMaterialListDetails == null) 
                    refreshBatchedMaterialListDetails();
                
                return _BatchedMaterialListDetails;
            }
        }

        /// <summary>
        /// Links a child through the relation and returns its position in the cache. If its row
        /// already has this row as parent, nothing changes and the result is whatever IndexOf
        /// reports for that wrapper, which may be missing if the link was made after the cache was
        /// built.
        /// </summary>
        public virtual int AddBatchedMaterialListDetail(BatchedMaterialListDetail newBatchedMaterialListDetail)
        {
            if (_BatchedMaterialListDetails == null) 
                refreshBatchedMaterialListDetails();

            if (newBatchedMaterialListDetail.row.GetParentRow(DataSet.Relations["MaterialListDetailIDBatchedMaterialListDetail"]) == this.row)
                return _BatchedMaterialListDetails.IndexOf(newBatchedMaterialListDetail);
            
            // Reparents the row; if it belonged to another detail, that detail's cached collection
            // still lists it until that detail is refreshed.
            newBatchedMaterialListDetail.row.SetParentRow(this.row, DataSet.Relations["MaterialListDetailIDBatchedMaterialListDetail"]);

            int index = _BatchedMaterialListDetails.Add(newBatchedMaterialListDetail);

            return index;
        }

        /// <summary>
        /// Creates the row and adds it to the BatchedMaterialListDetail table before linking it, so
        /// the parent check and link in AddBatchedMaterialListDetail work on a row already in the
        /// table. The cache is loaded first, so refresh never sees the new row and it is added
        /// exactly once.
        /// </summary>
        public virtual BatchedMaterialListDetail NewBatchedMaterialListDetail()
        {
            if (_BatchedMaterialListDetails == null)
                refreshBatchedMaterialListDetails();

            BatchedMaterialListDetail objBatchedMaterialListDetail = new BatchedMaterialListDetail(DataContext, DataSet.Tables["BatchedMaterialListDetail"].NewRow());

            DataSet.Tables["BatchedMaterialListDetail"].Rows.Add(objBatchedMaterialListDetail.row);
            
            AddBatchedMaterialListDetail(objBatchedMaterialListDetail);
            
            return objBatchedMaterialListDetail;
        }


        /// <summary>
        /// Same rebuild as the batched-detail cache, for rows reached through the cut-piece
        /// relation; Parent is again set after filling.
        /// </summary>
        internal void refreshCutPieces()
        {
            if (_CutPieces == null)
	            _CutPieces = new CutPieceCollection();

            ((IList)_CutPieces).Clear();
            
            foreach (DataRow rowChild in row.GetChildRows("MaterialListDetailIDCutPiece"))
            {
                CutPiece objChild = new CutPiece(DataContext, rowChild);
	            _CutPieces.Add(objChild);
	      }
            _CutPieces.Parent = this;
        }

        /// <summary>
        /// Lazily loaded on first read; returns the cached instance afterwards, refreshed in place
        /// only by refreshCutPieces.
        /// </summary>
        public virtual CutPieceCollection CutPieces
        {
            get
            {
                if (_CutPieces == null) 
                    refreshCutPieces();
                
                return _CutPieces;
            }
        }

        /// <summary>
        /// Returns the existing position without relinking when the row's parent is already this
        /// row; otherwise links it and appends it to the cache, returning the new index.
        /// </summary>
        public virtual int AddCutPiece(CutPiece newCutPiece)
        {
            if (_CutPieces == null) 
                refreshCutPieces();

            if (newCutPiece.row.GetParentRow(DataSet.Relations["MaterialListDetailIDCutPiece"]) == this.row)
                return _CutPieces.IndexOf(newCutPiece);
            
            newCutPiece.row.SetParentRow(this.row, DataSet.Relations["MaterialListDetailIDCutPiece"]);

            int index = _CutPieces.Add(newCutPiece);

            return index;
        }

        /// <summary>
        /// Table insert precedes linking, as in NewBatchedMaterialListDetail; the returned piece is
        /// already both in the table and in CutPieces.
        /// </summary>
        public virtual CutPiece NewCutPiece()
        {
            if (_CutPieces == null)
                refreshCutPieces();

            CutPiece objCutPiece = new CutPiece(DataContext, DataSet.Tables["CutPiece"].NewRow());

            DataSet.Tables["CutPiece"].Rows.Add(objCutPiece.row);
            
            AddCutPiece(objCutPiece);
            
            return objCutPiece;
        }

        /// <summary>
        /// Reloads the cut-operation wrappers from the child rows the relation reports now, reusing
        /// the collection instance.
        /// </summary>
        internal void refreshCutOperations()
        {
            if (_CutOperations == null)
	            _CutOperations = new CutOperationCollection();

            ((IList)_CutOperations).Clear();
            
            foreach (DataRow rowChild in row.GetChildRows("MaterialListDetailIDCutOperation"))
            {
                CutOperation objChild = new CutOperation(DataContext, rowChild);
	            _CutOperations.Add(objChild);
	      }
            _CutOperations.Parent = this;
        }

        /// <summary>
        /// Cached on first access; rows linked directly through SetParentRow elsewhere appear only
        /// after refreshCutOperations.
        /// </summary>
        public virtual CutOperationCollection CutOperations
        {
            get
            {
                if (_CutOperations == null) 
                    refreshCutOperations();
                
                return _CutOperations;
            }
        }

        /// <summary>
        /// Skips relinking when the row already points at this detail; a row taken from another
        /// detail is moved, and only this cache gains it.
        /// </summary>
        public virtual int AddCutOperation(CutOperation newCutOperation)
        {
            if (_CutOperations == null) 
                refreshCutOperations();

            if (newCutOperation.row.GetParentRow(DataSet.Relations["MaterialListDetailIDCutOperation"]) == this.row)
                return _CutOperations.IndexOf(newCutOperation);
            
            newCutOperation.row.SetParentRow(this.row, DataSet.Relations["MaterialListDetailIDCutOperation"]);

            int index = _CutOperations.Add(newCutOperation);

            return index;
        }

        /// <summary>
        /// Loads the cache, inserts a new CutOperation row into its table, then links it through
        /// AddCutOperation, which appends it to the cache.
        /// </summary>
        public virtual CutOperation NewCutOperation()
        {
            if (_CutOperations == null)
                refreshCutOperations();

            CutOperation objCutOperation = new CutOperation(DataContext, DataSet.Tables["CutOperation"].NewRow());

            DataSet.Tables["CutOperation"].Rows.Add(objCutOperation.row);
            
            AddCutOperation(objCutOperation);
            
            return objCutOperation;
        }

        /// <summary>
        /// Last of the four identical rebuilds, here for mark operations; each call discards the
        /// previous wrappers and creates new ones.
        /// </summary>
        internal void refreshMarkOperations()
        {
            if (_MarkOperations == null)
	            _MarkOperations = new MarkOperationCollection();

            ((IList)_MarkOperations).Clear();
            
            foreach (DataRow rowChild in row.GetChildRows("MaterialListDetailIDMarkOperation"))
            {
                MarkOperation objChild = new MarkOperation(DataContext, rowChild);
	            _MarkOperations.Add(objChild);
	      }
            _MarkOperations.Parent = this;
        }

        /// <summary>
        /// Lazy like the other child collections: the first read runs refreshMarkOperations, later
        /// reads return the same cached instance.
        /// </summary>
        public virtual MarkOperationCollection MarkOperations
        {
            get
            {
                if (_MarkOperations == null) 
                    refreshMarkOperations();
                
                return _MarkOperations;
            }
        }

        /// <summary>
        /// Same contract as the other Add methods: an already-linked row returns IndexOf's result,
        /// and any other row is reparented here and appended.
        /// </summary>
        public virtual int AddMarkOperation(MarkOperation newMarkOperation)
        {
            if (_MarkOperations == null) 
                refreshMarkOperations();

            if (newMarkOperation.row.GetParentRow(DataSet.Relations["MaterialListDetailIDMarkOperation"]) == this.row)
                return _MarkOperations.IndexOf(newMarkOperation);
            
            newMarkOperation.row.SetParentRow(this.row, DataSet.Relations["MaterialListDetailIDMarkOperation"]);

            int index = _MarkOperations.Add(newMarkOperation);

            return index;
        }

        /// <summary>
        /// The new row enters the MarkOperation table before AddMarkOperation links it, matching
        /// the order used by the other New methods.
        /// </summary>
        public virtual MarkOperation NewMarkOperation()
        {
            if (_MarkOperations == null)
                refreshMarkOperations();

            MarkOperation objMarkOperation = new MarkOperation(DataContext, DataSet.Tables["MarkOperation"].NewRow());

            DataSet.Tables["MarkOperation"].Rows.Add(objMarkOperation.row);
            
            AddMarkOperation(objMarkOperation);
            
            return objMarkOperation;
        }
    }
}
