/*
 * Typed collection of GainReportXref objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class GainReportXrefCollection : GainReportXrefCollectionOrmTemplate
	{
		public GainReportXrefCollection () : base() {}
		
	}
}
