/*
 * Declares the ProcessGroup entity over a DataRow and its collection. The entity constructor is
 * internal to this assembly.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ProcessGroup : ProcessGroupOrmTemplate
	{
		internal ProcessGroup( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class ProcessGroupCollection : ProcessGroupCollectionOrmTemplate
	{
		public ProcessGroupCollection() :
			base()
		{        
		}
	}
}
