/*
 * Declares the ProcessStatus entity over one DataRow and its collection. Only this assembly can
 * build the entity from a row.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ProcessStatus : ProcessStatusOrmTemplate
	{
		internal ProcessStatus( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class ProcessStatusCollection : ProcessStatusCollectionOrmTemplate
	{
		public ProcessStatusCollection() :
			base()
		{        
		}
	}
}
