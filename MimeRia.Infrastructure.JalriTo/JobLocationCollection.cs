/*
 * Typed collection of JobLocation objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class JobLocationCollection : JobLocationCollectionOrmTemplate
	{
		public JobLocationCollection () : base() {}
		
	}
}
