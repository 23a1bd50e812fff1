/*
 * A serializable job type holding an ID, a name and an EntityAction, plus its collection type. The
 * EntityAction starts as UnChanged, and only an explicit assignment changes it, because the ID and
 * name setters do not touch it.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class WorkflowJobType
    {
        int jobTypeId;
        string jobTypeName;
        EntityAction entityAction = MimeRia.Infrastructure.Interface.BusinessEntities.EntityAction.UnChanged;

        public int JobTypeId
        {
            get { return jobTypeId; }
            set { jobTypeId = value; }
        }

        public string JobTypeName
        {
            get { return jobTypeName; }
            set { jobTypeName = value; }
        }

        public override string ToString()
        {
            // Returns null when no name has been set.
            return jobTypeName;
        }

        public EntityAction EntityAction
        {
            get { return entityAction; }
            set { entityAction = value; }
        }
    }

    [Serializable()]
    public class WorkflowJobTypeCollection : bribeLioCollectionBase<WorkflowJobType>
    {
        public WorkflowJobTypeCollection()
            : base()
        {
        }
    }
}
