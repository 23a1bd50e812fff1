/*
 * Builds sorted arrays of JobEntity objects from stored procedure results filtered by CutOffDate,
 * so CutOffDate has to be set before either populate call. PopulateDataForReport keeps one entity
 * per material list id, with its name and last batched date. PopulateData keeps rows that are Open
 * and not deleted, looks up their project groupings in one query, and fills each entity from the
 * row's columns. Both replace JobEntities only after the whole result has been read.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;

using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {

	/// <summary>
	/// Summary description for JobEntityCollection.
	/// </summary>
	public class JobEntityCollection {
		private string jobType;
		private JobEntity[] jobEntities;
		private DataManager dbmgr;
        private string connstr;
		/// <summary>
		/// These string fields hold the result-set column names that PopulateData uses to index
		/// each DataRow.
		/// </summary>
		private string materialListId = "materiallistId";
		private string jobState = "jobState";
		private string sitename = "sitename";
		private string projectname = "projectname";
		private string AltJobNo = "AltJobNo";
		private string PlanLevel = "PlanLevel";
		private string Job_Type = "JobType";
		private string isDelete = "IsDelete";
		private string MaterialListName = "MaterialListName";
		private string OutfeedOptimization = "OutfeedOptimization";
		private string DeliveryDateTime = "DeliveryDateTime";
		private string FullName = "FullName";
		private string SiteId = "SiteId";
        private string Uid = "Uid";
        private string ParentID = "ParentID";
        private string Version = "version";		
		
		/// <summary>
		/// Stays MinValue until set, and is passed straight to both stored procedures.
		/// </summary>
		private System.DateTime cutOffDate = System.DateTime.MinValue;

		/// <summary>
		/// // plain constructor
		/// </summary>
		/// <param name="jobType"></param>
        /// <param name="connstr"></param>
        public JobEntityCollection(string jobType, string connstr){
			this.jobType = jobType;
			this.connstr = connstr;
			this.dbmgr = new DataManager(connstr);
		}

		public System.DateTime CutOffDate{
			get {return cutOffDate;}
			set {cutOffDate = value;}
		}

		/// <summary>
		/// // plain constructor
		/// </summary>
		/// <param name="jobType"></param>
		public JobEntityCollection(string jobType){
			this.jobType = jobType;
			this.dbmgr = new DataManager(Config.Dsn);
            this.connstr = Config.Dsn;
        }

		public string JobType {
			get { return jobType;}
			set { jobType = value; }
		}

		public JobEntity[] JobEntities {
			get { return jobEntities;}
			set { jobEntities = value; }
		}

		public void PopulateDataForReport(){
			ArrayList list = new ArrayList();
			DataSet dataSet = StoredProcedures.usp_GetJobStateForReport(cutOffDate);
			ArrayList idsList = new ArrayList();
			// Columns are read by position: 0 is the int id, 1 the name and 2 the last batched
			// date. Only the first row for each id is used.
			foreach (DataRow dataRow in dataSet.Tables[0].Rows) {
				int materialListIdValue = (int)dataRow[0];
				if (!idsList.Contains(materialListIdValue.ToString())) {
					JobEntity jobEntity = new JobEntity();
					list.Add(jobEntity);
					jobEntity.MaterialListName = (string)dataRow[1];
					jobEntity.JobID = materialListIdValue.ToString();
					jobEntity.LastBatchedDate = (DateTime)dataRow[2];
					idsList.Add(materialListIdValue.ToString());
				}
			}
			// Only MaterialListName is set, so CompareTo sorts these entities by name alone.
			list.Sort();
			jobEntities = (JobEntity[])list.ToArray(typeof(JobEntity));
		}

		/// <summary>
		/// Populate the data of all the job according to the jobType
		/// </summary>
		public void PopulateData() {
			ArrayList list = new ArrayList();
			//tune up performance for initial population - use database to load initial data
			DataSet dataSet = StoredProcedures.usp_GetJobState(cutOffDate);

			// The first pass only collects the distinct ids of open, non-deleted rows for the IN
			// query below.
			ArrayList idsList = new ArrayList();
			// Status is compared with the exact Open name, and IsDelete is cast to bool, so a
			// DBNull in that column throws InvalidCastException.
			foreach (DataRow dataRow in dataSet.Tables[0].Rows) {
				//if the job is not open on issue 2800, need to refrest the tree after new JOB created
				if (dataRow["Status"].ToString() != JobStatus.Open.ToString()
						|| (bool)dataRow[this.isDelete]
						|| idsList.Contains(dataRow[this.materialListId].ToString())) {
					continue;
				}
				idsList.Add(dataRow[this.materialListId].ToString());
			}
			//for startup performance, use MaterialListId 'IN' instead of multiple 'OR'
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, idsList, MatchType.In);
			ProjectGroupingCollection grpCol = dbmgr.GetProjectGroupingCollection();
			// This pass skips repeated ids, so a job with several rows yields one
			// entity.
			ArrayList addedIds = new ArrayList();
			foreach (DataRow dataRow in dataSet.Tables[0].Rows) {
				//if the job is not open on issue 2800, need to refrest the tree after new JOB created
				if (dataRow["Status"].ToString() != JobStatus.Open.ToString()
						|| (bool)dataRow[this.isDelete]
						|| addedIds.Contains(dataRow[this.materialListId].ToString())) {
					continue;
				}
				string thisMaterialListId = dataRow[this.materialListId].ToString();
				addedIds.Add(thisMaterialListId);
				JobEntity jobEntity = new JobEntity();
				jobEntity.JobID = dataRow[this.materialListId].ToString();
				list.Add(jobEntity);
				// Groupings are matched by the id string, and a job with no grouping gets ParentID
				// 0 at this step.
				ProjectGrouping pg = grpCol.FindByChildID(thisMaterialListId);
				jobEntity.ParentID = (pg != null) ? (int)pg.ParentID : 0;
				// DeliveryDateTime is converted to a string and parsed with DateTime.Parse under
				// the current culture.
				jobEntity.DeliveryDate = DateTime.Parse(dataRow[this.DeliveryDateTime].ToString());
				jobEntity.IddKey = "";
				jobEntity.Uid = Convert.ToInt32(dataRow[this.Uid]);
				jobEntity.Job = dataRow[this.MaterialListName].ToString();
				jobEntity.MaterialListName = dataRow[this.MaterialListName].ToString();
				jobEntity.IsDeleted = false;
				jobEntity.JobID = dataRow[this.materialListId].ToString();
				jobEntity.JOBStatus = JobStatus.Open.ToString();
				jobEntity.OutfeedOptimization = dataRow[this.OutfeedOptimization].ToString();
				jobEntity.PlanLevel = dataRow[this.PlanLevel].ToString();
				jobEntity.Project = dataRow[this.projectname].ToString();
				jobEntity.Site = dataRow[this.sitename].ToString();
				jobEntity.SiteId = int.Parse(dataRow[this.SiteId].ToString());
                jobEntity.ProjectGroup = JobEntity.GetProjectPath( dataRow[this.FullName].ToString(), jobEntity.Site, jobEntity.Job);
				jobEntity.AltJob = dataRow[this.AltJobNo].ToString();
				// An unknown state name makes Enum.Parse throw. JobEntities then keeps its
				// previous value, because the array is assigned only after the loop.
				jobEntity.Status = (JobStatus)Enum.Parse(typeof(JobStatus), dataRow[this.jobState].ToString());  
				jobEntity.Version = (int)dataRow[this.Version];
                jobEntity.ParentID = (int)dataRow[this.ParentID];
			}
			// Sorts by project group, project, site and name through JobEntity.CompareTo.
			list.Sort();
			jobEntities = (JobEntity[])list.ToArray(typeof(JobEntity));
		}
	}
}
