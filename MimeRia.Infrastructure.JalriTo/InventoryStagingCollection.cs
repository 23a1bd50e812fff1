/*
 * Typed collection of InventoryStaging objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class InventoryStagingCollection : InventoryStagingCollectionOrmTemplate
	{
		public InventoryStagingCollection () : base() {}
		
	}
}
