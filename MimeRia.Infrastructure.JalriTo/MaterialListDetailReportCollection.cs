/*
 * Typed collection of MaterialListDetailReport objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListDetailReportCollection : MaterialListDetailReportCollectionOrmTemplate
	{
		public MaterialListDetailReportCollection () : base() {}
		
	}
}
