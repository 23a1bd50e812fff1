/*
 * Typed collection of JobToWorkflowAssignment objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class JobToWorkflowAssignmentCollection : JobToWorkflowAssignmentCollectionOrmTemplate
	{
		public JobToWorkflowAssignmentCollection () : base() {}
		
	}
}
