/*
 * Wraps one MaterialList data row, keeping it in the inherited row field.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialList : MaterialListOrmTemplate
	{
		internal  MaterialList(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
}
