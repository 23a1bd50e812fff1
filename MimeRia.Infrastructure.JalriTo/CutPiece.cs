using System;
using OrmLib;
using System.Data.SqlTypes;
using System.Data;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Use the CutPiece class to get data from and save to table CutPiece.
	/// Each public property maps to a field in the database.
	/// </summary>
	public abstract class CutPieceOrmTemplate : Business
	{
		/// <summary>
		/// Wraps an existing DataRow rather than copying it, so every property reads and writes
		/// that row in place.
		/// </summary>
		internal CutPieceOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext)
		{
			row = ROW;
		}


		/// <summary>
		/// Access a field of the Business Object by its column index.
		/// </summary>
		public object this[int index] 
		{
			get
			{
				// DBNull is turned into a plain null so callers never see DBNull.Value from the
				// index accessor.
				return (row.IsNull(index) ? null : row[index]);
			}
			set
			{ 
				// A null value is stored as DBNull.Value, because a DataRow column does not hold a
				// plain null.
				if(value == null)
				{
					row[index] = DBNull.Value;
				}
				else
				{
					row[index] = value;
				}
			}
		}

        /// <summary>
        /// Access a property or method of the Business Object by its String name or "word".
	    /// e.g. CutPiece["Description"] or CutPiece["GetDescription"]
        /// </summary>
        public object this[string property]
        {
            get
            {
                // If a public property exists that matches "property", retrieve its value.
                System.Reflection.PropertyInfo p = GetType().GetProperty(property);
                // A write-only property is skipped here and falls through to the Get-prefixed
                // method lookup.
                if (p != null  &&  p.CanRead)
                {
                    return p.GetValue(this, null);
                }

                // If a public method exists that matches "property", call it.
                System.Reflection.MethodInfo m = GetType().GetMethod("Get" + property, new Type[]{});
                if (m != null)
                {
                    return m.Invoke(this, null);
                }

                return null;
            }
            set
            {
                // If a public property exists that matches "property", set its value.
                System.Reflection.PropertyInfo p = GetType().GetProperty(property);
                if (p != null  &&  p.CanWrite)
                {
                    p.SetValue(this, value, null);
                    return;
                }
                
                // If a public method exists that matches "property", call it.
                System.Reflection.MethodInfo m = GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
                if (m != null)
                {
                    m.Invoke(this, new object[]{value});
                    // An unknown name or a property with no setter is ignored without an error.
                    return;
                }
            }
        }


		/// <summary>
		/// Determine if this row has been deleted.
		/// </summary>
		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted; 
		}

		
        ///<summary>
		/// This matches table column 'CutPiece.CutPieceID'. This is a required field.
		///</summary>
		public virtual int CutPieceID
		{
			get
			{
                // A deleted row throws when its current values are read, so the Original version
                // is read instead.
                if(row.RowState != DataRowState.Deleted)
				    return (int)row["CutPieceID"];
                else
                    return (int)row["CutPieceID", DataRowVersion.Original];
			}
		}

        ///<summary>
		/// This matches table column 'CutPiece.CutPatternID'.
		///</summary>
		public virtual SqlInt32 CutPatternID
		{
			get
			{
                // Nulls come back as SqlInt32.Null, never as DBNull or a boxed null.
                if(row.RowState != DataRowState.Deleted)
                {
				    return row.IsNull("CutPatternID") ? SqlInt32.Null : new SqlInt32((int)row["CutPatternID"]);
                }
                else
                {
                    // The null check also has to use the Original version, because the current
                    // version of a deleted row cannot be read.
                    return row.IsNull(row.Table.Columns["CutPatternID"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["CutPatternID", DataRowVersion.Original]);					
                }
			}
			set
			{
                // SqlInt32.Null has no Value to unwrap, so it is written as DBNull.
                if(value.IsNull)
				    row["CutPatternID"] = DBNull.Value;
                else
                    row["CutPatternID"] = value.Value;
			}
		}

        ///<summary>
		/// This matches table column 'CutPiece.MaterialListDetailID'.
		///</summary>
		public virtual SqlInt32 MaterialListDetailID
		{
			get
			{
                if(row.RowState != DataRowState.Deleted)
                {
				    return row.IsNull("MaterialListDetailID") ? SqlInt32.Null : new SqlInt32((int)row["MaterialListDetailID"]);
                }
                else
                {
                    return row.IsNull(row.Table.Columns["MaterialListDetailID"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["MaterialListDetailID", DataRowVersion.Original]);					
                }
			}
			set
			{
                if(value.IsNull)
				    row["MaterialListDetailID"] = DBNull.Value;
                else
                    row["MaterialListDetailID"] = value.Value;
			}
		}

        ///<summary>
		/// This matches table column 'CutPiece.CutSequence'.
		///</summary>
		public virtual SqlInt32 CutSequence
		{
			get
			{
                if(row.RowState != DataRowState.Deleted)
                {
				    return row.IsNull("CutSequence") ? SqlInt32.Null : new SqlInt32((int)row["CutSequence"]);
                }
                else
                {
                    return row.IsNull(row.Table.Columns["CutSequence"], DataRowVersion.Original) ? SqlInt32.Null : new SqlInt32((int)row["CutSequence", DataRowVersion.Original]);					
                }
			}
			set
			{
                if(value.IsNull)
				    row["CutSequence"] = DBNull.Value;
                else
                    row["CutSequence"] = value.Value;
			}
		}

        ///<summary>
		/// This is a foreign key property. It matches table column 'CutPiece.CutPatternID'.
		///</summary>
		public virtual CutPattern CutPattern
		{
			get
			{
				// Returns null when no parent row is linked, for example when CutPatternID is
				// null. Otherwise it builds a new wrapper on each read, so two reads give two
				// separate objects.
				return row.GetParentRow(DataSet.Relations["CutPatternIDCutPiece"]) == null ? null : new CutPattern(this.DataContext, row.GetParentRow("CutPatternIDCutPiece"));
			}
			set
			{
				if (value == null)
				{
					// Clearing the parent link also clears the CutPatternID column through the
					// data relation.
					row.SetParentRow(null, DataSet.Relations["CutPatternIDCutPiece"]);
				}
				else
				{
					row.SetParentRow(value.row, DataSet.Relations["CutPatternIDCutPiece"]);
				}
			}
		}

        ///<summary>
		/// This is a foreign key property. It matches table column 'CutPiece.MaterialListDetailID'.
		///</summary>
		public virtual MaterialListDetail MaterialListDetail
		{
			get
			{
				// Returns null when MaterialListDetailID is null or has no matching parent row in
				// the DataSet.
				return row.GetParentRow(DataSet.Relations["MaterialListDetailIDCutPiece"]) == null ? null : new MaterialListDetail(this.DataContext, row.GetParentRow("MaterialListDetailIDCutPiece"));
			}
			set
			{
				if (value == null)
				{
					row.SetParentRow(null, DataSet.Relations["MaterialListDetailIDCutPiece"]);
				}
				else
				{
					// Setting the parent row copies the parent's key into MaterialListDetailID.
					row.SetParentRow(value.row, DataSet.Relations["MaterialListDetailIDCutPiece"]);
				}
			}
		}
	}

	/// <summary>
	/// A single row of table CutPiece.
	/// </summary>
	public class CutPiece : CutPieceOrmTemplate
	{
		internal CutPiece(DataManager dataContext, DataRow ROW) : base(dataContext, ROW)
		{
			// This repeats the base constructor's assignment; the row is the same either way.
			row = ROW;
		}
	}
}
