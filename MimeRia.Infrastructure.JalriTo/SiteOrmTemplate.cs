/*
 * Wraps one DataRow as a typed site record and links it to a parent Project row and to child
 * MaterialList rows through the DataSet's relations. Each typed getter reads the current value, or
 * the original value once the row is marked deleted, and turns DBNull into null or a SqlTypes
 * Null. Setters write straight into the row. Two indexers give untyped access, by column position
 * or by property name through reflection. Child wrappers are cached in a collection built on first
 * use, and AddMaterialList and NewMaterialList build that cache before they link and append rows.
 */
using System;
using System.Reflection;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
	public abstract class SiteOrmTemplate : Business {
		/// <summary>
		/// Positional column access: a DBNull cell reads back as null, and assigning null stores
		/// DBNull, so callers never see DBNull.Value through this indexer.
		/// </summary>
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
		/// Looks up by property name, not column name. A public property that can be read or
		/// written wins. Otherwise a read invokes a parameterless Get&lt;name&gt; method, and a
		/// write invokes a one-argument Set&lt;name&gt; whose parameter type matches the value's
		/// runtime type. When nothing matches, a read returns null and a write does nothing.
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
		
		/// <summary>
		/// Stores the row that every member of this class reads and writes; the data context is
		/// handed to the base class.
		/// </summary>
		internal SiteOrmTemplate( DataManager dataContext, DataRow ROW ): base( dataContext ) {
			row = ROW;
		}
		public virtual bool IsDeleted() {
			return ( row.RowState == DataRowState.Deleted );
		}
		
		private MaterialListCollection _MaterialLists;
		
		/// <summary>
		/// Assumes the column is never DBNull, since the value is cast straight to int. Reading the
		/// current version of a row in the Deleted state throws, so each typed column getter here
		/// switches to DataRowVersion.Original in that case.
		/// </summary>
		public virtual int SiteID {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					return (int) row["SiteID"];
				} else {
					return (int) row["SiteID", DataRowVersion.Original];
				}
			}
			set {
				row["SiteID"] = value;
			}
		}
		/// <summary>
		/// Nullable int column exposed as SqlInt32: DBNull reads as SqlInt32.Null, and a stored 42
		/// reads as a SqlInt32 whose Value is 42.
		/// </summary>
		public virtual SqlInt32 ProjectID {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "ProjectID" ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["ProjectID"]);
					}
				} else {
					// IsNull with a column and a version checks the original value, which is the
					// same value the next line reads.
					if( row.IsNull( row.Table.Columns["ProjectID"], DataRowVersion.Original ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["ProjectID", DataRowVersion.Original]);
					}
				}
			}
			// SqlInt32.Null is stored as DBNull; any other value is unwrapped to a plain int
			// before it enters the row.
			set {
				if( value.IsNull ) {
					row["ProjectID"] = System.DBNull.Value;
				} else {
					row["ProjectID"] = value.Value;
				}
			}
		}
		public virtual string SiteName {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "SiteName" ) ) {
						return null;
					} else {
						return (string) row["SiteName"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["SiteName"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["SiteName", DataRowVersion.Original];
					}
				}
			}
			set {
				row["SiteName"] = value;
			}
		}
		public virtual string Creator {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "Creator" ) ) {
						return null;
					} else {
						return (string) row["Creator"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["Creator"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["Creator", DataRowVersion.Original];
					}
				}
			}
			set {
				row["Creator"] = value;
			}
		}
		public virtual SqlDateTime CreationDateTime {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "CreationDateTime" ) ) {
						return SqlDateTime.Null;
					} else {
						// Wraps the stored DateTime in SqlDateTime, whose constructor throws for
						// DateTime values outside its range, such as dates before 1753.
						return new SqlDateTime((DateTime) row["CreationDateTime"]);
					}
				} else {
					if( row.IsNull( row.Table.Columns["CreationDateTime"], DataRowVersion.Original ) ) {
						return SqlDateTime.Null;
					} else {
						return new SqlDateTime((DateTime) row["CreationDateTime", DataRowVersion.Original]);
					}
				}
			}
			set {
				if( value.IsNull ) {
					row["CreationDateTime"] = System.DBNull.Value;
				} else {
					row["CreationDateTime"] = value.Value;
				}
			}
		}
		public virtual SqlDateTime CompletionDateTime {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "CompletionDateTime" ) ) {
						return SqlDateTime.Null;
					} else {
						return new SqlDateTime((DateTime) row["CompletionDateTime"]);
					}
				} else {
					if( row.IsNull( row.Table.Columns["CompletionDateTime"], DataRowVersion.Original ) ) {
						return SqlDateTime.Null;
					} else {
						return new SqlDateTime((DateTime) row["CompletionDateTime", DataRowVersion.Original]);
					}
				}
			}
			set {
				if( value.IsNull ) {
					row["CompletionDateTime"] = System.DBNull.Value;
				} else {
					row["CompletionDateTime"] = value.Value;
				}
			}
		}
		public virtual string LastMaintUser {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "LastMaintUser" ) ) {
						return null;
					} else {
						return (string) row["LastMaintUser"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["LastMaintUser"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["LastMaintUser", DataRowVersion.Original];
					}
				}
			}
			set {
				row["LastMaintUser"] = value;
			}
		}
		public virtual SqlDateTime LastMaintDate {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "LastMaintDate" ) ) {
						return SqlDateTime.Null;
					} else {
						return new SqlDateTime((DateTime) row["LastMaintDate"]);
					}
				} else {
					if( row.IsNull( row.Table.Columns["LastMaintDate"], DataRowVersion.Original ) ) {
						return SqlDateTime.Null;
					} else {
						return new SqlDateTime((DateTime) row["LastMaintDate", DataRowVersion.Original]);
					}
				}
			}
			set {
				if( value.IsNull ) {
					row["LastMaintDate"] = System.DBNull.Value;
				} else {
					row["LastMaintDate"] = value.Value;
				}
			}
		}
		public virtual string Status {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "Status" ) ) {
						return null;
					} else {
						return (string) row["Status"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["Status"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["Status", DataRowVersion.Original];
					}
				}
			}
			set {
				row["Status"] = value;
			}
		}
		public virtual string Notes {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "Notes" ) ) {
						return null;
					} else {
						return (string) row["Notes"];
					}
				} else {
					if( row.IsNull( row.Table.Columns["Notes"], DataRowVersion.Original ) ) {
						return null;
					} else {
						return (string) row["Notes", DataRowVersion.Original];
					}
				}
			}
			set {
				row["Notes"] = value;
			}
		}
		public virtual SqlInt32 Version {
			get {
				if( row.RowState != DataRowState.Deleted ) {
					if( row.IsNull( "Version" ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["Version"]);
					}
				} else {
					if( row.IsNull( row.Table.Columns["Version"], DataRowVersion.Original ) ) {
						return SqlInt32.Null;
					} else {
						return new SqlInt32((int) row["Version", DataRowVersion.Original]);
					}
				}
			}
			set {
				if( value.IsNull ) {
					row["Version"] = System.DBNull.Value;
				} else {
					row["Version"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Parent side of the ProjectIDSite relation. Each read builds a new Project wrapper around
		/// the parent row, so two reads return different objects for the same row. A row with no
		/// parent gives null.
		/// </summary>
		public virtual Project Project {	//parent
			get {
				if( row.GetParentRow( DataSet.Relations["ProjectIDSite"] ) != null ) {
					return new Project(DataContext, row.GetParentRow( "ProjectIDSite" ));
				}
				return null;
			}
			set {
				if( value == null ) {
					// Passing null as the parent row removes the link to any project.
					row.SetParentRow( null, DataSet.Relations["ProjectIDSite"] );
				} else {
					row.SetParentRow( value.row, DataSet.Relations["ProjectIDSite"] );
				}
			}
		}
		/// <summary>
		/// Creates the cache once, then clears and refills that same instance, so code holding the
		/// collection sees the rebuilt contents. Each child row found through SiteIDMaterialList
		/// gets a fresh wrapper, and Parent is set to this object after filling.
		/// </summary>
		internal void refreshMaterialLists() {
			if( _MaterialLists == null ) {
				_MaterialLists = new MaterialListCollection();
			}
			_MaterialLists.Clear();
			DataRow[] rows;
			rows = row.GetChildRows( "SiteIDMaterialList" );
			foreach( DataRow r in rows ) {
				MaterialList element=new MaterialList(DataContext, r);
				_MaterialLists.Add(element);
			}
			_MaterialLists.Parent = this;
		}
		/// <summary>
		/// Built on the first read only. After that, the cache changes through AddMaterialList or
		/// when refreshMaterialLists runs again.
		/// </summary>
		public virtual MaterialListCollection MaterialLists {	//child collection
			get {
				if( _MaterialLists == null ) {
					refreshMaterialLists();
				}
				return _MaterialLists;
			}
		}
		/// <summary>
		/// Builds the cache first so the append below has a collection. A list whose row already
		/// has this row as parent is not added twice; its position in the cache is returned
		/// instead. Otherwise its row is reparented here, and the result of the collection's Add is
		/// returned.
		/// </summary>
		public virtual int AddMaterialList( MaterialList newMaterialList ) {
			if( _MaterialLists == null ) {
				refreshMaterialLists();
			}
			if( (DataRow) newMaterialList.row.GetParentRow( DataSet.Relations["SiteIDMaterialList"] ) == row ) {
				return _MaterialLists.IndexOf(newMaterialList);
			}
			newMaterialList.row.SetParentRow( row, DataSet.Relations["SiteIDMaterialList"] );
			return _MaterialLists.Add(newMaterialList);
		}
		/// <summary>
		/// Creates a row from the MaterialList table's schema, adds it to that table, then links it
		/// here through AddMaterialList and returns the wrapper.
		/// </summary>
		public virtual MaterialList NewMaterialList() {
			if( _MaterialLists == null ) {
				refreshMaterialLists();
			}
			MaterialList result = new MaterialList(DataContext, DataSet.Tables["MaterialList"].NewRow());
			DataSet.Tables["MaterialList"].Rows.Add( result.row );
			AddMaterialList(result);
			return result;
		}
	}
}
