/*
 * Wraps one MaterialListDetailSeq data row, keeping it in the inherited row field.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListDetailSeq : MaterialListDetailSeqOrmTemplate
	{
		internal  MaterialListDetailSeq(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
}
