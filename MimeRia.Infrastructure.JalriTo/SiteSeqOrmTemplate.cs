/*
 * Wraps one DataRow as a record with a read-only integer column "sequence" and a nullable string
 * column "DummyName", plus the same positional and name-based indexers as the other row wrappers.
 * Getters fall back to the original row version once the row is deleted, because the current
 * version of a deleted row cannot be read.
 */
using System;
using System.Reflection;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
	public abstract class SiteSeqOrmTemplate : Business {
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
		/// Matching is by property name, so this["sequence"] finds the read-only property on a
		/// read. A write finds no writable property and falls through to a search for a Setsequence
		/// method.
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
		
		internal SiteSeqOrmTemplate( DataManager dataContext, DataRow ROW ): base( dataContext ) {
			row = ROW;
		}
		public virtual bool IsDeleted() {
			return ( row.RowState == DataRowState.Deleted );
		}
		
		/// <summary>
		/// Has no setter, so through this class the value can be written only with the positional
		/// indexer. The direct int cast assumes the column is never DBNull.
		/// </summary>
		public virtual int sequence {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					return (int) row["sequence"];
				} else {
					return (int) row["sequence", DataRowVersion.Original];
				}
			}
		}
		public virtual string DummyName {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "DummyName" ) ) {
						return null;
					} else {
						return (string) row["DummyName"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["DummyName"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["DummyName", DataRowVersion.Original];
					}
				}
			}
			set {
				row["DummyName"] = value;
			}
		}
	}
}
