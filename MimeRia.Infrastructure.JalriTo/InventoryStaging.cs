/*
 * Wraps one InventoryStaging data row, keeping it in the inherited row field.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class InventoryStaging : InventoryStagingOrmTemplate
	{
		internal  InventoryStaging(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
}
