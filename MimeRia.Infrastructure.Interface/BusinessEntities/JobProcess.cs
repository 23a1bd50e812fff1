/*
 * Holds one process step of a job: the Process, its status and group, start and end dates, the
 * template process it came from, and the IDs of the steps before and after it, with a serializable
 * collection type for lists. Everything is plain get and set except ProcessStatus, which is
 * created on demand.
 */
using System;
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class JobProcess : bribeLioBusinessEntityBase
    {
        #region MemberVariables

        /// <summary>
        /// Holds the jobProcessID .
        /// </summary>
        private int jobProcessID;

        private Process process;
        /// <summary>
        /// Holds the processStatus.
        /// </summary>
        private ProcessStatus processStatus;
        /// <summary>
        /// Holds the processGroup.
        /// </summary>
        private ProcessGroup processGroup;
        /// <summary>
        /// Holds the startDate.
        /// </summary>
        private DateTime startDate;
        /// <summary>
        /// Holds the endDate.
        /// </summary>
        private DateTime endDate;
        /// <summary>
        /// Exposed as TemplateWorkflowProcessID.
        /// </summary>
        private int templateProcessID;
        /// <summary>
        /// The predecessor and successor ID lists start null and are never created here, so callers
        /// must create them or check for null before adding.
        /// </summary>
        private List<int> predecessorIDs;
        private List<int> successorIDs;
        #endregion


        #region Properties

        public List<int> SuccessorIDs
        {
            get { return successorIDs; }
            set { successorIDs = value; }
        }
	
        public List<int> PredecessorIDs
        {
            get { return predecessorIDs; }
            set { predecessorIDs = value; }
        }
	
        public int TemplateWorkflowProcessID
        {
            get { return templateProcessID; }
            set { templateProcessID = value; }
        }
	

        /// <summary>
        /// Returns end date.
        /// </summary>
        public DateTime EndDate
        {
            get
            {
                return endDate;
            }
            set
            {
                endDate = value;
            }
        }
        /// <summary>
        /// Returns start date.
        /// </summary>
        public DateTime StartDate
        {
            get
            {
                // Both dates stay DateTime.MinValue until assigned.
                return startDate;
            }
            set
            {
                startDate = value;
            }
        }
        /// <summary>
        /// Exposes ProcessGroup property.
        /// </summary>
        public ProcessGroup ProcessGroup
        {
            get
            {
                return processGroup;
            }
            set
            {
                processGroup = value;
            }
        }
        #region Properties

        public ProcessStatus ProcessStatus
        {
            get
            {
                // Lazy creation means the getter never returns null: a job process with no status
                // assigned yields a new default ProcessStatus, which is then kept.
                if (processStatus == null)
                    processStatus = new ProcessStatus();

                return processStatus;
            }
            set
            {
                if (processStatus == null)
                    processStatus = new ProcessStatus();
                // The stored value is whatever was passed, null included; after null is set, the
                // next read replaces it with a new ProcessStatus.
                processStatus = value;
            }

        }

        public Process Process
        {
            get { return process; }
            set { process = value; }
        }
	
        public int JobProcessID
        {
            get { return jobProcessID; }
            set { jobProcessID = value; }
        }
        #endregion

        #endregion
    }
    /// <summary>
    /// Serializable typed list of JobProcess entries, the type held by Job.JobProcessCollection.
    /// </summary>
    [Serializable()]
    public class JobProcessCollection : bribeLioCollectionBase<JobProcess> { }
}
