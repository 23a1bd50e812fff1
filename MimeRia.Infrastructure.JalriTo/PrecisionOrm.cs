/*
 * Declares the Precision entity over one DataRow and its collection. Only this assembly can build
 * the entity from a row.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class Precision : PrecisionOrmTemplate
	{
		internal Precision( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class PrecisionCollection : PrecisionCollectionOrmTemplate
	{
		public PrecisionCollection() :
			base()
		{        
		}
	}
}
