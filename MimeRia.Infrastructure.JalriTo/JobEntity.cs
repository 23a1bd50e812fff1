/*
 * Carries one job's display and sorting data and, when built with a job id, reads that data from
 * the database. PopulateData fills the fields from the project grouping, the material list with
 * its site and project, and the newest work order. GetUniqueName derives the next free numbered
 * copy name within a site, and GetProductIDs lists the job's distinct product ids. CompareTo
 * orders entities by project group, project, site and list name, which is how collections of them
 * are sorted. The parameterless constructor leaves the DataManager unset, so such instances only
 * hold values set through the properties.
 */
using System;
using OrmLib;
using System.Collections;

namespace MimeRia.Infrastructure.JalriTo {
	/// <summary>
	/// Job entity that contain all the state and data of any job
	/// </summary>
	public class JobEntity : IComparable {
		private String projectGroup;
		private String site;
		private String job;
		private DateTime deliveryDate;
		private String altJob;
		private String project;
		private String planLevel;
		private String jobType;
		private String outfeedOptimization;
		private String materialListName;
		private string jobID;
		private DateTime lastBatchedDate;
		private string orginalJobID;
		private JobStatus state;
		private string iddKey;
		private bool isDeleted;
		private string jobStatus;
		private int siteId;
		private int version;
        /// <summary>
        /// Only the constructors that take a job id set this; the instance methods that query the
        /// database depend on it.
        /// </summary>
        private DataManager dbmgr;
        private int uid;
        private int parentID;

        public int ParentID {
            get { return parentID; }
            set { parentID = value; }
        }
		public int Version {
			get { return version; }
			set { version = value; }
		}

		public string IddKey {
			get { return iddKey; }
			set { iddKey = value; }
		}
        public int Uid {
            get { return uid; }
            set { uid = value; }
        }
		public bool IsDeleted {
			get { return isDeleted; }
			set { isDeleted = value; }
		}

		public string ProjectGroup {
			get { return projectGroup; }
			set { projectGroup = value; }
		}
		public string Project {
			get { return project; }
			set { project = value; }
		}
		public string Site {
			get { return site; }
			set { site = value; }
		}
		public int SiteId {
			get { return siteId; }
			set { siteId = value; }
		}
		public string Job {
			get { return job; }
			set { job = value; }
		}
		public DateTime DeliveryDate {
			get { return deliveryDate; }
			set { deliveryDate = value; }
		}

		public string AltJob {
			get { return altJob; }
			set { altJob = value; }
		}

		public string PlanLevel {
			get { return planLevel; }
			set { planLevel = value; }
		}

		public string OutfeedOptimization {
			get { return outfeedOptimization; }
			set { outfeedOptimization = value; }
		}
		public string MaterialListName {
			get { return materialListName; }
			set { materialListName = value; }
		}
		public string JobID {
			get { return jobID; }
			set { jobID = value; }
		}
		public JobStatus Status {
			get { return state; }
			set { state = value; }
		}

		public string JOBStatus {
			get { return jobStatus; }
			set { jobStatus = value; }
		}

		/// <summary>
		/// Leaves dbmgr null, so PopulateData and GetUniqueName throw on it and GetProductIDs
		/// returns null.
		/// </summary>
		public JobEntity() {

		}
		public DateTime LastBatchedDate {
			get { return lastBatchedDate; }
			set { lastBatchedDate = value; }
		}

		public string OrginalJobID {
			get { return orginalJobID; }
			set { orginalJobID = value; }
		}
        
        /// <summary>
		/// Constructor
		/// </summary>
		/// <param name="jobID">The job ID</param>
		public JobEntity(string jobID) {
			this.jobID = jobID;
			dbmgr = new DataManager(Config.Dsn);
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="jobID">The job ID</param>
		/// <param name="connString">The connection string</param>
		public JobEntity(string jobID, string connString) {
			this.jobID = jobID;
			dbmgr = new DataManager(connString);
		}


		/// <summary>
		/// Populate all the data i.e retrive it from the DB and store it here.
		/// </summary>
		public JobStatus PopulateData() {
            // The grouping row whose ChildID is this job and whose ImageIndex is 4 supplies the
            // deleted flag, uid, parent id and full path.
            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, jobID, MatchType.Exact);
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, 4, MatchType.Exact);
            ProjectGrouping pg = dbmgr.GetProjectGrouping();

            // A deleted grouping ends the call early. Only isDeleted is set, the other fields keep
            // their values, and UNDEFINED is returned instead of the stored state.
            if (pg.IsDelete == true){
                this.isDeleted = true;
                return JobStatus.UNDEFINED;
            }

