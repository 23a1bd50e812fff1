/*
 * A serializable entity that groups one workflow's ID, its job group, its job type and its
 * collection of processes.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class Workflow : bribeLioBusinessEntityBase
    {
        int workflowID;
        WorkflowJobGroup jobGroup;
        WorkflowJobType jobType;
        /// <summary>
        /// Stays null until a caller assigns a collection.
        /// </summary>
        WorkflowProcessCollection workflowProcesses = null;

        public WorkflowProcessCollection WorkflowProcessCollection
        {
            get { return workflowProcesses; }
            set { workflowProcesses = value; }
        }

        public WorkflowJobType WorkflowJobType
        {
            get { return jobType; }
            set { jobType = value; }
        }

        public WorkflowJobGroup WorkflowJobGroup
        {
            get { return jobGroup; }
            set { jobGroup = value; }
        }

        public int WorkflowID
        {
            get { return workflowID; }
            set { workflowID = value; }
        }
    }
}
