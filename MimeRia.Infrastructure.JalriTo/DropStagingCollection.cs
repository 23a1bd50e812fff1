/*
 * Typed collection of DropStaging objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class DropStagingCollection : DropStagingCollectionOrmTemplate
	{
		public DropStagingCollection () : base() {}
		
	}
}
