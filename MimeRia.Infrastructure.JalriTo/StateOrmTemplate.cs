/*
 * Maps State entities to the tblState table, registering three fields in Fields inside LoadSchema.
 * Each typed property reads and writes through the entry whose key matches its own name. The
 * LoadByPrimaryKey overloads box the key and pass it to the inherited object-typed overload.
 */
using System.Data;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class StateOrmTemplate : OrmLib.OrmBase
    {

		public StateOrmTemplate()
		{
		}

		public StateOrmTemplate(int stateID)
		{
			// The constructor ignores the bool that reports whether the load succeeded.
			this.LoadByPrimaryKey(stateID);
		}
		

		protected override void LoadSchema()
		{
			this.TableName = "tblState";
			this.Fields.Add("StateID", new OrmLib.FieldMap("StateID", System.Data.SqlDbType.Int, 0, 10, false, this));
			this.Fields.Add("PropertyState", new OrmLib.FieldMap("PropertyState", System.Data.SqlDbType.VarChar, 0, 50, true, this));
			this.Fields.Add("SortOrder", new OrmLib.FieldMap("SortOrder", System.Data.SqlDbType.Int, 0, 10, true, this));
		}
		
		#region public properties

		public System.Data.SqlTypes.SqlInt32 StateID
		{
			get
			{
				// The getter throws InvalidCastException if the stored field value is not a
				// SqlInt32.
				return ((System.Data.SqlTypes.SqlInt32)(base.Fields["StateID"].Value));
			}
			set
			{
				base.Fields["StateID"].Value = value;	
			}
		}
		
		public System.Data.SqlTypes.SqlString PropertyState
		{
			get
			{
				return ((System.Data.SqlTypes.SqlString)(base.Fields["PropertyState"].Value));
			}
			set
			{
				base.Fields["PropertyState"].Value = value;	
			}
		}
		
		public System.Data.SqlTypes.SqlInt32 SortOrder
		{
			get
			{
				return ((System.Data.SqlTypes.SqlInt32)(base.Fields["SortOrder"].Value));
			}
			set
			{
				base.Fields["SortOrder"].Value = value;	
			}
		}
		
		#endregion

		#region public methods
		public bool LoadByPrimaryKey(int stateID)
		{
			// Casting to object sends the call to the inherited overload. Without the cast, the
			// call would resolve back to this method and recurse.
			return this.LoadByPrimaryKey((object)stateID);
		}

		public bool LoadByPrimaryKey(string sStateID)
		{
			// The string is passed on without parsing, so this class does not convert it to a
			// number.
			return this.LoadByPrimaryKey((object)sStateID);
		}
		#endregion

	}
}