			// get info from the MaterialList table
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobID, MatchType.Exact);
			MaterialList ml = dbmgr.GetMaterialList(new DataManagerBase.FetchPathRelation[] {
													FetchPath.MaterialList.Site, 
													FetchPath.MaterialList.Site.Project,
													FetchPath.MaterialList.Site.Project.ProjectGrouping
												});
			this.site = ml.Site.SiteName;
			this.job = ml.MaterialListName;
            // This is built from the grouping's full path alone, because GetProjectPath does not
            // read its site and job arguments.
            this.projectGroup = GetProjectPath(pg.FullName, site, job);
			this.project = ml.Site.Project.ProjectName;
			// The value goes through its string form and DateTime.Parse, so it is read back under
			// the current culture.
			this.deliveryDate = DateTime.Parse(ml.DeliveryDateTime.ToString());
			this.altJob = ml.AltJobNo;
            this.uid = pg.Uid;
			this.siteId = Convert.ToInt32(ml.SiteID.ToString());
			this.planLevel = ml.PlanLevel;
            this.jobStatus = ml.Status;
			this.materialListName = ml.MaterialListName;
			this.outfeedOptimization = ml.OutfeedOptimization;
			this.iddKey = ml.IDDKey;
			// Enum.Parse is case-sensitive here and throws ArgumentException if the stored state
			// is not a JobStatus name.
			this.state = (JobStatus)Enum.Parse(typeof(JobStatus), ml.State);
            this.parentID = (int)pg.ParentID;
			// For the lastBatchedDate,
			// we will need to gather the data from the WorkOrder table for all the
			// matching value of materialListId and used the latest one 
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList.Columns.MaterialListID,
									jobID, MatchType.Exact);
			WorkOrderCollection workOrderCol = dbmgr.GetWorkOrderCollection(new DataManagerBase.FetchPathRelation[] {
												FetchPath.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList }
												).SortByCreationDateTime(SortDirection.Descending);
			// for descending order, the first one is the latest one
			if (workOrderCol.Count > 0) {
				// With no work orders, lastBatchedDate stays as it was, which is DateTime.MinValue
				// for a fresh entity.
				this.lastBatchedDate = (DateTime)workOrderCol[0].CreationDateTime;
			}

			return this.state;
		}

        /// <summary>
        /// Drops the last path segment, then returns everything from just after the first backslash
        /// up to and including the last remaining one. For "Root\Group\Sub\Site\Job" the result is
        /// "Group\Sub\", trailing backslash included. A path with one or two backslashes gives an
        /// empty string, and a path with none throws ArgumentOutOfRangeException from Substring.
        /// </summary>
        public static string GetProjectPath(string fullName, string sitename, string jobName) {
            int i1 = fullName.LastIndexOf("\\");
            fullName = fullName.Substring(0, i1);
            i1 = fullName.LastIndexOf("\\");
            int start = fullName.IndexOf("\\");
            return fullName.Substring(start + 1, i1 - start);
        }
		#region IComparable Members
        /// <summary>
        /// Compares the concatenation of project group, project, site and list name using
        /// culture-sensitive String.Compare, with null fields counting as empty. Any object that is
        /// not a JobEntity compares as -1, so this entity sorts before it.
        /// </summary>
        public int CompareTo(object other) {
			if (other is JobEntity) {
				JobEntity entity = (JobEntity)other;
                string thisKey = projectGroup + project + site + materialListName;
                string otherKey = entity.projectGroup + entity.project + entity.site + entity.materialListName;
				// if "this" precedes entity in 
				// collation order, return -1
				// if this == entity, return 0
				// if this follows entity in collation order, return 1
                return String.Compare(thisKey, otherKey);
			}
			return -1; // can't compare different types
		}
		#endregion

        /// <summary>
        /// Separator between a job name and its copy number, for example the '-' in "Wall-2".
        /// </summary>
        private static char separator = '-';
        /// <summary>
        /// Opens its own DataManager on the given connection string, so no JobEntity instance is
        /// needed.
        /// </summary>
        public static string GetUniqueName(string jobName, string siteID, string connectionStr) {
            DataManager dm = new DataManager(connectionStr);
            return GetClonedUniqueName(jobName, siteID, dm);            
        }

        /// <summary>
        /// Reads this job's name and site id by jobID and passes them, with this entity's manager,
        /// to the shared routine.
        /// </summary>
        public string GetUniqueName() {
            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobID, MatchType.Exact);
            MaterialList ml = dbmgr.GetMaterialList(new DataManagerBase.FetchPathRelation[] { });
            return GetClonedUniqueName(ml.MaterialListName, ml.SiteID.ToString(), dbmgr);
        }

        /// <summary>
        /// Finds the highest copy number already used for this name in the same site and returns
        /// the name with the next number. The search pattern is the prefix plus "-%" when the
        /// name's suffix is an integer different from its prefix; otherwise it is the whole name
        /// plus "%". The pattern is matched with MatchType.Like, and if nothing matches the name is
        /// returned unchanged.
        /// </summary>
        private static string GetClonedUniqueName(string jobName, string siteId, DataManager dbmgr) {
            string suffix = Util.GetSuffix(jobName, separator);
            string prefix = Util.GetPrefix(jobName, separator);

            string name = string.Empty;
            if (Util.isInteger(suffix) && suffix != prefix) {
                name = prefix + "-" + "%";
            } else {
                name = jobName + "%";
            }

            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.SiteID, siteId, MatchType.Exact);
            dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListName, name, MatchType.Like);
            // The descending sort does not change the result, because the loop checks every row
            // and keeps the largest number.
            MaterialListCollection mlCol = dbmgr.GetMaterialListCollection().SortBy("MaterialListName", SortDirection.Descending);
            if (mlCol.Count == 0) {
                return jobName;
            }

            int maxdigit = -1;
            foreach (MaterialList ml in mlCol) {
                string mlName = ml.MaterialListName;
                int mlNameLength = mlName.Length;
                int jobNameLength = prefix.Length;
                // A name with the same length as the prefix has no room for a suffix, so it is
                // passed over.
                if (jobNameLength == mlNameLength) {
                    continue; // skip the original one
                }
                int index = mlName.IndexOf(jobName);
                // Takes the text after the job name and the one character that follows it, then
                // keeps only the part Util.GetSuffix returns; an empty or non-integer part is
                // ignored.
                string mlNameSuffix = mlName.Substring(index + jobNameLength + 1, mlNameLength - index - jobNameLength - 1);
                mlNameSuffix = Util.GetSuffix(mlNameSuffix, separator);
                if (mlNameSuffix == "" || !(Util.isInteger(mlNameSuffix))) {
                    continue;
                }

                int digit = int.Parse(mlNameSuffix);
                maxdigit = Math.Max(maxdigit, digit);
            }
            // if no suffix found, the cloned name would start from -1
            if (maxdigit == -1) {
                // A name that already ends in the separator gets only "1" appended, so "Job-"
                // becomes "Job-1" rather than "Job--1".
                if (jobName.EndsWith(separator.ToString())) {
                    return jobName + "1";
                } else {
                    return jobName + "-1";
                }
            }

            maxdigit++; // increment it.
            
            // The next number goes after the prefix when the original name already ended in an
            // integer, and after the whole name otherwise; if the highest number found is 3, the
            // result ends in "-4".
            if (Util.isInteger(suffix)) {
                return prefix + separator + maxdigit.ToString();
            } else {
                return jobName + separator + maxdigit.ToString();
            }
        }

        private static bool IsCloned(string jobName) {
            int sepbegin = jobName.LastIndexOf(separator);  
            int jobLength = jobName.Length;
            if (sepbegin == -1 || sepbegin == jobLength - 1) {
                return false;
            }

            string suffix = jobName.Substring(sepbegin + 1, jobLength - sepbegin - 1);
            if (!(Util.isInteger(suffix))) {
                return false;
            }
            
            jobName = jobName.Substring(0, sepbegin);
            jobLength = jobName.Length;
            sepbegin = jobName.LastIndexOf(separator);
            if (sepbegin == -1 || sepbegin == jobLength - 1) {
                return false;
            }

            suffix = jobName.Substring(sepbegin + 1, jobLength - sepbegin - 1);
            if (!(Util.isInteger(suffix))) {
                return false;
            }

            return true;
        }


        /// <summary>
        /// Returns the distinct ProductID values of the job's details in first-seen order, checked
        /// with ArrayList.Contains, or null when the entity has no DataManager.
        /// </summary>
        public ArrayList GetProductIDs()
        {
            if (dbmgr == null)
            {
                return null;
            }
            ArrayList productIDList = new ArrayList();
            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID,
                                    jobID, MatchType.Exact);
            MaterialListDetailCollection mldCol = dbmgr.GetMaterialListDetailCollection();
            foreach (MaterialListDetail mld in mldCol)
            {
                if (!productIDList.Contains(mld.ProductID))
                {
                    productIDList.Add(mld.ProductID);
                }
            }
            return productIDList;
        }
    }
}
