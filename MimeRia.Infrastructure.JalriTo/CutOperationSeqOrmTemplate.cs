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
	public abstract class CutOperationSeqOrmTemplate : Business{

      internal CutOperationSeqOrmTemplate(DataManager dataContext, DataRow ROW):
         base(dataContext) {
         // Every column getter and setter reads this row, so it must be set before any property is
         // touched.
         this.row = ROW;
      }

      /// <summary>
      /// This allow reads/writes into the underlying DataSet via table columns
      /// </summary>
      public object this[int index] {
         // A database null comes back as a C# null, so callers never see DBNull.Value.
         get { 
            if (row.IsNull(index))
               return null;
            else
               return row[index]; 
         }
         // A C# null is stored as DBNull.Value so the column reads as null again.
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
         // A public readable property wins over a parameterless Get method of the same name; if
         // neither exists the result is null, not an exception.
         get {
            // first try for an actual property
            PropertyInfo TargetProperty = GetType().GetProperty(property);
            if(null != TargetProperty && TargetProperty.CanRead)
               return TargetProperty.GetValue(this, null);
            // not a property; try for Get-type method
            MethodInfo TargetMethod = GetType().GetMethod("Get" + property, new Type[]{});
            if(null != TargetMethod)
               return TargetMethod.Invoke(this, null);
            return null;
         }
         // A writable property is tried first; the Set method is looked up by the exact runtime
         // type of the value.
         set {
            // first try for an actual property
            PropertyInfo TargetProperty = GetType().GetProperty(property);
            if(null != TargetProperty && TargetProperty.CanWrite){
               TargetProperty.SetValue(this, value, null);
               return;
            }
            // not a property; try for Set-type method
            MethodInfo TargetMethod = null == value ? null : GetType().GetMethod("Set" + property, new Type[]{value.GetType()});
            if(null != TargetMethod)
               TargetMethod.Invoke(this, new object[]{value});
         }
      }

      // true when object is Row.RowState == Deleted
      public virtual bool IsDeleted(){
         return row.RowState == DataRowState.Deleted;
      }

		
		// column sequence
		public virtual int sequence {
			get{ 
				// A deleted row only exposes its Original version; reading the current version of
				// a deleted row throws.
				if( DataRowState.Deleted != row.RowState)
					return (int)row["sequence"]; 
				else
					return (int)row["sequence", DataRowVersion.Original];
			}
		}
		// column DummyName
		public virtual string DummyName {
			get{ 
				if( DataRowState.Deleted != row.RowState){
					if(!row.IsNull("DummyName"))
						return (string)row["DummyName"]; 
					else
						return null;
				}else{
					// Null checks on a deleted row must also name the Original version, or the
					// check itself throws.
					if(!row.IsNull(row.Table.Columns["DummyName"], DataRowVersion.Original))
						return (string)row["DummyName", DataRowVersion.Original];
					else
						return null;
				}
			}
			set{row["DummyName"] = value;}
		}

	}
}
