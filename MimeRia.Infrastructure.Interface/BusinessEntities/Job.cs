/*
 * Represents a job node in the PSJ hierarchy: the constructor tags it as PSJNodeType.Job, JobID
 * and JobName read and write the base ChildID and description, and the rest holds scheduling,
 * grouping, location, outfeed and plan details. Setting ProductCollection updates the inherited
 * hasChildren flag, and changing Status calls FirePropertyChangedEvent. Equality and hashing use
 * only JobID, and JobCollection compares two lists job by job in order.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using Microsoft.Practices.ObjectBuilder;

using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class Job : PSJBase
    {
        #region Members

        private ProductCollection productCollection;
        private System.DateTime shipDate;
        private MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status status;
        private MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState state;
        private WorkflowJobGroup jobGroup;
        private WorkflowJobType workflowJobType;
        private JobProcessCollection jobProcessCollection;
        private System.DateTime creationDate;
        private JobLocation jobLocation;
        private OutfeedOptimization outfeedOptimization;
        string notes = string.Empty;
        private string size = string.Empty;
        private string jobSubType = string.Empty;
        private string jobNumber = string.Empty;
        private string panelLevel;
        private string planName;
        private string project = string.Empty;
        private string site = string.Empty;
        [IgnoreColumn()]
        private int siteId;
        #endregion

        #region Constructors

        public Job()
        {
            NodeType = PSJNodeType.Job;
        }

        #endregion

        #region Properties

        [IgnoreColumn()]
        public int JobID
        {
            // No field of its own: reading or writing JobID reads or writes the base ChildID, so
            // the two always hold the same value.
            get { return ChildID; }
            set { ChildID = value; }
        }

        public int SiteId
        {
            get { return siteId; }
            set { siteId = value; }
        }

        public string JobName
        {
            // Likewise stored in the inherited description field.
            get { return description; }
            set { description = value; }
        }

        public WorkflowJobGroup JobGroup
        {
            get { return jobGroup; }
            set { jobGroup = value; }
        }

        public WorkflowJobType WorkflowJobType
        {
            get { return workflowJobType; }
            set { workflowJobType = value; }
        }

        [IgnoreColumn()]
        public JobProcessCollection JobProcessCollection
        {
            get { return jobProcessCollection; }
            set { jobProcessCollection = value; }
        }

        [IgnoreColumn()]
        public MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState State
        {
            get { return state; }
            set { state = value; }
        }

        public string JobSubType
        {
            get { return jobSubType; }
            set { jobSubType = value; }
        }

        public string JobNumber
        {
            get { return jobNumber; }
            set { jobNumber = value; }
        }

        public OutfeedOptimization OutfeedOptimization
        {
            get { return outfeedOptimization; }
            set { outfeedOptimization = value; }
        }

        public JobLocation JobLocation
        {
            get { return jobLocation; }
            set { jobLocation = value; }
        }

        public string Notes
        {
            get { return notes; }
            set { notes = value; }
        }

        [IgnoreColumn()]
        public DateTime CreationDate
        {
            get { return creationDate; }
            set { creationDate = value; }
        }

        public DateTime ShipDate
        {
            get { return shipDate; }
            set { shipDate = value; }
        }

        [IgnoreColumn()]
        public ProductCollection ProductCollection
        {
            get { return productCollection; }
            // hasChildren is true only when the new collection has at least one product; assigning
            // null throws a NullReferenceException because Count is read.
            set { productCollection = value; hasChildren = (productCollection.Count > 0); }
        }

        public override MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status Status
        {
            get { return status; }
            set
            {
                // The event is raised only on a real change and before the field is assigned, so
                // while it runs the Status getter still returns the old value; the new value is
                // passed as the argument.
                if (status != value)
                    FirePropertyChangedEvent(value);
                status = value;
            }
        }

        public string Size
        {
            get { return size; }
            set { size = value; }
        }

        [IgnoreColumn()]
        public string PlanLevel
        {
            // PlanLevel is backed by the field panelLevel.
            get { return panelLevel; }
            set { panelLevel = value; }
        }

        [IgnoreColumn()]
        public string PlanName
        {
            get { return planName; }
            set { planName = value; }
        }

        [IgnoreColumn()]
        public string Project
        {
            get { return project; }
            set { project = value; }
        }

        [IgnoreColumn()]
        public string Site
        {
            get { return site; }
            set { site = value; }
        }

        #endregion
        #region Overrides
        /// <summary>
        /// Two jobs are equal when their JobID matches. A non-Job argument or null
        /// returns false.
        /// </summary>
        public override bool Equals(object obj)
        {
            // The as cast returns null for other types, so no cast exception can occur; jobs with
            // the same JobID are equal even if every other property differs.
            Job temp = obj as Job;
            return temp != null && this.JobID == temp.JobID;
        }

        public override int GetHashCode()
        {
            // Built from the string form of JobID so equal jobs hash alike; changing JobID while a
            // job is a key in a hashed collection leaves it under the old hash.
            return JobID.ToString().GetHashCode();
        }

        #endregion
    }


    [Serializable()]
    public class JobCollection : bribeLioCollectionBase<Job>
    {
        #region Methods

        public override bool Equals(object obj)
        {

            JobCollection collection = obj as JobCollection;
            // Null, a different type or a different count ends the comparison early with false.
            if (collection == null || collection.Count != this.Count)
            {
                return false;
            }

            // Items are compared position by position with bribeLioReflectionHelper.IsEqual, so
            // the same jobs in a different order make the collections unequal; two empty
            // collections are equal.
            for (int i = 0; i <= this.Count - 1; i++)
            {
                if (!bribeLioReflectionHelper.IsEqual(collection[i], this[i]))
                    return false;
            }
            return true;

        }

        #endregion
    }
}
