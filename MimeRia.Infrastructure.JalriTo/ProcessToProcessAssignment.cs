/*
 * Declares the ProcessToProcessAssignment entity over its OrmLib template. It wraps one DataRow
 * from a DataManager.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ProcessToProcessAssignment : ProcessToProcessAssignmentOrmTemplate
	{
		internal ProcessToProcessAssignment( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
}
