/*
 * Holds one tracked job's id, name, length, process status and site name, with equality and
 * hashing based on the job id alone.
 */
using System;
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class TrackingJob : bribeLioBusinessEntityBase
    {
        private int jobID;
        private string jobName; 
        private double jobLength; 
        private ProcessStatus processStatus;
        private string siteName;
        
        public string SiteName
        {
            get
            {
                return siteName;
            }
            set
            {
                siteName = value;
            }
        }

        public ProcessStatus ProcessStatus
        {
            get { return processStatus; }
            set { processStatus = value; }
        }

        public double JobLength
        {
            get { return jobLength; }
            set { jobLength = value; }
        }

        public string JobName
        {
            get { return jobName; }
            set { jobName = value; }
        }

        public int JobID
        {
            get { return jobID; }
            set { jobID = value; }
        }

        public override int GetHashCode()
        {
            // The hash code is JobID itself, so it agrees with Equals: jobs with equal ids hash
            // alike.
            return JobID;
        }

        public override bool Equals(object obj)
        {
            // Only jobID is compared, so two TrackingJob objects with id 5 but different names or
            // statuses are equal; null and objects of other types give false.
            return obj is TrackingJob &&  jobID == ((TrackingJob)obj).jobID;
        }


    }
}
