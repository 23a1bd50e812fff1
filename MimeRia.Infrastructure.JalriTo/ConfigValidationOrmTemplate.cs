/*
 * Exposes one DataRow as a ConfigValidation entity with null-aware properties over its columns.
 * Getters read the current row values, or the Original version once the row is marked Deleted,
 * because current values of a deleted DataRow cannot be read. Two indexers give raw access by
 * column position and reflective access by property name, the latter used by the collection's
 * generic FindBy and FilterBy.
 */
using System;
using System.Data;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class ConfigValidationOrmTemplate : Business
	{
		internal ConfigValidationOrmTemplate(DataManager dataContext, DataRow ROW) : base(dataContext)
		{
			row = ROW;


		}

		/// <summary>
		/// Maps DBNull to null on read and null to DBNull on write, so callers of this indexer
		/// never see DBNull.Value.
		/// </summary>
		public object this[int index]
		{
			get
			{
				if (row.IsNull( index ))
					return null;

				return row[index];
			}
			set
			{
				if (value == null)
					row[ index ] = System.DBNull.Value;
				else
					row[ index ] = value;
			}
		}

		/// <summary>
		/// Tries a readable public property first, then a parameterless method named Get plus the
		/// name; for "Foo" that is property Foo, then GetFoo(), else null.
		/// </summary>
		public object this[ string property ]
		{
			get 
			{
				System.Type type = this.GetType();
				System.Reflection.PropertyInfo info = type.GetProperty( property );
	
				if ((info != null) && info.CanRead)
					return info.GetValue(this, null);
				else
				{
					System.Reflection.MethodInfo minfo = type.GetMethod( "Get" + property, new Type[]{} );
					if (minfo != null)
						return minfo.Invoke( this, null );
					else
						return null;
				}
			}

			set 
			{
				System.Type type = this.GetType();
				System.Reflection.PropertyInfo info = type.GetProperty( property );
	
				if ((info != null) && info.CanWrite)
					info.SetValue(this, value, null);
				else
				{
					// The Set method is picked by the runtime type of value, so value must be
					// non-null on this path.
					System.Reflection.MethodInfo minfo = type.GetMethod( "Set" + property, new Type[]{value.GetType()} );
					if (minfo != null)
						minfo.Invoke( this, new object[] {value} );
				}
			}
 		}

		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted;
		}	

		public virtual int ID
		{
			// The cast requires a non-null ID column; deleted rows read it from the Original
			// version.
			get { if (row.RowState != DataRowState.Deleted)
					  return (int)row[ "ID" ];
				  else
					  return (int)row[ "ID", DataRowVersion.Original ]; 
				  }
		}

		public virtual string SYREVANKey
		{
			get { if (row.RowState != DataRowState.Deleted)
			{
					  if (!(row.IsNull( "SYREVANKey" )))
						return (string)row[ "SYREVANKey" ];
					  else
						return null; 
			}else{
					  // The null check also uses the Original version, since the column may have
					  // been null before deletion.
					  if (!(row.IsNull( row.Table.Columns[ "SYREVANKey"], DataRowVersion.Original )))
						  return (string)row[ "SYREVANKey", DataRowVersion.Original ]; 
					  else
						  return null; 
			}}
			// Writes the current version only; the Original version read for deleted rows keeps
			// the value from before the last AcceptChanges.
			set { row[ "SYREVANKey" ] = value; }
		}

		public virtual string DisplayName
		{
			get { if (row.RowState != DataRowState.Deleted)
			{
					  if (!(row.IsNull( "DisplayName" )))
						return (string)row[ "DisplayName" ];
					  else
						return null; 
			}else{
					  if (!(row.IsNull( row.Table.Columns[ "DisplayName"], DataRowVersion.Original )))
						  return (string)row[ "DisplayName", DataRowVersion.Original ]; 
					  else
						  return null; 
			}}
			set { row[ "DisplayName" ] = value; }
		}

		public virtual string ValueRange
		{
			get { if (row.RowState != DataRowState.Deleted)
			{
					  if (!(row.IsNull( "ValueRange" )))
						return (string)row[ "ValueRange" ];
					  else
						return null; 
			}else{
					  if (!(row.IsNull( row.Table.Columns[ "ValueRange"], DataRowVersion.Original )))
						  return (string)row[ "ValueRange", DataRowVersion.Original ]; 
					  else
						  return null; 
			}}
			set { row[ "ValueRange" ] = value; }
		}

		public virtual string Validator
		{
			get { if (row.RowState != DataRowState.Deleted)
			{
					  if (!(row.IsNull( "Validator" )))
						return (string)row[ "Validator" ];
					  else
						return null; 
			}else{
					  if (!(row.IsNull( row.Table.Columns[ "Validator"], DataRowVersion.Original )))
						  return (string)row[ "Validator", DataRowVersion.Original ]; 
					  else
						  return null; 
			}}
			set { row[ "Validator" ] = value; }
		}
	}
}
