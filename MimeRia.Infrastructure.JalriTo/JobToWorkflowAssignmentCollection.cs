/*
 * Concrete, serializable collection of JobToWorkflowAssignment entities; all lookup, filter and
 * sort behaviour comes from its template base class.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
    using System.Data.SqlTypes;
    using OrmLib;

	[Serializable]
	[TypedCollection(typeof(JobToWorkflowAssignment))]
    public class JobToWorkflowAssignmentCollection : JobToWorkflowAssignmentCollectionOrmTemplate
    {
        // Default construtor:
        public JobToWorkflowAssignmentCollection()
        {
        }
    }
}
