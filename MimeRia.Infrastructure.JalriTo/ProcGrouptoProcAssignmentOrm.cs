/*
 * Declares the ProcessGroupToProcessAssignment entity, wrapping one DataRow from a DataManager,
 * and its collection, both deriving from OrmLib templates.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ProcessGroupToProcessAssignment : ProcessGroupToProcessAssignmentOrmTemplate
	{
		internal ProcessGroupToProcessAssignment( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class ProcessGroupToProcessAssignmentCollection : ProcessGroupToProcessAssignmentCollectionOrmTemplate
	{
		public ProcessGroupToProcessAssignmentCollection() :
			base()
		{        
		}
	}
}
