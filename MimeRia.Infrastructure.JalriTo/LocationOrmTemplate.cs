/*
 * Wraps one Location DataRow, exposing its key and its Location column as properties. It also
 * gives positional access and reflection-based name access to the same row, with DBNull shown as
 * null on reads.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using OrmLib;
	using System;
	using System.Data;
	using System.Data.SqlTypes;
	
	public abstract class LocationOrmTemplate : Business {
		
		internal LocationOrmTemplate(DataManager dataContext, DataRow ROW) : 
				base(dataContext) {
			this.row = ROW;
		}
		
		public object this[int index] {
			get {
				if ((this.row.IsNull(index) == true)) {
					return null;
				}
				else {
					return this.row[index];
				}
			}
			set {
				if ((value == null)) {
					this.row[index] = DBNull.Value;
				}
				else {
					this.row[index] = value;
				}
			}
		}
		
		/// <summary>
		/// Name lookup goes by C# member name, not by column name. this["PropertyLocation"] reaches
		/// the Location column, whereas this["Location"] finds no such property on this class and
		/// returns null unless a GetLocation method exists.
		/// </summary>
		public object this[string property] {
			get {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanRead == true))) {
					return pi.GetValue(this, null);
				}
				System.Reflection.MethodInfo mi;
				mi = this.GetType().GetMethod(("Get" + property), new Type[0]);
				if ((mi != null)) {
					return mi.Invoke(this, null);
				}
				return null;
			}
			set {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanWrite == true))) {
					pi.SetValue(this, value, null);
				}
				else {
					System.Reflection.MethodInfo mi;
					mi = this.GetType().GetMethod(("Set" + property), new Type[1] {
								value.GetType()});
					if ((mi != null)) {
						mi.Invoke(this, new object[1] {
									value});
					}
				}
			}
		}
		
		public virtual bool IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		
		/// <summary>
		/// Read-only key. A deleted row is read from its original version, because its current
		/// version cannot be read.
		/// </summary>
		public virtual int LocationID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					return ((int)(this.row["LocationID"]));
				}
				else {
					return ((int)(this.row["LocationID", DataRowVersion.Original]));
				}
			}
		}
		
		/// <summary>
		/// Maps the Location column under a different property name. DBNull reads as null, while
		/// the setter passes the string straight into the row without the null-to-DBNull mapping
		/// the indexer uses.
		/// </summary>
		public virtual string PropertyLocation {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("Location") == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Location"]));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["Location"], DataRowVersion.Original) == true)) {
						return null;
					}
					else {
						return ((string)(this.row["Location", DataRowVersion.Original]));
					}
				}
			}
			set {
				this.row["Location"] = value;
			}
		}
	}
}
