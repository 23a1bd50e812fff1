/*
 * A serializable, strongly typed collection of Workflow entities, built on the shared collection
 * base.
 */
using System;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class WorkflowCollection : bribeLioCollectionBase<Workflow>
    {
        public WorkflowCollection()
            : base()
        {
        }
    }
}
