/*
 * Wraps one DataRow holding a read-only integer StateID, a string column "State" and a nullable
 * SortOrder. Typed getters read original values once the row is deleted, and setters write
 * straight into the row. An int indexer and a reflection-based name indexer provide untyped
 * access.
 */
using System;
using System.Reflection;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
	public abstract class StateOrmTemplate : Business {
		public object this[ int index ] {
			get	{
				if( row.IsNull( index ) ) {
					return null;
				} else {
					return row[index];
				}
			}
			set {
				if( value == null ) {
					row[index] = System.DBNull.Value;
				} else {
					row[index] = value;
				}
			}
		}
		
		/// <summary>
		/// Works on property names: this["PropertyState"] reaches the State column, while
		/// this["State"] finds no property and succeeds only if a GetState or SetState method
		/// exists.
		/// </summary>
		public object this[ string property ] {
			get {
				PropertyInfo prop = GetType().GetProperty( property );
				if( prop != null && prop.CanRead ) {
					return prop.GetValue( this, null );
				}
				MethodInfo get = GetType().GetMethod( "Get" + property, new Type[0] );
				if( get != null ) {
					return get.Invoke( this, null );
				}
				return null;
			}
			set {
				PropertyInfo prop = GetType().GetProperty( property );
				if( prop != null && prop.CanWrite ) {
					prop.SetValue( this, value, null );
					return;
				}
				MethodInfo set = GetType().GetMethod( "Set" + property, new Type[] { value.GetType() } );
				if( set != null ) {
					set.Invoke( this, new Object[] { value } );
				}
			}
		}
		
		internal StateOrmTemplate( DataManager dataContext, DataRow ROW ): base( dataContext ) {
			row = ROW;
		}
		public virtual bool IsDeleted() {
			return ( row.RowState == DataRowState.Deleted );
		}
		
		/// <summary>
		/// Has no setter, and assumes a non-null int because the value is cast directly.
		/// </summary>
		public virtual int StateID {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					return (int) row["StateID"];
				} else {
					return (int) row["StateID", DataRowVersion.Original];
				}
			}
		}
		/// <summary>
		/// Backed by the column "State", not by a column named after the property; DBNull reads as
		/// null.
		/// </summary>
		public virtual string PropertyState {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "State" ) ) {
						return null;
					} else {
						return (string) row["State"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["State"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["State", DataRowVersion.Original];
					}
				}
			}
			set {
				row["State"] = value;
			}
		}
		/// <summary>
		/// DBNull reads as SqlInt32.Null, and SqlInt32.Null writes back as DBNull; a stored 3 reads
		/// as a SqlInt32 with Value 3.
		/// </summary>
		public virtual SqlInt32 SortOrder {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "SortOrder" ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["SortOrder"]);
					}
				} else {
					if( row.IsNull( row.Table.Columns["SortOrder"], DataRowVersion.Original ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["SortOrder", DataRowVersion.Original]);
					}
				}
			}
			set {
				if( value.IsNull ) {
					row["SortOrder"] = System.DBNull.Value;
				} else {
					row["SortOrder"] = value.Value;
				}
			}
		}
	}
}
