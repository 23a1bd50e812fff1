/*
 * Serializable lookup types for workflow job groups and job locations, plus a collection of job
 * groups. Each shows its name through ToString. Only a job group defines equality: two groups are
 * equal when both their name and their ID match.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class WorkflowJobGroup
    {
        int jobGroupId;
        string jobGroupName;

        public int JobGroupId
        {
            get { return jobGroupId; }
            set { jobGroupId = value; }
        }

        public string JobGroupName
        {
            get { return jobGroupName; }
            set { jobGroupName = value; }
        }

        public override string ToString()
        {
            return jobGroupName;
        }

        public override int GetHashCode()
        {
            // Hashes only the name, which stays consistent with Equals because equal groups always
            // share a name; a null name hashes to 0.
            return jobGroupName == null ? 0 : jobGroupName.GetHashCode();
        }

        public override bool Equals(object obj)
        {
            // Requires the exact type, so an instance of a derived class never equals a
            // WorkflowJobGroup.
            if (obj == null || !obj.GetType().Equals(typeof(WorkflowJobGroup)))
            {
                return false;
            }
            else
            {
                WorkflowJobGroup wfJobGrp = (WorkflowJobGroup)obj;
                if (this.jobGroupName == wfJobGrp.jobGroupName && this.jobGroupId == wfJobGrp.jobGroupId)
                    return true;
                else
                    return false;
            }
        }
    }
    /// <summary>
    /// Unlike WorkflowJobGroup it keeps reference equality, so two locations with the same ID and
    /// name are still different objects.
    /// </summary>
    [Serializable()]
    public class JobLocation
    {
        int jobLocationId;
        string jobLocationName;

        public int JobLocationId
        {
            get { return jobLocationId; }
            set { jobLocationId = value; }
        }

        public string JobLocationName
        {
            get { return jobLocationName; }
            set { jobLocationName = value; }
        }
        public override string ToString()
        {
            return jobLocationName;
        }
    }

    [Serializable()]
    public class WorkflowJobGroupCollection : bribeLioCollectionBase<WorkflowJobGroup>
    {
        public WorkflowJobGroupCollection()
            : base()
        {
        }
    }
}
