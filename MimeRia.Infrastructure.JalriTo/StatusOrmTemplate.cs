/*
 * Maps Status entities to the tblStatus table by registering three fields in LoadSchema. The typed
 * properties get and set values through Fields entries keyed by the property names. The
 * LoadByPrimaryKey overloads box the key and pass it to the inherited object-typed loader.
 */
using System.Data;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public abstract class StatusOrmTemplate : OrmLib.OrmBase
    {

		public StatusOrmTemplate()
		{
		}

		public StatusOrmTemplate(int statusID)
		{
			// The bool that tells whether the load succeeded is discarded here.
			this.LoadByPrimaryKey(statusID);
		}
		

		protected override void LoadSchema()
		{
			this.TableName = "tblStatus";
			this.Fields.Add("StatusID", new OrmLib.FieldMap("StatusID", System.Data.SqlDbType.Int, 0, 10, false, this));
			// The Fields key is "PropertyStatus" but the FieldMap is given the name "Status", and
			// the property getter and setter look up the key.
			this.Fields.Add("PropertyStatus", new OrmLib.FieldMap("Status", System.Data.SqlDbType.VarChar, 0, 50, true, this));
			this.Fields.Add("SortOrder", new OrmLib.FieldMap("SortOrder", System.Data.SqlDbType.Int, 0, 10, true, this));
		}
		
		#region public properties

		public System.Data.SqlTypes.SqlInt32 StatusID
		{
			get
			{
				return ((System.Data.SqlTypes.SqlInt32)(base.Fields["StatusID"].Value));
			}
			set
			{
				base.Fields["StatusID"].Value = value;	
			}
		}
		
		public System.Data.SqlTypes.SqlString PropertyStatus
		{
			get
			{
				return ((System.Data.SqlTypes.SqlString)(base.Fields["PropertyStatus"].Value));
			}
			set
			{
				base.Fields["PropertyStatus"].Value = value;	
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
		public bool LoadByPrimaryKey(int statusID)
		{
			// The object cast selects the inherited overload. Without it, this method would call
			// itself again.
			return this.LoadByPrimaryKey((object)statusID);
		}

		public bool LoadByPrimaryKey(string sStatusID)
		{
			// The text is passed on without being parsed here.
			return this.LoadByPrimaryKey((object)sStatusID);
		}
		#endregion

	}
}
