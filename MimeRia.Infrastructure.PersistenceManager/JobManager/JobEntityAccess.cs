/*
 * Maps a job between its business entity and the stored project tree node and material list,
 * covering read, insert, update, delete, duplicate, import and status changes. Each operation
 * works through the shared data manager dm: it clears and sets QueryCriteria, fetches rows, edits
 * them in memory, then calls CommitAll, and calls RejectChanges on the in-memory DataSet when a
 * commit fails. Insert, Update, Delete and Duplicate lock a tree node and compare its stored
 * Version with the caller's copy to reject stale edits. They then increment the stored version and
 * copy it back to the entity. Insert and Duplicate both build the new node and list through
 * NewJob, and process rows go through ModifyConcreteJobtToProcess and its helper.
 */
namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using MimeRia.Infrastructure.Interface.BusinessEntities;
    using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
    using System.Data.SqlTypes;
    using System.Xml;
    using MimeRia.Infrastructure.JalriTo;
    using System.Collections.Generic;
    using OrmLib;
    using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
    using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
    using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
    using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;
    using Site = MimeRia.Infrastructure.JalriTo.Site;
    using ProcessStatus = MimeRia.Infrastructure.JalriTo.ProcessStatus;
    using ProcessStatusCollection = MimeRia.Infrastructure.JalriTo.ProcessStatusCollection;
    using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;
    using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
    using JobLocation = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocation;

	/// <summary>
	/// Entity access for a Job held as psjBase by the base class; each operation casts it back to
	/// Job and reads or writes its fields in place.
	/// </summary>
	public class JobEntityAccess : EntityAccessBase
	{
		/// <summary>
		/// Code outside derived types creates instances through GetInstance; the job goes to the
		/// base, which exposes it as psjBase.
		/// </summary>
		protected JobEntityAccess(Job job)
			: base(job)
		{ 
		}

		public static JobEntityAccess GetInstance(Job job)
		{
			return new JobEntityAccess(job);
		}

        public override void Read()
        {
            Job job = (Job)psjBase;

            // QueryCriteria is shared by every query on dm, so it is cleared before each new set
            // of conditions; leftover conditions would otherwise narrow the next fetch.
            dm.QueryCriteria.Clear();
            // The job's ChildID is the material list key; the fetch paths load its details, cut
            // and mark operations, workflow group, type and location assignments and concrete
            // process rows in one call.
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, job.ChildID);
            MaterialList materialList = dm.GetMaterialList(
                FetchPath.MaterialList.MaterialListDetail, 
                FetchPath.MaterialList.JobToWorkflowAssignment.WorkflowJobGroupToJobLocationAssignment.JobLocation, 
                FetchPath.MaterialList.JobToWorkflowAssignment.WorkflowJobGroupToJobLocationAssignment.WorkflowJobGroup, 
                FetchPath.MaterialList.JobToWorkflowAssignment.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup,
                FetchPath.MaterialList.JobToWorkflowAssignment.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType,
                FetchPath.MaterialList.MaterialListDetail.CutOperation,
                FetchPath.MaterialList.MaterialListDetail.MarkOperation,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.AllChildren,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessStatus);

            job.ProductCollection = new ProductCollection();

            dm.QueryCriteria.Clear();
            // The tree node is matched by ChildID equal to job.JobID together with the material
            // list image index, so a node of another kind with the same ChildID is not picked.
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, job.JobID);
			dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)ProjectTreeImageIndex.MaterialList);

            ProjectGrouping pg = dm.GetProjectGrouping();

            
            // Only details in Init state with a nonzero quantity and a non-empty description
            // become products; a detail with quantity 0 or a blank description is skipped.
            foreach (MaterialListDetail d in materialList.MaterialListDetails)
            {
                if (d.State == ProductState.Init.ToString())
                {
                    // The quantity goes through its string form into Convert.ToInt32, which throws
                    // if that text is not a whole number.
                    string qty = d.ProductQuantity.ToString();
                    int i = Convert.ToInt32(qty);
                    if (i != 0 && !string.IsNullOrEmpty(d.ProductDescription))
                    {
                        Product p = new Product();
                        p.ParentID = materialList.MaterialListID;
                        EntityAccessHelper.PopulateProduct(p, d);
                        // A product counts as batched when any detail with the same product ID is
                        // in Batch state, even though the listed row itself is the Init one.
                        p.IsBatched = materialList.MaterialListDetails.FilterByProductID(p.ProductID).FilterByState(ProductState.Batch.ToString()).Count > 0;
                        // Both JobID and UID of every product take the tree node's Uid.
                        p.JobID = pg.Uid;
						p.UID = pg.Uid;
                        job.ProductCollection.Add(p);
                    }
                }
            }
            // Size is the product count as text, e.g. "3" when three Init details pass the filter.
            job.Size = job.ProductCollection.Count.ToString();
            // Enum.Parse throws when the stored status text matches no Status member.
            job.Status = (MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status)Enum.Parse(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status), materialList.Status);
            job.Notes = materialList.Notes;
            job.JobName = materialList.MaterialListName;
            job.JobNumber = materialList.AltJobNo;
            job.CreationDate = (DateTime)materialList.CreationDateTime;
            job.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(materialList.OutfeedOptimization);
            // Only the first workflow assignment is read; with none, the job's type, group,
            // location and processes keep whatever values they had.
            if (materialList.JobToWorkflowAssignments.Count > 0)
            {
                WorkflowJobType jobType = new WorkflowJobType();
                jobType.JobTypeId = (int)materialList.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobTypeID;
                jobType.JobTypeName = materialList.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.WorkflowJobTypeName;
                job.WorkflowJobType = jobType;

                JobLocation jobLocation = new JobLocation();
                WorkflowJobGroupToJobLocationAssignment jgtjla = materialList.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment;
                // Without a location assignment the location gets ID -1 and a single-space name,
                // and the group is taken from the job type assignment instead.
                if (jgtjla == null)
                {
                    jobLocation.JobLocationId = -1;
                    jobLocation.JobLocationName = " ";
                    job.JobLocation = jobLocation;

                    WorkflowJobGroup jobGroup = new WorkflowJobGroup();
                    jobGroup.JobGroupId = (int)materialList.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroupID;
                    jobGroup.JobGroupName = materialList.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.WorkflowJobGroupName;
                    job.JobGroup = jobGroup;
                }
                else
                {
                    jobLocation.JobLocationId = (int)jgtjla.JobLocationID;
                    jobLocation.JobLocationName = jgtjla.JobLocation.JobLocationName;
                    job.JobLocation = jobLocation;

                    WorkflowJobGroup jobGroup = new WorkflowJobGroup();
                    jobGroup.JobGroupId = (int)jgtjla.WorkflowJobGroupID;
                    jobGroup.JobGroupName = jgtjla.WorkflowJobGroup.WorkflowJobGroupName;
                    job.JobGroup = jobGroup;
                }

				job.JobProcessCollection = EntityAccessHelper.PopulateProcessCollection(materialList.JobToWorkflowAssignments[0]);

            }

            job.ShipDate = (DateTime)materialList.DeliveryDateTime;
            // State text is parsed like Status and throws on an unknown value.
            job.State = (Constants.JobState)Enum.Parse(typeof(Constants.JobState), materialList.State);
			
			EntityAccessHelper.SetNodeTagData(job, pg);
        }

        public override UpdateResult Insert()
        {
            Job job = (Job)psjBase;
            UpdateResult ur = new UpdateResult();
            ILock lm = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);

            // The lock is on the parent site node, because the new job is added as its child.
            OptifabLock ol = lm.GetLock(LockResource.iFsite, job.ParentID);

            if (!ol.Success)
            {
                ur.Message = ol.Message;
                ur.Result = false;
                return ur;
            }
            
            dm.QueryCriteria.Clear();

            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, job.ParentID);

            ProjectGrouping pg = dm.GetProjectGrouping();
            // Example: stored parent Version 5 against job.ParentVersion 4 returns OutOfDateError;
            // equal versions go on.
            if ((SqlInt32)job.ParentVersion < pg.Version)
            {
                ur.Message = EntityAccessHelper.OutOfDateError;
                ur.Result = false;
				// This return is before the try, so the finally below does not run and the lock is
				// released here.
				if (ol.Success)
					lm.ReleaseLock(ol);
                return ur;
            }

            try
            {
                // These defaults are set before NewJob because NewJob copies State, Status and
                // OutfeedOptimization into the new material list.
                job.State = Constants.JobState.Design;
                job.Status = Constants.Status.NotStarted;
                job.OutfeedOptimization = Constants.OutfeedOptimization.Disabled;

                MaterialList ml = null;
                ur = NewJob(out ml);
                if (!ur.Result)
                    return ur;

                // The parent version and the caller's ParentVersion both rise by one, e.g. 4
                // becomes 5 on each side, so a later Insert with this entity passes the version
                // check.
                pg.Version = pg.Version + 1;
				dm.CommitAll();
				job.ParentVersion = job.ParentVersion + 1;

                ur.Result = true;

                return ur;
            }
            catch (Exception e)
            {
                ur.Result = false;
                ur.Message = EntityAccessHelper.OutOfDateError;

                // Any failure, including one inside NewJob, discards every uncommitted change in
                // the shared DataSet and is reported as OutOfDateError.
                dm.DataSet.RejectChanges();

                return ur;
            }
			finally
			{
				// The lock is released on every exit from the try, including the early return when
				// NewJob fails.
				if (ol.Success)
					lm.ReleaseLock(ol);
			}
        }

        /// <summary>
        /// Adds, without committing, a tree node and material list for psjBase under its parent
        /// site node and writes the new keys into job.UID and job.ChildID; callers commit or reject
        /// dm's changes.
        /// </summary>
        private UpdateResult NewJob(out MaterialList ml)
        {
            Job job = (Job)psjBase;
            UpdateResult ur = new UpdateResult();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, job.ParentID);
            // The parent must be a site node; its ChildID is the key of the Site the new list is
            // created for.
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)ProjectTreeImageIndex.Site);

            ProjectGrouping parentNode = dm.GetProjectGrouping();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Site.Columns.SiteID, parentNode.ChildID);
            Site site = dm.GetSite();

            // Keys for the node and the list are allocated from dm before the rows exist, and the
            // node's ChildID points at the new list.
            int jobUid = Util.GetPKForProjectGrouping(dm);
            job.UID = jobUid;
            ProjectGrouping pg = dm.NewProjectGrouping(jobUid);
            pg.ParentID = parentNode.Uid;

            int mlId = Util.GetPKForMaterialList(dm);
            job.ChildID = mlId;

            DateTime now = DateTime.Now;
            pg.ChildID = mlId;
            pg.ImageIndex = (int)ProjectTreeImageIndex.MaterialList;
			pg.SelectedImageIndex = (int)ProjectTreeImageIndex.MaterialList;
            pg.LastModifiedTime = now;
            pg.CreationDateTime = now;
            ml = dm.NewMaterialList(mlId, site);

            // FullName is the parent path, a backslash and the job name, e.g. parent "Plant\North"
            // and job "J1" give "Plant\North\J1".
            pg.FullName = parentNode.FullName + @"\" + job.JobName;
            pg.SName = job.JobName;
            
            ml.MaterialListName = job.JobName;
            ml.State = job.State.ToString();
            ml.Notes = job.Notes;
            ml.CreationDateTime = now;
            ml.LastMaintDate = now;
            ml.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization);
            ml.Status = job.Status.ToString();
            ml.DeliveryDateTime = job.ShipDate;
            ml.AltJobNo = job.JobNumber;
			
			// Plan name and level are copied only when set on the job.
			if (job.PlanName != null)
                ml.PlanName = job.PlanName;
            if (job.PlanLevel != null)
                ml.PlanLevel = job.PlanLevel;
				

            ur.Result = true;
            // The workflow assignment is found by group and type name; a location assignment is
            // attached only when the job has a location, otherwise the link is null.
            JobToWorkflowAssignment jwa = dm.NewJobToWorkflowAssignment(
                ml, Util.GetWorkflowJobGroupToWorkflowJobTypeAssignmentByName(dm, job.JobGroup.JobGroupName, job.WorkflowJobType.JobTypeName));
            WorkflowJobGroupToJobLocationAssignment wjgtjla = null;
            if (job.JobLocation != null)
                wjgtjla = Util.GetWorkflowJobGroupToJobLocationAssignmentByName(dm, job.JobGroup.JobGroupName, job.JobLocation.JobLocationName);
            jwa.WorkflowJobGroupToJobLocationAssignment = wjgtjla;

            
            // Process rows are then created or changed for the new assignment, or all removed when
            // the job has no processes.
            ModifyConcreteJobtToProcess(job.JobProcessCollection, jwa);
            

            return ur;
        }

        /// <summary>
        /// Writes the job's editable fields back to its material list and tree node under a lock on
        /// the job node, rejects stale versions, then commits and moves the entity to the new
        /// version.
        /// </summary>
        public override UpdateResult Update()
        {
            Job job = (Job)psjBase;
            UpdateResult ur = new UpdateResult();
            ur.Result = true;

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, job.UID);

            ProjectGrouping pg = dm.GetProjectGrouping();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, job.JobID);

            // The node and list are read before the lock is taken, and the version check below
            // compares against the node read here.
            MaterialList ml = dm.GetMaterialList(FetchPath.MaterialList.MaterialListDetail,
                FetchPath.MaterialList.JobToWorkflowAssignment);

            ILock lm = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock ol = lm.GetLock(LockResource.iFsite, job.UID);
			try
			{
				if (!ol.Success)
				{
					ur.Message = ol.Message;
					ur.Result = false;
					return ur;
				}
				
				// Version control
				if (pg.Version > job.Version)
				{
					// A stored version greater than the caller's means the node was saved after
					// this entity was read, e.g. stored 7 against job 6.
					ur.Message = EntityAccessHelper.OutOfDateError;
					ur.Result = false;
					return ur;
				}

				if (pg.SName != job.JobName)
					ReplaceFullName(job.JobName, pg);
					
				ml.MaterialListName = job.JobName;
				ml.Status = job.Status.ToString();
				ml.AltJobNo = job.JobNumber;
				ml.DeliveryDateTime = job.ShipDate;
				ml.LastMaintDate = DateTime.Now;
				ml.Notes = job.Notes;

				
				// When the outfeed setting changes, only details still in Init state get the new
				// value; the list itself is set to it in every case.
				if (ml.OutfeedOptimization != EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization))
				{						
					foreach (MaterialListDetail mld in ml.MaterialListDetails)
					{
						if (mld.State == JobStatus.Init.ToString())
						{
							mld.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization);
						}
					}
				}
				ml.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization);

				// Workflow links are replaced only when the list already has an assignment, and
				// only the first one is changed.
				if (ml.JobToWorkflowAssignments != null && ml.JobToWorkflowAssignments.Count != 0)
				{
					ml.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment =
						Util.GetWorkflowJobGroupToWorkflowJobTypeAssignmentByName(dm, job.JobGroup.JobGroupName, job.WorkflowJobType.JobTypeName);
					// A null, empty or whitespace location name clears the location link.
					if (job.JobLocation.JobLocationName == null || job.JobLocation.JobLocationName.Trim().Length == 0)
					{
						ml.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment = null;
					}
					else
					{
						ml.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment =
							Util.GetWorkflowJobGroupToJobLocationAssignmentByName(dm, job.JobGroup.JobGroupName, job.JobLocation.JobLocationName);
					}

					// The group, location and type IDs are passed as strings, and the returned
					// assignment is the one whose process rows are changed next.
					JobToWorkflowAssignment jwa = Util.UpdateJobToWorkflowAssignment(dm,
						ml, job.JobGroup.JobGroupId.ToString(), job.JobLocation.JobLocationId.ToString(), job.WorkflowJobType.JobTypeId.ToString());

					ModifyConcreteJobtToProcess(job.JobProcessCollection, jwa);
				}

				pg.Version = pg.Version + 1;
				int slashIndex;
				// Only the last path segment is replaced, e.g. "Plant\North\Old" becomes
				// "Plant\North\New"; without a backslash this block leaves FullName and SName
				// unchanged.
				slashIndex = pg.FullName.LastIndexOf(@"\");
				if (slashIndex != -1)
				{
					pg.FullName = pg.FullName.Substring(0, slashIndex) + @"\" + job.JobName;
					pg.SName = job.JobName;
				}   

				try
				{
					// After a successful commit the DataSet changes are accepted and the entity
					// takes the incremented version, so its next save passes the version check.
					dm.CommitAll();
					ur.Result = true;
					dm.DataSet.AcceptChanges();
					job.Version = (int)pg.Version;

					AcceptProcessChange(job.JobProcessCollection);
				}
				catch (System.Data.SqlClient.SqlException e)
				{
					// SQL and other failures are handled alike: changes are rejected and
					// OutOfDateError is returned.
					ur.Message = EntityAccessHelper.OutOfDateError;
					ur.Result = false;
					dm.DataSet.RejectChanges();
				}
				catch (Exception e)
				{
					ur.Message = EntityAccessHelper.OutOfDateError;
					ur.Result = false;
					dm.DataSet.RejectChanges();
				}
				return ur;
			}
			finally
			{
				// Every return inside the try passes through here; when the lock was not obtained
				// Success is false and nothing is released.
				if (ol.Success)
					lm.ReleaseLock(ol);
			}
        }

        /// <summary>
        /// Flags the job's tree node as deleted, bumps its version and removes its workflow
        /// assignment with its concrete process rows, all under a lock on the job node.
        /// </summary>
        public override UpdateResult Delete(PSJBase node)
        {
            Job job = (Job)psjBase;
            UpdateResult ur = new UpdateResult();

            ILock lm = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock ol = lm.GetLock(LockResource.iFsite, job.UID);

            if (!ol.Success)
            {
                ur.Message = ol.Message;
                ur.Result = false;
                return ur;
            }

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, job.UID);

            ProjectGrouping pg = dm.GetProjectGrouping();
            if (pg.Version > this.psjBase.Version)
            {
                // This return is before the try, so the lock is released here rather than in the
                // finally.
                ur.Message = EntityAccessHelper.OutOfDateError;
                ur.Result = false;
                lm.ReleaseLock(ol);
                return ur;
            }

            try
            {
                // The node row is kept with IsDelete set instead of being removed.
                pg.IsDelete = true;
                pg.Version = pg.Version + 1;
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobID, job.JobID);

                JobToWorkflowAssignment jwa = dm.GetJobToWorkflowAssignment();
                // A job without a workflow assignment only has its node flagged.
                if (jwa != null)
                {
                    Util.DeleteConcretes(dm, jwa);
                    jwa.Delete();
                }
                
                dm.CommitAll();

                // The entity's version rises by one locally, matching the node's increment when
                // both started equal.
                job.Version = job.Version + 1;

                ur.Result = true;
                dm.DataSet.AcceptChanges();

                return ur;
            }
            catch (Exception e)
            {
                ur.Message = EntityAccessHelper.OutOfDateError;
                ur.Result = false;
                dm.DataSet.RejectChanges();
                return ur;
            }
			finally
			{
				if (ol.Success)
					lm.ReleaseLock(ol);
			}
        }

        public override UpdateResult Import(List<ProcessEntity> processEntities, XmlDataDocument doc, out JobImportResult jobImportResult)
        {
            // Delegates to InternalImport with the entity's description and, only on success,
            // copies the entity's keys, versions and description into jobImportResult.
            UpdateResult ur = this.InternalImport(processEntities, doc, this.psjBase.Description, out jobImportResult);

            if (ur.Result == true)
            {
                jobImportResult.ChildId = psjBase.ChildID;
                jobImportResult.Uid = psjBase.UID;
                jobImportResult.ParentId = psjBase.ParentID;
                jobImportResult.ParentVersion = psjBase.ParentVersion;
                jobImportResult.Description = psjBase.Description;
                jobImportResult.Version = psjBase.Version;
            }

            return ur;
        }

        /// <summary>
        /// Copies a job under the same site: locks parent and source node, checks versions, creates
        /// the new node and list through NewJob, lets JobDuplication fill the new list, bumps the
        /// parent version, commits and rereads the copy into the entity.
        /// </summary>
        public override UpdateResult Duplicate()
        {
            Job job = (Job)psjBase;
            UpdateResult ur = new UpdateResult();

            // The lock request maps the iFsite resource name to both node keys, so one GetLock
            // call covers the parent and the source job.
            Hashtable pkIDTable = new Hashtable();
            ArrayList projectGroupingPkIDS = new ArrayList();
            projectGroupingPkIDS.Add(job.ParentID);
            projectGroupingPkIDS.Add(job.UID);

            pkIDTable.Add(LockResource.iFsite.ToString(), projectGroupingPkIDS);

            ILock lm = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);

            OptifabLock ol = lm.GetLock(pkIDTable);
            if (!ol.Success)
            {
                return EntityAccessHelper.GetFailResult(ol);
            }

            dm.QueryCriteria.Clear();
            // Both nodes are loaded by one query matching either key.
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, projectGroupingPkIDS, MatchType.OneOf);
            ProjectGroupingCollection collection = dm.GetProjectGroupingCollection();

            ProjectGrouping parentNode = collection.FindByUid(job.ParentID);
            ProjectGrouping oldNode = collection.FindByUid(job.UID);

            // we are here means job still exist, then need to check version.
            if ((parentNode.Version != job.ParentVersion) && (oldNode.Version != job.Version))
            {
                // The stale result is returned only when both the parent and the source versions
                // differ from the entity's; the lock is released here because this is before the
                // try.
                lm.ReleaseLock(ol);
                return EntityAccessHelper.GetStaleResult();
            }

            try
            {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, job.JobID);

                MaterialList ml = dm.GetMaterialList(FetchPath.MaterialList.MaterialListDetail);

                job.PlanName = ml.PlanName;
                job.PlanLevel = ml.PlanLevel;
                job.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(ml.OutfeedOptimization);
                // A Complete source keeps Complete as the job state; any other becomes the
                // JobState named like JobStatus.Init, and Enum.Parse throws if JobState has no
                // member of that name.
                if (ml.State == JobStatus.Complete.ToString())
                {
                    job.State = (Constants.JobState)Enum.Parse(typeof(Constants.JobState), ml.State);
                }
                else
                {
                    job.State = (Constants.JobState)Enum.Parse(typeof(Constants.JobState), JobStatus.Init.ToString());
                }

                // The copy's name is made unique within the source list's site.
                job.JobName = JobEntity.GetUniqueName(job.JobName,
                    ml.SiteID.ToString(), Config.Dsn);
                job.Status = Constants.Status.NotStarted;


                MaterialList newMl = null;
                ur = NewJob(out newMl);
                if (!ur.Result)
                    return ur;

                // NewJob wrote job.State into the new list; it is overwritten here so the stored
                // copy starts in Init even when the entity state is Complete.
                newMl.State = JobStatus.Init.ToString();
                newMl.DesignPath = ml.DesignPath;

                JobDuplication jd = new JobDuplication();
                // JobDuplication receives the source list ID, the new list and the same dm, so its
                // changes are committed together with the new node.
                jd.Duplicate(ml.MaterialListID, newMl, dm);

                parentNode.Version += 1;
                try
                {
					dm.CommitAll();
					// The entity takes the parent's new version, then Read reloads it from the new
					// list, whose key NewJob stored in job.ChildID.
					job.ParentVersion = (int)parentNode.Version;

					ur.Result = true;
					dm.DataSet.AcceptChanges();

					Read();
                    
					return ur;
                }
                catch (Exception e)
				{
					ur.Result = false;
					ur.Message = EntityAccessHelper.OutOfDateError;
					dm.DataSet.RejectChanges();
					return ur;
				}

            }
            finally
            {
                // The base ReleaseLock is called on every exit from the outer try, including the
                // return when NewJob fails.
                ReleaseLock(ol);
            }
        }

        public override void UpdateStatus()
        {
            // the process will update version, no need to lock it, unless it is major action

            Job job = (Job)psjBase;

            dm.QueryCriteria.Clear();

            // With no UID the node is matched by the material list image index and a ChildID equal
            // to job.JobID.
            if (job.UID != 0)
            {
               
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, job.UID);
            }
            else
            {
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)ProjectTreeImageIndex.MaterialList);
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, job.JobID);
            }
            ProjectGrouping pg = dm.GetProjectGrouping();            

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, job.JobID);

            // A newer stored version makes the call return silently, changing nothing and
            // reporting nothing.
            if (pg.Version > this.psjBase.Version)
            {
                return;
            }
            
            MaterialList ml = dm.GetMaterialList(FetchPath.MaterialList.MaterialListDetail);
            // Only the list status changes; the node version still rises by one and is copied to
            // the entity after the commit.
            ml.Status = job.Status.ToString();
            pg.Version = pg.Version + 1;

            try
            {
                dm.CommitAll();
                this.psjBase.Version = (int)pg.Version;
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                // SQL errors propagate to the caller without RejectChanges being called.
                throw e;
            }
        }

        /// <summary>
        /// An empty process list deletes every concrete process row of the assignment; otherwise
        /// only the entries the helper picks are applied, and nothing happens when it picks none.
        /// </summary>
        private void ModifyConcreteJobtToProcess(JobProcessCollection jobProcessCollection, JobToWorkflowAssignment jwa)
        {
            if (jobProcessCollection.Count == 0)
            {
                Util.DeleteConcretes(dm, jwa);
                return;
            }

            List<ProcessEntity> processEntityCollection = ModifyConcreteJobtToProcessHelper(jobProcessCollection);
            if (processEntityCollection.Count > 0)
            {
                Util.ModifyConcreteJobtToProcess(dm, processEntityCollection, jwa);
            }
        }

        /// <summary>
        /// Converts job processes to ProcessEntity values, resolving each status name to its ID. A
        /// first process with JobProcessID 0 makes the whole list count as new and every entry is
        /// taken; otherwise only Modified entries are, e.g. IDs 12, 13 and 14 with only 13 modified
        /// give one entity.
        /// </summary>
        private List<ProcessEntity> ModifyConcreteJobtToProcessHelper(JobProcessCollection jobProcessCollection)
        {
            List<ProcessEntity> processEntityCollection = new List<ProcessEntity>();
            // With cleared criteria the status query returns every status row.
            dm.QueryCriteria.Clear();           
            ProcessStatusCollection psc = dm.GetProcessStatusCollection();
            if (jobProcessCollection.Count > 0 && jobProcessCollection[0].JobProcessID == 0)
            {
                foreach (JobProcess jp in jobProcessCollection)
                {
                    ProcessEntity process = new ProcessEntity();
                    ProcessStatus ps = psc.FindByProcessStatusName(jp.ProcessStatus.ProcessStatusName);
                    process.EndDate = jp.EndDate;
                    process.StartDate = jp.StartDate;
                    process.StatusId = ps.ProcessStatusID;
                    process.TemplateId = jp.TemplateWorkflowProcessID;
                    process.JobProcessId = jp.JobProcessID;
                    processEntityCollection.Add(process);
                }
            }
            else
            {
                foreach (JobProcess jp in jobProcessCollection)
                {
                    if (jp.EntityAction == EntityAction.Modified)
                    {
                        ProcessEntity process = new ProcessEntity();
                        ProcessStatus ps = psc.FindByProcessStatusName(jp.ProcessStatus.ProcessStatusName);

                        process.EndDate = jp.EndDate;
                        process.StartDate = jp.StartDate;
                        process.StatusId = ps.ProcessStatusID;
                        process.TemplateId = jp.TemplateWorkflowProcessID;
                        process.JobProcessId = jp.JobProcessID;
                        processEntityCollection.Add(process);
                    }
                }
            }
            return processEntityCollection;
        }
    }
}
