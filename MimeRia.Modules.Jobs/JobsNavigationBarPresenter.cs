/*
 * Drives the Job Manager tree. It builds an UltraTree from hierarchical PSJData that the job
 * service returns for a status filter, and keeps nodes, icons and a shared job-path registry in
 * step as entities are saved, closed, moved, duplicated, imported or deleted. Toolbar and
 * context-menu commands arrive through CommandHandler attributes, and batch, close, undo and
 * commit notifications arrive through event-broker subscriptions made in OnViewReady. Every change
 * of selection is announced by publishing JobManagerNodeSelected through TreeNodeSelected. Editing
 * commands first require ValidateForDeleteOrMove to return false, and those that alter an entity
 * in place take a lock with GetLock and release it in a finally block. Report commands run on
 * their own STA threads.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Collections.Generic;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.ObjectBuilder;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.JalriTo;
using JobLocation = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocation;
using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;

using MimeRia.Modules.Jobs.Helper.JobImporting;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.Jobs.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

using bribeLioException = MimeRia.Infrastructure.Library.bribeLioException;
using Infragistics.Win.UltraWinTree;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// This presenter handles events related to the UI objects
    /// </summary>
    public class JobsNavigationBarPresenter : bribeLioPresenterBase<IJobsNavigationBar>
    {
        #region Types & Events

        public delegate void ClearBatch(object sender, EventArgs args);
        /// <summary>
        /// When the selected node changes, JobNodeDataArgs would handle that event.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/JobManagerNodeSelected", PublicationScope.Global)]
        public event EventHandler JobManagerNodeSelected;
        #endregion

        #region Initializing Members

        /// <summary>
        /// Status filter applied to the tree, starting as the enum name "All". FilterByStatus
        /// replaces it, and UpdateTreeNodeForJobStatus and DisableImportForSite compare it against
        /// literal names such as "Partial", "All" and "Open".
        /// </summary>
        private string currentFilterStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.All.ToString();
        private IJobDataService jobService;
        private IWorkflowService workflowService;
        private RenvoRaConfigService configService;
        /// <summary>
        /// Cached in OnViewReady. RebuildTree, BuildTree, ImportJob, Job_Closed and others read
        /// this field rather than the JobsWorkItem property, so OnViewReady must run before them.
        /// </summary>
        private JobsWorkItem jobsWorkItem;
        /// <summary>
        /// Lock taken by GetLock and kept until ReleaseLock hands it back to the job service and
        /// clears it. A later GetLock overwrites it, so one lock is tracked at a time.
        /// </summary>
        private MimeRia.Infrastructure.JalriTo.OptifabLock lockObj;
        private IiLevelMessageBoxService msgBoxService;
        /// <summary>
        /// Registry of job tree nodes and their full paths, obtained through GetInstance. Entries
        /// are added whenever a job node is built, created or saved, and removed when a job node is
        /// deleted.
        /// </summary>
        private MimeRia.Infrastructure.JalriTo.JobFullname jobNodeFullPath = MimeRia.Infrastructure.JalriTo.JobFullname.GetInstance();
        #endregion

        #region bribeLioModulePresenter Members
        public override void OnViewReady()
        {
            try
            {
                base.OnViewReady();
                // Caches the child work item registered under the name "JobsWorkItem" in the field
                // that most tree methods use.
                jobsWorkItem = bribeLioWorkItem.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                // Entity changes reported by the job service update the matching tree nodes
                // through JobService_EntityChanged.
                jobService.EntityChanged += new EntityChangedHandler(JobService_EntityChanged);
                // Empties the shared path registry before this view builds any tree, so entries
                // left from an earlier tree are dropped.
                jobNodeFullPath.Clear();

                // When no event broker service exists, the subscriptions are skipped, and batch,
                // close, undo and commit notifications never reach this presenter.
                if (bribeLioWorkItem.EventBrokerService != null)
                {
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/OneOrMoreJobsClosed", new EventBrokerHandler(Job_Closed));
                    // The cut module's add-to-batch topics fill JobsInBatch and ProductsInBatch
                    // here. AddToBatch in this class fires the separate ...FromJobsModule topics
                    // instead.
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/AddJobToBatchFromCutModule", new AddJobToBatchDelegate(AddJob_Batch));
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/AddProductToBatchFromCutModule", new AddProductToBatchDelegate(AddProduct_Batch));
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/ClearBatch", new EventHandler(Clear_Batch));
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/JobRemovedFromBatch", new EventBrokerHandler(Job_Removed));
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/BatchCommitted", new EventBrokerHandler(Batch_Commited));
                    bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/RefreshJobtreeAfterUndo", new EventBrokerHandler(RefreshJobtreeAfterUndo));
                }
            }
            catch (bribeLioException ile)
            {
                // As in most methods here, errors go to the work item's exception service instead
                // of reaching the caller.
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        public void OnCloseView()
        {
            CloseView();
        }

        #endregion

        #region Properties

        /// <summary>
        /// Injected by the CompositeUI container through ServiceDependency. It is write-only;
        /// ScheduleJob and AddNewNode read the configService field for the default job group, job
        /// type and location.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService ConfigService
        {
            set { configService = value; }
        }

        [ServiceDependency]
        public IJobDataService JobService
        {
            get { return jobService; }
            set { jobService = value; }
        }

        [ServiceDependency]
        public IiLevelMessageBoxService bribeLioMessageBoxSevice
        {
            set { msgBoxService = value; }
        }

        /// <summary>
        /// Looked up on each access, unlike the jobsWorkItem field cached in OnViewReady. Both read
        /// the item registered as "JobsWorkItem".
        /// </summary>
        public JobsWorkItem JobsWorkItem
        {
            get { return bribeLioWorkItem.WorkItems.Get<JobsWorkItem>("JobsWorkItem"); }
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            get { return workflowService; }
            set { workflowService = value; }
        }

        public int SelectedStatus { get; set; }

        #endregion




        #region Command Event Handlers

        /// <summary>
        /// Handles the ClearBatch topic. It empties both batch lists, then lets the work item
        /// re-evaluate whether add-to-batch is available for the current selection.
        /// </summary>
        private void Clear_Batch(object sender, EventArgs args)
        {
            try
            {
                JobsWorkItem.ProductsInBatch.Clear();
                JobsWorkItem.JobsInBatch.Clear();
                JobsWorkItem.EnableDisableAddToBatch(JobsWorkItem.SelectedPSJData);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }


        public void AddProduct_Batch(object sender, ProductIdEventArgs args)
        {
            try
            {
                // Records a product as "productId|jobId"; for example, product 7 of job 42 becomes
                // "7|42". Job_Removed depends on the job id being the second part.
                JobsWorkItem.ProductsInBatch.Add((args.ProdId).ToString() + "|" + (args.JobId).ToString());
                JobsWorkItem.EnableDisableAddToBatch(JobsWorkItem.SelectedPSJData);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }
        /// <summary>
        /// Rebuilds the tree only while the shell's active group text is exactly "Job Manager".
        /// </summary>
        [CommandHandler("Refresh")]
        public void Refresh_Click(object sender, EventArgs e)
        {
            try
            {
                if (bribeLioWorkItem.ShellService.ActiveGroupText == "Job Manager")
                {
                    RefreshTree(currentFilterStatus);
                    // After the rebuild, the current selection is published again so that views
                    // bound to it refresh.
                    TreeNodeSelected(JobsWorkItem.SelectedPSJData);
                }
            }
            catch (Infrastructure.Library.bribeLioException ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Re-applies a status filter by name, which FilterByStatus also stores as the current
        /// filter. The overload that takes a tree node merges child data instead.
        /// </summary>
        public void RefreshTree(string status)
        {
            FilterByStatus(status);
        }
        
        public void AddJob_Batch(object sender, JobIdEventArgs args)
        {
            try
            {
                // Job ids are kept in string form, for example "42", to match the string lookups
                // in Job_Removed.
                JobsWorkItem.JobsInBatch.Add((args.Id).ToString());
                JobsWorkItem.EnableDisableAddToBatch(JobsWorkItem.SelectedPSJData);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Handles BatchCommitted and passes "ProductBatched" as the icon a selected product node
        /// should show.
        /// </summary>
        private void Batch_Commited(string eventName, EventBrokerArgs args)
        {
            try
            {
                // A payload that is not a JobCollection becomes null, and GetSelectedNodeForUpdate
                // then does nothing.
                JobCollection jobs = args.Data as JobCollection;
                GetSelectedNodeForUpdate(jobs, "ProductBatched");
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

        }

        /// <summary>
        /// Handles RefreshJobtreeAfterUndo and restores the plain "Product" icon on a selected
        /// product node.
        /// </summary>
        public void RefreshJobtreeAfterUndo(object sender, EventBrokerArgs args)
        {
            try
            {
                JobCollection jobs = args.Data as JobCollection;
                GetSelectedNodeForUpdate(jobs, "Product");
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Finds the job behind the current selection in the payload; for a product this is its
        /// parent, for a job the job itself. On a match, the selected node's children are reloaded
        /// from the service and the selection is republished.
        /// </summary>
        private void GetSelectedNodeForUpdate(JobCollection jobs, string productState)
        {
            try
            {


                // A null or empty payload leaves the tree untouched.
                if (jobs != null && jobs.Count > 0)
                {
                    // Stays 0 when the selection is neither a product nor a job, so FindObject is
                    // asked for JobID 0.
                    int jobid = 0;
                    if (JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Product)
                    {
                        jobid = JobsWorkItem.SelectedPSJData.Parent.PrimaryKey;
                    }
                    else if (JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                    {
                        jobid = JobsWorkItem.SelectedPSJData.PrimaryKey;
                    }
                    Job selectedJob = bribeLioUtility.FindObject<Job>("JobID", jobid, jobs);
                    if (selectedJob != null)
                    {
                        RebuildChildTree(JobsWorkItem.SelectedNode);
                        TreeNodeSelected(JobsWorkItem.SelectedPSJData);
                    }
                    // Runs whenever the payload is non-empty, even if the selected job was not in
                    // it.
                    UpdateProductIcon(productState);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        private void UpdateProductIcon(string productState)
        {
            try
            {
                // Replaces the icon only on a selected product node; the state text doubles as the
                // resource key of the icon.
                if (JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Product)
                {
                    JobsWorkItem.SelectedNode.LeftImages.Clear();
                    JobsWorkItem.SelectedNode.LeftImages.Add(bribeLioUtility.GetImageFromResx(productState));
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Handles JobRemovedFromBatch. It drops the job's id from JobsInBatch and every product
        /// entry whose second part is that job id, for example "7|42" for job 42.
        /// </summary>
        private void Job_Removed(string eventName, EventBrokerArgs args)
        {
            try
            {
                Job job = args.Data as Job;
                if (job != null)
                {
                    if (JobsWorkItem.JobsInBatch.Contains(job.JobID.ToString()))
                    {
                        JobsWorkItem.JobsInBatch.Remove(job.JobID.ToString());
                    }
                    // Matches are gathered first and removed in a second loop, so ProductsInBatch
                    // is not changed while it is being enumerated.
                    ArrayList strarray = new ArrayList();
                    foreach (string s in JobsWorkItem.ProductsInBatch)
                    {
                        // An entry without a '|' makes keys[1] throw, which ends the scan through
                        // the general handler.
                        string[] keys = s.Split('|');
                        string jobkey = keys[1];
                        if (jobkey == job.JobID.ToString())
                        {
                            strarray.Add(s);
                        }
                    }
                    foreach (string str in strarray)
                    {
                        JobsWorkItem.ProductsInBatch.Remove(str);
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }
        /// <summary>
        /// Handles OneOrMoreJobsClosed. Each closed job's node text and version are refreshed, then
        /// the selection is republished once.
        /// </summary>
        private void Job_Closed(string eventName, EventBrokerArgs args)
        {
            JobCollection jobList;
            try
            {
                jobList = args.Data as JobCollection;
                if (jobList != null)
                {
                    jobList.ForEach(job => UpdateTreeNode(job));
                }
                if (jobList != null)
                {
                    TreeNodeSelected(jobsWorkItem.SelectedPSJData);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }
        public string CurrentFilterStatus
        {
            get { return currentFilterStatus; }
        }
        /// <summary>
        /// Handler for the job service's EntityChanged event, attached in OnViewReady. Events that
        /// carry no entity are ignored.
        /// </summary>
        private void JobService_EntityChanged(EntityChangedEventArgs args)
        {
            try
            {
                if (args.PSJEntity != null)
                {
                    UpdateTreeNode(args.PSJEntity);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Refreshes the description and version of the node for a changed entity, and republishes
        /// it if it is the selected node.
        /// </summary>
        private void UpdateTreeNode(PSJBase entity)
        {
            try
            {
                // The key is built inline as ParentID|UID|ChildID|NodeType, for example
                // "5|12|30|Job". A node added under any other key is not found, and nothing is
                // updated.
                Infragistics.Win.UltraWinTree.UltraTreeNode updatedNode = this.JobsWorkItem.PSJTree.GetNodeByKey(entity.ParentID + "|" + entity.UID + "|" + entity.ChildID + "|" + entity.NodeType.ToString());
                if (updatedNode != null)
                {
                    // Only the text and the version in the node's existing PSJData change; other
                    // fields of the tag keep their values.
                    updatedNode.Text = entity.Description;
                    ((PSJData)updatedNode.Tag).Version = entity.Version;
                    // Only the selected node triggers a new JobManagerNodeSelected, so the detail
                    // views pick up the new version.
                    if (updatedNode.Selected)
                        TreeNodeSelected(updatedNode.Tag as PSJData);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Keeps the tree in step after an entity is saved elsewhere. Text, description, version
        /// and status are copied into the node's existing PSJData object, so references to that
        /// object held by the tree stay valid.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/EntitySaved")]
        public void EntitySavedHandler(object sender, JobNodeDataArgs e)
        {
            try
            {
                if (e.PsjData != null)
                {
                    UltraTreeNode updatedNode = this.JobsWorkItem.PSJTree.GetNodeByKey(e.PsjData.GetTreeNodeKey());
                    if (updatedNode != null)
                    {
                        PSJData updatedNodeEntity = (PSJData)updatedNode.Tag;
                        updatedNode.Text = e.PsjData.Description;
                        ((PSJData)updatedNode.Tag).Description = e.PsjData.Description;
                        ((PSJData)updatedNode.Tag).Version = e.PsjData.Version;
                        ((PSJData)updatedNode.Tag).Status = e.PsjData.Status;

                        // Re-applies the status filter, which may hide the saved job and move the
                        // selection to its site.
                        UpdateTreeNodeForJobStatus(e.PsjData);

                        // Uses the node's own data, whose NodeType the copy above leaves
                        // unchanged.
                        if (updatedNodeEntity.NodeType == PSJNodeType.Job)
                        {
                            // The job's registry entry is re-added under its ChildID with the
                            // node's current full path.
                            JobData jobData = CreateJobDataFromEntity(updatedNodeEntity, updatedNode.FullPath);
                            jobNodeFullPath.AddJobNodePath(jobData.ChildID, jobData);
                        }
                        else if (updatedNodeEntity.NodeType == PSJNodeType.Product)
                        {
                            ((PSJData)updatedNode.Tag).Parent.Version = e.PsjData.Version;
                        }

                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Applies the current status filter after a status change. For a job, the filter decides
        /// whether the job must leave view; if so, the job node is hidden and its nearest Site
        /// ancestor is published and selected instead. For a site, children that do not match are
        /// hidden in place.
        /// </summary>
        public void UpdateTreeNodeForJobStatus(PSJData data)
        {
            UltraTreeNode queryNode;
            try
            {
                queryNode = null;
                UltraTreeNode currentNode = this.JobsWorkItem.PSJTree.GetNodeByKey(data.GetTreeNodeKey());
                switch (data.NodeType)
                {
                    case PSJNodeType.Job:
                        // The filter test is a substring check on the filter text. For example,
                        // with filter "Open" and job status "Closed", "Open" does not contain
                        // "Closed" and the filter is neither "Partial" nor "All", so the job's
                        // site becomes queryNode.
                        if (!CurrentFilterStatus.Contains(((PSJData)currentNode.Tag).Status) && CurrentFilterStatus != "Partial" && CurrentFilterStatus != "All" && data.NodeType == PSJNodeType.Job)
                            queryNode = GetNextVisibleSite(currentNode);
                        else if (((PSJData)currentNode.Tag).Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Open.ToString() || ((PSJData)currentNode.Tag).Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed.ToString())
                        {
                            // Under the "Partial" filter, a job whose status is Open or Closed is
                            // also moved out of view.
                            if (CurrentFilterStatus == "Partial" && data.NodeType == PSJNodeType.Job)
                                queryNode = GetNextVisibleSite(currentNode);
                        }

                        // When the job stays in view and a job is selected, the product icons of
                        // the selected entity are redrawn from IsBatched. Products without a tree
                        // node are skipped.
                        if (queryNode == null && this.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                        {
                            Job job = this.JobsWorkItem.PSJEntity as Job;
                            if (job.ProductCollection != null)
                                job.ProductCollection.ForEach(product =>
                                {
                                    UltraTreeNode productNode = this.JobsWorkItem.PSJTree.GetNodeByKey(product.GetTreeNodeKey());
                                    if (productNode != null)
                                    {
                                        productNode.LeftImages.Clear();
                                        if (product.IsBatched == true)
                                        {
                                            productNode.LeftImages.Add(bribeLioUtility.GetImageFromResx("ProductBatched"));
                                        }
                                        else
                                            productNode.LeftImages.Add(bribeLioUtility.GetImageFromResx("Product"));
                                    }
                                });

                        }


                        break;
                    case PSJNodeType.Site:
                        // This loop only hides child nodes; they come back when the tree is
                        // rebuilt.
                        foreach (UltraTreeNode child in currentNode.Nodes)
                        {
                            if (!CurrentFilterStatus.Contains(((PSJData)child.Tag).Status) && CurrentFilterStatus != "Partial" && CurrentFilterStatus != "All")
                                child.Visible = false;
                        }
                        break;
                }

                // The hidden job is replaced in the selection by its site, which is published
                // first and then selected in the tree.
                if (queryNode != null)
                {
                    currentNode.Visible = false;
                    TreeNodeSelected(queryNode.Tag as PSJData);
                    queryNode.Selected = true;
                }


            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Climbs the parent nodes, starting with the node itself, until it reaches a Site node. A
        /// node that is already a site is returned unchanged.
        /// </summary>
        private UltraTreeNode GetNextVisibleSite(UltraTreeNode currentNode)
        {
            PSJData data = currentNode.Tag as PSJData;
            if (data.NodeType != PSJNodeType.Site)
                return GetNextVisibleSite(currentNode.Parent);
            else
                return currentNode;
        }

        /// <summary>
        /// One handler serves three commands, and the command name yields the new status.
        /// </summary>
        [CommandHandler("RetiredStatus")]
        [CommandHandler("ClosedStatus")]
        [CommandHandler("OpenStatus")]
        public void UpdateStatusForProjectOrSiteOrJob(object sender, EventArgs e)
        {
            try
            {
                Command command = sender as Command;
                // Trim removes any of the characters S, t, a, u, s from both ends, not the
                // "Status" suffix as a unit. For example, "OpenStatus" becomes "Open",
                // "ClosedStatus" becomes "Closed" and "RetiredStatus" becomes "Retired". A command
                // name that started or ended on one of those letters once the suffix was gone
                // would lose them too, so the result must still parse as a MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status name.
                string updatedStatus = command.Name.Trim("Status".ToCharArray());
                // Sets Status on the selected entity by reflection to the parsed Status enum
                // value, then saves it together with the selected node data.
                bribeLioReflectionHelper.SetPropertyValue(JobsWorkItem.PSJEntity, "Status", bribeLioUtility.ParseEnum<MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status>(updatedStatus));

                UpdateResult result = jobService.Save(this.JobsWorkItem.PSJEntity, this.JobsWorkItem.SelectedPSJData) as UpdateResult;
                // On failure, the service message is shown, and neither the node data nor the
                // shell status changes.
                if (!result.Result)
                {
                    jobsWorkItem.MessageBoxService.ShowDialog(result.Message, DisplayOption.Ok, "Action Failed ");
                }
                else
                {
                    // The status bar shows the raw command name, such as "ClosedStatus". The node
                    // data receives the trimmed string, such as "Closed", which the filter checks
                    // compare against.
                    this.bribeLioWorkItem.ShellService.ShowStatus(command.Name);
                    this.JobsWorkItem.SelectedPSJData.Status = updatedStatus;
                    UpdateTreeNodeForJobStatus(this.JobsWorkItem.SelectedPSJData);
                }
            }
            catch (bribeLioException ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Duplicates the selected job when validation allows it. Fields are copied into a new Job,
        /// the copy is rescheduled, the service creates the duplicate, and a node for it is added
        /// beside the original.
        /// </summary>
        [CommandHandler("DuplicateJob")]
        public void DuplicateJob(object sender, EventArgs e)
        {
            if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
            {
                try
                {
                    Job newJob = new Job();

                    Job job = this.JobsWorkItem.PSJEntity as Job;
                    newJob.JobID = job.JobID;
                    newJob.JobName = job.JobName;
                    newJob.JobNumber = job.JobNumber;
                    newJob.Notes = job.Notes;
                    newJob.OutfeedOptimization = job.OutfeedOptimization;
                    newJob.CreationDate = job.CreationDate;
                    newJob.ParentID = job.ParentID;
                    newJob.ParentVersion = job.ParentVersion;
                    newJob.Version = job.Version;
                    newJob.PlanLevel = job.PlanLevel;
                    newJob.PlanName = job.PlanName;
                    newJob.ShipDate = job.ShipDate;
                    newJob.State = job.State;
                    newJob.Status = job.Status;
                    newJob.UID = job.UID;
                    newJob.JobGroup = job.JobGroup;
                    newJob.WorkflowJobType = job.WorkflowJobType;
                    newJob.JobLocation = job.JobLocation;


                    // Rescheduling gives the copy a default ship date and a workflow schedule. An
                    // InvalidShipmentDateException raised there lands in the general handler
                    // below.
                    newJob = ScheduleJob(newJob);

                    UpdateResult updateResult = JobService.JobDuplicate(newJob) as UpdateResult;
                    if (updateResult.Result == true)
                    {

                        // The new node goes under the parent of the selected tree node, which
                        // places it beside the original job. AddNewNode also adds the duplicate's
                        // product nodes and publishes it.
                        UltraTreeNode duplicatedNode = AddNewNode(PSJNodeType.Job, newJob, this.JobsWorkItem.PSJTree.SelectedNodes[0].Parent);
                        duplicatedNode.Selected = true;
                        duplicatedNode.Visible = true;
                        // Re-applies the status filter to whatever data is now selected.
                        UpdateTreeNodeForJobStatus(this.JobsWorkItem.SelectedPSJData);
                    }
                    else
                    {
                        bribeLioWorkItem.MessageBoxService.ShowDialog(updateResult.Message, DisplayOption.Ok, "Job Manager");
                    }
                }
                catch (bribeLioException ile)
                {
                    this.bribeLioWorkItem.ExceptionService.HandleException(ile);
                }
                catch (Exception ex)
                {
                    this.bribeLioWorkItem.ExceptionService.HandleException(ex);
                }
            }
        }

        /// <summary>
        /// Fills in workflow data for a job. If either the job group or the workflow job type is
        /// missing, both are replaced by new objects named from the DefaultJobGroup and
        /// DefaultJobType config values. The workflow processes for that pair give the default ship
        /// date, then the workflow service schedules the job, and its result is returned.
        /// </summary>
        private Job ScheduleJob(Job job)
        {
            if (job.JobGroup == null || job.WorkflowJobType == null)
            {
                job.JobGroup = new WorkflowJobGroup();
                job.WorkflowJobType = new WorkflowJobType();
                job.JobGroup.JobGroupName = configService.GetConfigValue(Configs.DefaultJobGroup.Name).NewValue.ToString();
                job.WorkflowJobType.JobTypeName = configService.GetConfigValue(Configs.DefaultJobType.Name).NewValue.ToString();
            }
            WorkflowProcessCollection wfps = workflowService.GetWorkflowProcesses(job.JobGroup, job.WorkflowJobType);

            job.ShipDate = workflowService.GetDefaultShipmentDate(wfps);
            try
            {
                job = workflowService.ScheduleJob(job, wfps);
            }
            catch (MimeRia.Modules.SharedServices.Services.Interface.InvalidShipmentDateException)
            {
                // An invalid ship date is rethrown unchanged to the caller.
                throw;
            }

            return job;
        }

        /// <summary>
        /// Needs both a passing validation and a lock. The lock is released in finally whether the
        /// dialog completes or throws, and exceptions still reach the caller.
        /// </summary>
        [CommandHandler("EditMaterialListDetails")]
        public void EditMaterialList(object sender, EventArgs e)
        {
            if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
            {
                if (GetLock() == true)
                {
                    try
                    {
                        // Subscribers receive the entity and the node data before the
                        // EditMaterialListView dialog is shown.
                        FireEditMaterialList();
                        bribeLioWorkItem.ShowDialog("EditMaterialListView");
                        // After the dialog closes, the node's children are reloaded from the
                        // service and the selection is republished.
                        RebuildChildTree(this.JobsWorkItem.SelectedNode);
                        TreeNodeSelected(this.JobsWorkItem.SelectedPSJData);
                    }
                    catch
                    {
                        throw;
                    }
                    finally
                    {
                        ReleaseLock();
                    }
                }
            }
        }

        private void FireEditMaterialList()
        {
            // The payload is an ArrayList holding the selected entity first and its PSJData
            // second.
            ArrayList list = new ArrayList();
            list.Add(this.JobsWorkItem.PSJEntity);
            list.Add(this.JobsWorkItem.SelectedPSJData);
            bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/EditMaterialListClick", new EventBrokerArgs(list));
        }

        [CommandHandler("ExportJob")]
        public void ExportJob(object sender, EventArgs e)
        {
            // Export fires the same EditMaterialListClick event, without validation or a lock.
            FireEditMaterialList();
        }

        [CommandHandler("ImportJob")]
        public void ImportJob(object sender, EventArgs e)
        {
            if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
            {
                try
                {
                    // registering the view to get invoked for status update
                    MimeRia.Infrastructure.CutServices.PresenterDelegates.GetInstance().Register();

                    PSJBase entity = this.JobsWorkItem.PSJEntity as PSJBase;
                    if (entity != null)
                    {
                        // The mediator is a shared instance, so every property it uses is set
                        // again before each Import.
                        JobImportMediator jobMediator = JobImportMediator.GetInstance();
                        jobMediator.JobsWorkItem = bribeLioWorkItem.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                        jobMediator.Entity = entity;
                        jobMediator.JobService = this.JobService;
                        jobMediator.WorkflowService = this.WorkflowService;
                        jobMediator.CutService = jobsWorkItem.CutConfigService;
                        jobMediator.MessageBoxService = jobsWorkItem.MessageBoxService;
                        jobMediator.Import();
                        JobCollection importedJobs = jobMediator.Jobs as JobCollection;

                        // Imported jobs go under the node currently selected in the tree.
                        UltraTreeNode parentNode = this.JobsWorkItem.PSJTree.SelectedNodes[0];
                        foreach (Job job in importedJobs)
                        {
                            // If the job has products which are marked as uncuttable, filter it out
                            // to create a new collection with only cuttable products.
                            job.ParentVersion = entity.Version;
                            job.ProductCollection = (ProductCollection)job.ProductCollection.FindBy("IsCuttable", "True");

                            // When a job node is selected, each imported job is merged into it:
                            // its keys and versions go into the node data, the node is renamed and
                            // product nodes are added. With several imported jobs, each one in
                            // turn overwrites the same node.
                            if ((parentNode.Tag as PSJData).NodeType == PSJNodeType.Job)
                            {
                                CopyPSJBaseToPSJData(parentNode.Tag as PSJData, job);
                                parentNode.Text = job.Description;
                                AddProductNode(job, parentNode.Tag as PSJData, parentNode);
                                TreeNodeSelected(parentNode.Tag as PSJData);
                            }
                            else
                            {
                                // Otherwise, each job gets a new child node under the selection,
                                // which is then expanded.
                                AddNewNode(PSJNodeType.Job, job, parentNode);
                                parentNode.Expanded = true;
                            }

                        }
                        // Publishes the selection once more from the cached work item after all
                        // nodes are added.
                        if (importedJobs.Count > 0)
                            TreeNodeSelected(jobsWorkItem.SelectedPSJData);
                    }
                }
                catch (bribeLioException ile)
                {
                    this.bribeLioWorkItem.ExceptionService.HandleException(ile);
                }
                catch (Exception ex)
                {
                    this.bribeLioWorkItem.ExceptionService.HandleException(ex);
                }
            }
        }

        /// <summary>
        /// Selects the node and expands its parent so that the node is visible.
        /// </summary>
        public void SelectNode(UltraTreeNode treeNode)
        {
            try
            {
                if (treeNode != null)
                {
                    treeNode.Selected = true;
                    treeNode.Parent.Expanded = true;
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Hands the selection to the batch owner as an event instead of changing the batch lists
        /// here.
        /// </summary>
        [CommandHandler("AddtoBatch")]
        public void AddToBatch(object sender, EventArgs e)
        {
            try
            {
                // Reads the data of the first selected tree node rather than SelectedPSJData.
                PSJData selectedPSJ = this.JobsWorkItem.PSJTree.SelectedNodes[0].Tag as PSJData;
                if (this.JobsWorkItem.ValidateForDeleteOrMove(selectedPSJ) == false)
                {
                    if (selectedPSJ.NodeType.Equals(PSJNodeType.Job))
                    {
                        bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddJobToBatchFromJobsModule", new JobIdEventArgs(selectedPSJ.PrimaryKey));
                    }
                    else
                    {
                        // Any selection that is not a job is treated as a product. Its Product is
                        // fetched and ProductID is parsed with int.Parse, so a non-numeric id
                        // throws a FormatException into the handler below.
                        int productId = int.Parse(((Product)jobService.GetProduct(selectedPSJ)).ProductID);
                        bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddProductToBatchFromJobsModule", new ProductIdEventArgs(productId, selectedPSJ.Parent.PrimaryKey));
                    }
                }

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }


        /// <summary>
        /// Each report command starts a new thread and returns at once. Exceptions inside the
        /// report run are handled by that method's own catch blocks, not by the ones here.
        /// </summary>
        [CommandHandler("POSGainReport")]
        public void ShowPOSGainReport(object sender, EventArgs e)
        {
            try
            {
                System.Threading.ThreadStart threadStart = new System.Threading.ThreadStart(this.showPOSGainXRefReport);
                System.Threading.Thread thr = new System.Threading.Thread(threadStart);
                // The apartment state can only be set before Start; the report is shown from this
                // single-threaded apartment.
                thr.SetApartmentState(System.Threading.ApartmentState.STA);
                thr.Start();

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }
        [CommandHandler("POSOrderReport")]
        public void ShowPOSOrderReport(object sender, EventArgs e)
        {
            try
            {
                System.Threading.ThreadStart threadStart = new System.Threading.ThreadStart(this.showPOSOrderReport);
                System.Threading.Thread thr = new System.Threading.Thread(threadStart);
                thr.SetApartmentState(System.Threading.ApartmentState.STA);
                thr.Start();

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        [CommandHandler("DetailedMLReport")]
        public void ShowDetailedMLReport(object sender, EventArgs e)
        {
            try
            {
                System.Threading.ThreadStart threadStart = new System.Threading.ThreadStart(this.showDetailedMLReport);
                System.Threading.Thread thr = new System.Threading.Thread(threadStart);
                thr.SetApartmentState(System.Threading.ApartmentState.STA);
                thr.Start();

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        [CommandHandler("DetailedMLOpReport")]
        public void ShowDetailedMLOpReport(object sender, EventArgs e)
        {
            try
            {
                System.Threading.ThreadStart threadStart = new System.Threading.ThreadStart(this.showDetailedMLOpReport);
                System.Threading.Thread thr = new System.Threading.Thread(threadStart);
                thr.SetApartmentState(System.Threading.ApartmentState.STA);
                thr.Start();

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }


        /// <summary>
        /// Opens the bundle definition view for a job, or for one of its products, while holding a
        /// lock.
        /// </summary>
        [CommandHandler("DefineBundles")]
        public void ShowDefineBundles(object sender, EventArgs e)
        {
            if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
            {
                if (GetLock() == true)
                {
                    try
                    {
                        // An adaptor already registered in Items is reused; otherwise a new one is
                        // registered under the same name.
                        DefineBundlesAdaptor adaptor = this.JobsWorkItem.Items.Get<DefineBundlesAdaptor>("DefineBundlesAdaptor");

                        PSJData data = this.JobsWorkItem.PSJTree.SelectedNodes[0].Tag as PSJData;
                        if (data.NodeType == PSJNodeType.Product || data.NodeType == PSJNodeType.Job)
                        {
                            if (adaptor == null)
                            {
                                adaptor = this.JobsWorkItem.Items.AddNew<DefineBundlesAdaptor>("DefineBundlesAdaptor");
                            }

                            // For a product, the product data goes to the adaptor and data moves
                            // up to the parent, so Job always receives a job node.
                            if (data.NodeType == PSJNodeType.Product)
                            {
                                adaptor.Product = data;
                                data = data.Parent;
                            }


                            adaptor.Job = data;

                            adaptor.Show();
                            // Removed from Items after Show returns, so the next call registers a
                            // fresh adaptor.
                            this.JobsWorkItem.Items.Remove(adaptor);
                        }
                        // Republishes the selection for any node type, including selections that
                        // never reach the adaptor.
                        TreeNodeSelected(this.JobsWorkItem.SelectedPSJData);
                    }
                    catch
                    {
                        throw;
                    }
                    finally
                    {
                        ReleaseLock();
                    }
                }
            }
        }

        #endregion

        /// <summary>
        /// Hands back the lock taken by GetLock. Nothing happens when there is no selected entity
        /// or no lock is held, and clearing lockObj stops a second call from releasing again.
        /// </summary>
        private void ReleaseLock()
        {
            try
            {
                if (this.JobsWorkItem.PSJEntity != null)
                {
                    if (lockObj != null)
                    {
                        JobService.ReleaseLock((PSJBase)this.JobsWorkItem.PSJEntity, lockObj);
                        lockObj = null;
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Runs on the report thread. Only a selected job that passes validation gets a report,
        /// with its primary key passed as MaterialListID.
        /// </summary>
        private void showPOSGainXRefReport()
        {

            try
            {
                ReportingFramework.ReportGenerator generator = ReportingFramework.ReportGenerator.GetInstance();
                // The connection string is set on the shared generator on every run.
                generator.ConnectionString = MimeRia.Infrastructure.JalriTo.Config.Dsn;
                if (this.JobsWorkItem.SelectedPSJData != null && this.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                {
                    if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                    {
                        Hashtable dict = new Hashtable();
                        dict.Add("MaterialListID", this.JobsWorkItem.SelectedPSJData.PrimaryKey);

                        try
                        {
                            // An ArgumentOutOfRangeException from showing the report is dropped
                            // without a message; other exceptions reach the outer handlers.
                            generator.ShowReport(dict, "POSGainXref", true, true);
                        }
                        catch (ArgumentOutOfRangeException) { }

                    }
                }

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

        }
        /// <summary>
        /// Same steps as showPOSGainXRefReport, using the "LinearFtgbyProduct" report.
        /// </summary>
        private void showPOSOrderReport()
        {

            try
            {
                ReportingFramework.ReportGenerator generator = ReportingFramework.ReportGenerator.GetInstance();
                generator.ConnectionString = MimeRia.Infrastructure.JalriTo.Config.Dsn;
                if (this.JobsWorkItem.SelectedPSJData != null && this.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                {
                    if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                    {
                        Hashtable dict = new Hashtable();
                        dict.Add("MaterialListID", this.JobsWorkItem.SelectedPSJData.PrimaryKey);

                        try
                        {
                            generator.ShowReport(dict, "LinearFtgbyProduct", true, true);
                        }
                        catch (ArgumentOutOfRangeException) { }

                    }
                }

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

        }

        /// <summary>
        /// Same steps as showPOSGainXRefReport, using the "DetailedMaterialList" report.
        /// </summary>
        private void showDetailedMLReport()
        {

            try
            {
                ReportingFramework.ReportGenerator generator = ReportingFramework.ReportGenerator.GetInstance();
                generator.ConnectionString = MimeRia.Infrastructure.JalriTo.Config.Dsn;
                if (this.JobsWorkItem.SelectedPSJData != null && this.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                {
                    if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                    {
                        Hashtable dict = new Hashtable();
                        dict.Add("MaterialListID", this.JobsWorkItem.SelectedPSJData.PrimaryKey);

                        try
                        {
                            generator.ShowReport(dict, "DetailedMaterialList", true, true);
                        }
                        catch (ArgumentOutOfRangeException) { }

                    }
                }

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

        }

        /// <summary>
        /// Same steps as showPOSGainXRefReport, using the "OperationList" report.
        /// </summary>
        private void showDetailedMLOpReport()
        {

            try
            {
                ReportingFramework.ReportGenerator generator = ReportingFramework.ReportGenerator.GetInstance();
                generator.ConnectionString = MimeRia.Infrastructure.JalriTo.Config.Dsn;
                if (this.JobsWorkItem.SelectedPSJData != null && this.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
                {
                    if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                    {
                        Hashtable dict = new Hashtable();
                        dict.Add("MaterialListID", this.JobsWorkItem.SelectedPSJData.PrimaryKey);

                        try
                        {
                            generator.ShowReport(dict, "OperationList", true, true);
                        }
                        catch (ArgumentOutOfRangeException) { }

                    }
                }

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

        }

        #region Supporting Methods

        /// <summary>
        /// Asks the job service for a lock on the selected entity and keeps it in lockObj for
        /// ReleaseLock. If the lock fails, a message text is built and a MSG_LockedResource dialog
        /// is shown. The result is the lock's Success flag, or false after an error.
        /// </summary>
        internal bool GetLock()
        {
            try
            {
                if (this.JobsWorkItem.PSJEntity != null)
                {
                    lockObj = JobService.GetLock(this.JobsWorkItem.PSJEntity as PSJBase);
                    if (lockObj.Success == false)
                    {
                        string type = this.JobsWorkItem.PSJEntity.NodeType.ToString().ToLower();
                        // For example, NodeType ProjectGrouping lowercases to "projectgrouping"
                        // and becomes "project grouping", while Site becomes "site".
                        type = type == "projectgrouping" ? "project grouping" : type;
                        lockObj.Message = "The selected " + type + " could not be altered because it is being used by another user.";
                        this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_LockedResource", PSJData.GetDescription(this.JobsWorkItem.PSJEntity.NodeType), DisplayOption.Ok, "Job Manager");
                    }
                }
                return lockObj.Success;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        /// <summary>
        /// Adds a new node of the type named by the command under the selected tree node, selects
        /// it and fires "EditNode".
        /// </summary>
        [CommandHandler("Project")]
        [CommandHandler("ProjectGrouping")]
        [CommandHandler("Job")]
        [CommandHandler("Site")]
        public void ToolBar_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                {
                    Command command = sender as Command;
                    if (command != null)
                    {
                        // The command name parses directly to PSJNodeType; for example, "Site"
                        // becomes PSJNodeType.Site.
                        UltraTreeNode addedNode = AddNewNode(bribeLioUtility.ParseEnum<PSJNodeType>(command.Name), null, this.JobsWorkItem.PSJTree.SelectedNodes[0]);
                        SelectNode(addedNode);
                        // AddNewNode returns null when the service rejects the new entity, and
                        // then no EditNode is fired.
                        if (addedNode != null)
                            base.bribeLioWorkItem.Fire("EditNode");
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        [CommandHandler("DeleteNode")]
        public void Delete_Click(object sender, EventArgs e)
        {
            try
            {
                if (this.JobsWorkItem.ValidateForDeleteOrMove(this.JobsWorkItem.SelectedPSJData) == false)
                {
                    // The prompt quotes the selected description, and Delete runs only when the
                    // dialog result equals DialogResult.OK.
                    if (this.bribeLioWorkItem.MessageBoxService.ShowDialog("Are you sure you want to delete '" + this.JobsWorkItem.SelectedPSJData.Description + "' ?",
                        DisplayOption.YesNo, "Job Manager") == DialogResult.OK)
                    {
                        Delete();
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Reloads the whole tree for the current filter and restores the selection by key. With no
        /// selection, the root is selected and expanded. A selection missing from the filtered data
        /// leaves nothing selected here.
        /// </summary>
        public void RebuildTree(PSJData selectedNode)
        {
            try
            {
                ClearTree();
                // The filtered hierarchy is stored on the work item before the tree is built from
                // it.
                jobsWorkItem.PSJTreeData = JobService.GetPSJData(currentFilterStatus);
                // The root's description is replaced with fixed display text before building.
                jobsWorkItem.PSJTreeData.Description = "Contoso";
                BuildTree(jobsWorkItem.PSJTreeData, null);
                if (selectedNode == null)
                {
                    jobsWorkItem.PSJTree.Nodes[0].Selected = true;
                    jobsWorkItem.PSJTree.Nodes[0].Expanded = true;
                }
                else
                {
                    // Matching uses GetTreeNodeKey, so the old data finds its rebuilt node only if
                    // its key parts are unchanged.
                    UltraTreeNode queryNode = jobsWorkItem.PSJTree.GetNodeByKey(selectedNode.GetTreeNodeKey());
                    if (queryNode != null)
                    {
                        queryNode.Selected = true;
                        queryNode.Expanded = true;
                        ExpandParentNodes(queryNode);
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Expands every ancestor up to the root, one level per recursive call. A null node or the
        /// root itself does nothing.
        /// </summary>
        private void ExpandParentNodes(UltraTreeNode currentNode)
        {
            try
            {
                if (currentNode != null && currentNode.Parent != null)
                {
                    currentNode.Parent.Expanded = true;
                    ExpandParentNodes(currentNode.Parent);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// The checks run in order and stop at the first failure: a movable type, an allowed parent
        /// type, not the current parent, not the node itself, and not inside the subtree being
        /// moved.
        /// </summary>
        public bool ValidateDragDrop(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                return CanNodeTypeBeMoved(nodeToMove)
                    && NewParentNodeIsValidType(destParentNode, nodeToMove)
                    && NewParentNodeIsNotCurrentParentNode(destParentNode, nodeToMove)
                    && NewParentNodeIsNotNodeToMove(destParentNode, nodeToMove)
                    && NewParentNodeIsNotChildOfNodeToMove(destParentNode, nodeToMove);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        public bool MoveTreeNode(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                // Persists the move. A failed result is reported with the SelectedNodeStale
                // message and returns false.
                UpdateResult result = jobService.Move(nodeToMove, destParentNode);
                if (result.Result == false)
                {
                    this.JobsWorkItem.MessageBoxService.ShowDialogForMessageId("SelectedNodeStale", DisplayOption.Ok, "Job Manager");
                    return false;
                }
                return true;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        /// <summary>
        /// Redraws the tree after a move. When the old parent is the root (level 0), the whole tree
        /// is rebuilt with the current filter; otherwise only the old and new parents' children are
        /// reloaded.
        /// </summary>
        public void UpdateTreeAfterMove(UltraTreeNode oldParent, UltraTreeNode newParent)
        {
            if (oldParent.Level == 0)
            {
                RefreshTree(currentFilterStatus);
                return;
            }
            RebuildChildTree(oldParent);
            RebuildChildTree(newParent);
        }
        /// <summary>
        /// Deletes the selected node under a lock. The root is never deleted; the service removes
        /// the data, the tree node is removed, and JobDeleted is published with the primary key.
        /// Known exceptions are handled here, and others propagate after the lock is released.
        /// </summary>
        private void Delete()
        {
            if (GetLock() == true)
            {
                try
                {
                    PSJData deletedPSJData = this.JobsWorkItem.PSJTree.SelectedNodes[0].Tag as PSJData;
                    if (deletedPSJData.NodeType != PSJNodeType.Root)
                    {
                        JobService.DeleteNode(deletedPSJData);
                        DeleteTreeNode(deletedPSJData.GetTreeNodeKey());
                        bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/JobDeleted", new EventBrokerArgs(deletedPSJData.PrimaryKey));
                    }
                }
                catch (bribeLioException ile)
                {
                    this.bribeLioWorkItem.ExceptionService.HandleException(ile);
                }
                catch
                {
                    throw;
                }
                finally
                {
                    ReleaseLock();
                }
            }
        }

        /// <summary>
        /// Removes a node from the tree. A job's registry entry is dropped first, then the
        /// selection moves to the parent, which is published.
        /// </summary>
        private void DeleteTreeNode(string treeNodeKey)
        {
            try
            {
                UltraTreeNode deleteNode = this.JobsWorkItem.PSJTree.GetNodeByKey(treeNodeKey);
                if (deleteNode != null)
                {
                    PSJData parentData = deleteNode.Tag as PSJData;
                    if (parentData != null && parentData.NodeType == PSJNodeType.Job)
                    {
                        jobNodeFullPath.Remove(parentData.PrimaryKey);
                    }

                    // The parent data is read before Remove, while the node is still attached.
                    parentData = deleteNode.Parent.Tag as PSJData;

                    // Selecting the parent before the removal keeps a selected node in the tree.
                    deleteNode.Parent.Selected = true;
                    deleteNode.Remove();
                    TreeNodeSelected(parentData);
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Merges fresh child data into an existing node without clearing it. Known children have
        /// their Tag updated property by property, and unknown ones are appended. Nodes the service
        /// no longer returns stay, and errors here reach the caller.
        /// </summary>
        public void RefreshTree(UltraTreeNode parentTreeNode)
        {
            var currentNode = JobService.RefreshPSJData(parentTreeNode.Tag as PSJData, CurrentFilterStatus);

            foreach (PSJData data in (List<PSJData>)currentNode.Children)
            {
                UltraTreeNode treeNode = this.JobsWorkItem.PSJTree.GetNodeByKey(data.GetTreeNodeKey());
                if (treeNode != null)
                {
                    bribeLioReflectionHelper.UpdateObject(treeNode.Tag, data);
                }
                else
                    AddNewTreeNode(data, parentTreeNode);
            }
        }

        /// <summary>
        /// Replaces a node's data and children with a fresh copy from the service, loaded for the
        /// current filter.
        /// </summary>
        public void RebuildChildTree(UltraTreeNode parentTreeNode)
        {
            try
            {
                PSJData data = JobService.RefreshPSJData(parentTreeNode.Tag as PSJData, CurrentFilterStatus);
                parentTreeNode.Tag = data;
                // Clearing first matters, because BuildTree skips any child whose key already
                // exists in the tree.
                parentTreeNode.Nodes.Clear();
                BuildTree(data, parentTreeNode);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        private void BindContextMenuPopUp()
        {
            // Removing before adding keeps a single Popup handler on the menu, since BuildTree
            // calls this on every build.
            this.JobsWorkItem.PSJTree.ContextMenu.Popup -= new EventHandler(ContextMenu_Popup);
            this.JobsWorkItem.PSJTree.ContextMenu.Popup += new EventHandler(ContextMenu_Popup);// registering the context menu
        }

        /// <summary>
        /// Builds nodes from PSJData recursively. With no parent tree node, a root node keyed by
        /// UID is created. Each child not yet in the tree is added, keyed by GetTreeNodeKey, tagged
        /// with its data and registered in the path registry when it is a job. Children that have
        /// children of their own are built by the recursive call.
        /// </summary>
        public void BuildTree(PSJData parentPSJNode, UltraTreeNode parentTreeNode)
        {
            try
            {
                if (this.bribeLioWorkItem.ShellService != null)
                {
                    // The PSJ context menu is rebuilt from the shell on every call, recursive
                    // calls included.
                    jobsWorkItem.PSJTree.ContextMenu = this.bribeLioWorkItem.ShellService.BuildContextMenu("PSJ");
                }
                if (jobsWorkItem.PSJTree.ContextMenu != null)
                {
                    BindContextMenuPopUp();
                }

                if (parentTreeNode == null)
                {
                    parentTreeNode = jobsWorkItem.PSJTree.Nodes.Add(parentPSJNode.UID.ToString(), parentPSJNode.Description);
                    parentTreeNode.Tag = parentPSJNode;
                    parentTreeNode.LeftImages.Add(bribeLioUtility.GetImageFromResx(parentPSJNode.NodeType.ToString()));
                    if (parentPSJNode.NodeType == PSJNodeType.Job)
                    {
                        JobData jobData = CreateJobDataFromEntity(parentPSJNode, parentTreeNode.FullPath);
                        jobNodeFullPath.AddJobNodePath(jobData.ChildID, jobData);
                    }
                }

                foreach (PSJData currentPSJNode in (List<PSJData>)parentPSJNode.Children)
                {
                    string currentTreeNodeKey = string.Empty;
                    UltraTreeNode currentTreeNode = null;
                    if (parentTreeNode != null)
                    {
                        currentTreeNodeKey = currentPSJNode.GetTreeNodeKey();

                        // A child whose key already exists anywhere in the tree gets no new node.
                        if (jobsWorkItem.PSJTree.GetNodeByKey(currentTreeNodeKey) == null)
                        {
                            currentTreeNode = parentTreeNode.Nodes.Add(currentTreeNodeKey, currentPSJNode.Description);
                            currentTreeNode.Tag = currentPSJNode;
                            if (currentPSJNode.NodeType == PSJNodeType.Job)
                            {
                                JobData jobData = CreateJobDataFromEntity(currentPSJNode, currentTreeNode.FullPath);
                                jobNodeFullPath.AddJobNodePath(jobData.ChildID, jobData);
                            }

                            // MaterialList nodes get no icon, and products get "ProductBatched"
                            // when State is "Batch" and "Product" otherwise. Other types use the
                            // icon named after their node type.
                            if (currentPSJNode.NodeType != PSJNodeType.MaterialList && currentPSJNode.NodeType != PSJNodeType.Product)
                            {
                                currentTreeNode.LeftImages.Add(bribeLioUtility.GetImageFromResx(currentPSJNode.NodeType.ToString()));
                            }

                            if (currentPSJNode.NodeType == PSJNodeType.Product)
                            {
                                if (currentPSJNode.State == "Batch")
                                    currentTreeNode.LeftImages.Add(bribeLioUtility.GetImageFromResx("ProductBatched"));
                                else
                                    currentTreeNode.LeftImages.Add(bribeLioUtility.GetImageFromResx("Product"));
                            }
                        }
                    }

                    if (((List<PSJData>)currentPSJNode.Children).Count > 0)
                    {
                        BuildTree(currentPSJNode, currentTreeNode);
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Selects the node under the mouse before the menu opens, so commands act on it. A click
        /// on empty space disables every menu item.
        /// </summary>
        private void ContextMenu_Popup(object sender, EventArgs e)
        {
            try
            {
                UltraTreeNode node = this.JobsWorkItem.GetCurrentTreeNodeFromMousePoint();
                if (node == null)
                {
                    DisableContextMenu();
                    return;
                }

                node.Selected = true;
                TreeNodeSelected(this.JobsWorkItem.SelectedPSJData);
                // Items are enabled for the node type first, then DisableImportForSite may turn
                // some off again, so this order matters.
                this.bribeLioWorkItem.ShellService.EnableContextMenus("PSJ", this.JobsWorkItem.SelectedPSJData.NodeType.ToString());
                DisableImportForSite();
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        private void DisableImportForSite()
        {
            // ImportJob and New are disabled under any filter other than "Open".
            if (CurrentFilterStatus != "Open")
                this.JobsWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "ImportJob", "New" });
        }

        private void DisableContextMenu()
        {
            if (this.JobsWorkItem.PSJTree != null && this.JobsWorkItem.PSJTree.ContextMenu != null)
            {
                foreach (MenuItem item in this.JobsWorkItem.PSJTree.ContextMenu.MenuItems)
                {
                    item.Enabled = false;
                }
            }
        }

        private void ClearTree()
        {
            try
            {
                jobsWorkItem.PSJTree.Nodes.Clear();
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Adds a node of the given type under parentNode and returns it, or null on failure.
        /// Without an entity, a new one is created and saved through the service; with one, its
        /// description is reused. In both cases the data joins the parent's Children, takes the
        /// entity's keys and versions, gets a tree node and a registry entry for jobs, and is then
        /// selected and published.
        /// </summary>
        public UltraTreeNode AddNewNode(PSJNodeType psjnodeType, PSJBase psjEntity, UltraTreeNode parentNode)
        {
            try
            {
                PSJData data = new PSJData();
                PSJBase entity = null;
                UpdateResult ur = new UpdateResult();
                data.NodeType = psjnodeType;
                if (psjEntity == null)
                {

                    data.Parent = parentNode.Tag as PSJData;
                    // Produces names such as "New Site", "New Job" or "New ProjectGroup".
                    data.Description = GetUniqueName(psjnodeType);
                    entity = data.NewEntity() as PSJBase;
                    entity.CopyFromPsjData(data);
                    // New jobs get fixed plan values, the configured default location and a
                    // workflow schedule before they are saved.
                    if (((PSJBase)entity).NodeType == PSJNodeType.Job)
                    {
                        ((Job)entity).PlanLevel = "varies";
                        ((Job)entity).PlanName = "UserAdd";
                        ((Job)entity).JobLocation = new JobLocation();
                        ((Job)entity).JobLocation.JobLocationName = configService.GetConfigValue(Configs.DefaultJobLocation.Name).NewValue.ToString();
                        ScheduleJob(((Job)entity));
                    }
                    // The saved entity replaces the local one, so the keys the service assigned
                    // are the ones copied below.
                    entity = JobService.NewPSJ(entity, out ur);
                    if (!ur.Result)
                    {
                        jobsWorkItem.MessageBoxService.ShowDialog(ur.Message, DisplayOption.Ok, "Action Failed ");
                        return null;
                    }
                }
                else
                {
                    entity = psjEntity as PSJBase;
                    data.Parent = parentNode.Tag as PSJData;
                    data.Description = entity.Description;
                }

                // Keeps the parent's child list in step with the tree. If the parent node's Tag is
                // not PSJData, this step is skipped.
                if (data.Parent != null)
                    ((List<PSJData>)data.Parent.Children).Add(data);

                CopyPSJBaseToPSJData(data, entity);

                UltraTreeNode childNode = AddNewTreeNode(data, parentNode);



                if (data.NodeType == PSJNodeType.Job)
                {
                    JobData jobData = CreateJobDataFromEntity(data, childNode.FullPath);
                    jobNodeFullPath.AddJobNodePath(jobData.ChildID, jobData);
                }
                childNode.Selected = true;
                // Only a passed-in psjEntity adds product nodes here; a newly created entity gets
                // none.
                AddProductNode(psjEntity, data, childNode);
                TreeNodeSelected(data);
                return childNode;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return null;
        }

        /// <summary>
        /// Copies keys and versions from an entity into tree data. ChildID becomes PrimaryKey, and
        /// the entity's ParentVersion is written onto the parent's data.
        /// </summary>
        private void CopyPSJBaseToPSJData(PSJData psjData, PSJBase psjBase)
        {
            try
            {
                psjData.PrimaryKey = psjBase.ChildID;
                psjData.UID = psjBase.UID;
                psjData.Version = psjBase.Version;
                psjData.Parent.Version = psjBase.ParentVersion;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Copies the other way: PrimaryKey becomes ChildID, and the parent data's version becomes
        /// ParentVersion.
        /// </summary>
        private void CopyPSJDataToPSJBase(PSJBase target, PSJData source)
        {
            try
            {
                target.UID = source.UID;
                target.Description = source.Description;
                target.ParentID = source.ParentID;
                target.Version = source.Version;
                target.ParentVersion = source.Parent.Version;
                target.ChildID = source.PrimaryKey;
                target.NodeType = source.NodeType;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Adds one child per product of a job, after filtering the products by ProductName with
        /// the Unique criterion and keeping the cuttable ones. Each product gets Product data and a
        /// node under parentTreeNode. Entities that are not jobs, and jobs without products, add
        /// nothing.
        /// </summary>
        private void AddProductNode(PSJBase psjEntity, PSJData parentData, UltraTreeNode parentTreeNode)
        {
            try
            {
                Job job = psjEntity as Job;
                if (job != null)
                {
                    if (job.ProductCollection != null && job.ProductCollection.Count > 0)
                    {
                        PSJData currentData;
                        foreach (Product product in ((ProductCollection)job.ProductCollection.FindBy("ProductName", MimeRia.Infrastructure.Interface.BusinessEntities.Constants.FilterCriteria.Unique)))
                        {
                            if (product.IsCuttable)
                            {
                                currentData = new PSJData();
                                currentData.Parent = parentData;
                                currentData.Description = product.Description;
                                currentData.NodeType = PSJNodeType.Product;
                                // ProductID is converted to an int key; a non-numeric id throws
                                // and stops the remaining products.
                                currentData.PrimaryKey = System.Convert.ToInt32(product.ProductID);
                                currentData.UID = product.UID;
                                currentData.Version = product.Version;
                                // Each product also writes the job's version onto the parent data.
                                currentData.Parent.Version = job.Version;
                                ((List<PSJData>)currentData.Parent.Children).Add(currentData);
                                AddNewTreeNode(currentData, parentTreeNode);
                            }
                        }
                    }
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Adds one child node keyed by GetTreeNodeKey, with an icon named after the node type.
        /// Unlike BuildTree, it gives products the plain "Product" icon whatever their batch state.
        /// </summary>
        private UltraTreeNode AddNewTreeNode(PSJData psjData, UltraTreeNode parentNode)
        {

            try
            {
                UltraTreeNode childNode = parentNode.Nodes.Add(psjData.GetTreeNodeKey(), psjData.Description);
                childNode.Tag = psjData;
                childNode.LeftImages.Add(bribeLioUtility.GetImageFromResx(psjData.NodeType.ToString()));
                return childNode;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return null;
        }

        private string GetUniqueName(PSJNodeType nodeType)
        {
            try
            {
                string uniqueName = "New ";
                // Only ProjectGrouping gets a shortened word; other types use their enum name, as
                // in "New Job".
                if (nodeType == PSJNodeType.ProjectGrouping)
                {
                    uniqueName += "ProjectGroup";
                }
                else
                {
                    uniqueName += nodeType.ToString();
                }
                return uniqueName;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return string.Empty;
        }

        /// <summary>
        /// Central selection notice. Root data first receives the current root version from the
        /// service, then JobManagerNodeSelected is published globally with the data wrapped in
        /// JobNodeDataArgs. A null argument publishes nothing.
        /// </summary>
        public void TreeNodeSelected(PSJData currentNode)
        {
            try
            {
                if (currentNode != null)
                {
                    if (currentNode.NodeType == PSJNodeType.Root)
                    {
                        currentNode.Version = jobService.GetRootNodeVersion();
                    }
                    JobManagerNodeSelected(this, new JobNodeDataArgs(currentNode));
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        internal void SetWorkSpace(PSJData currentNode)
        {
            try
            {
                // Passes the data to the work item to set the tab workspace.
                jobsWorkItem.SetTabWorkSpace(currentNode);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Stores the filter on both the presenter and the work item, rebuilds the tree while
        /// keeping the selection, and republishes it. When the work item has no selected data, the
        /// old node's visible parent is looked up in the new tree instead. If no node ends up
        /// selected, the root is selected and expanded.
        /// </summary>
        internal void FilterByStatus(string status)
        {
            try
            {
                currentFilterStatus = status;
                JobsWorkItem.CurrentFilter = status;

                // Captured before the rebuild. Afterwards it is used only for its parent chain and
                // keys, which are then searched for in the rebuilt tree.
                UltraTreeNode queryNode = (JobsWorkItem.PSJTree.SelectedNodes.Count > 0) ? this.JobsWorkItem.PSJTree.SelectedNodes[0] : null;
                RebuildTree(this.JobsWorkItem.SelectedPSJData);

                if (JobsWorkItem.SelectedPSJData == null)
                {
                    if (queryNode != null && queryNode.Parent != null)
                    {
                        queryNode = jobsWorkItem.PSJTree.GetNodeByKey(GetVisibleParentKey(queryNode));
                        ExpandParentNodes(queryNode);
                    }

                    if (queryNode != null)
                    {
                        queryNode.Selected = true;
                        TreeNodeSelected(queryNode.Tag as PSJData);
                    }
                }
                else
                {
                    TreeNodeSelected(this.JobsWorkItem.SelectedPSJData);
                }

                if (JobsWorkItem.PSJTree.SelectedNodes.Count == 0)
                {
                    JobsWorkItem.PSJTree.Nodes[0].Selected = true;
                    JobsWorkItem.PSJTree.Nodes[0].Expanded = true;
                }
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// A product returns its grandparent's key, skipping its job; any other node returns its
        /// direct parent's key. For example, a product under job J returns the key of J's parent.
        /// </summary>
        private string GetVisibleParentKey(UltraTreeNode treeNode)
        {
            try
            {
                if ((treeNode.Tag as PSJData).NodeType == PSJNodeType.Product)
                    return (((treeNode.Parent).Parent).Key);
                else
                    return ((treeNode.Parent).Key);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return string.Empty;
        }

        private bool CanNodeTypeBeMoved(PSJData nodeToMove)
        {
            try
            {
                // Products and material lists cannot be dragged; all other node types can.
                return !(nodeToMove.NodeType == PSJNodeType.Product || nodeToMove.NodeType == PSJNodeType.MaterialList);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        private bool NewParentNodeIsValidType(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                // Relies on the order of PSJNodeType: a node may go under a parent whose enum
                // value is exactly one lower. Two more cases are allowed: a ProjectGrouping under
                // another ProjectGrouping, and a Project directly under Root.
                return (((nodeToMove.NodeType - 1) == destParentNode.NodeType) ||
                (nodeToMove.NodeType == PSJNodeType.ProjectGrouping && destParentNode.NodeType == PSJNodeType.ProjectGrouping) ||
                (nodeToMove.NodeType == PSJNodeType.Project && destParentNode.NodeType == PSJNodeType.Root));
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        private bool NewParentNodeIsNotCurrentParentNode(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                // Rejects a drop onto the node's current parent, matched by UID against ParentID
                // and by node type.
                return !(destParentNode.UID == nodeToMove.ParentID && destParentNode.NodeType == nodeToMove.Parent.NodeType);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        private bool NewParentNodeIsNotNodeToMove(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                // Rejects a drop onto the node itself, matched by UID and node type.
                return !(destParentNode.UID == nodeToMove.UID && destParentNode.NodeType == nodeToMove.NodeType);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        private bool NewParentNodeIsNotChildOfNodeToMove(PSJData destParentNode, PSJData nodeToMove)
        {
            try
            {
                return CheckParentIsNotNodeToMove(destParentNode, nodeToMove);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        /// <summary>
        /// Walks up from the destination through its parents. Only a moved ProjectGrouping is
        /// checked, and other node types return true at once. Reaching Root ends the walk with
        /// true, and an ancestor whose UID equals the moved node's UID returns false.
        /// </summary>
        private bool CheckParentIsNotNodeToMove(PSJData childNode, PSJData nodeToMove)
        {
            try
            {
                if (childNode.NodeType.Equals(PSJNodeType.Root) || !nodeToMove.NodeType.Equals(PSJNodeType.ProjectGrouping))
                    return true;

                if (childNode.Parent.UID == nodeToMove.UID)
                    return false;

                return CheckParentIsNotNodeToMove(childNode.Parent, nodeToMove);
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return false;
        }

        /// <summary>
        /// Packs a node's ids, versions, description and tree path into a JobData for the path
        /// registry. It reads entity.Parent, so the data must have a parent, and it returns null
        /// after an error.
        /// </summary>
        private JobData CreateJobDataFromEntity(PSJData entity, string nodePath)
        {
            JobData resultJobData = null;
            try
            {
                JobData jobFullPath = JobData.GetInstance();
                jobFullPath.Uid = entity.UID;
                jobFullPath.ChildID = entity.PrimaryKey;
                jobFullPath.Version = entity.Version;
                jobFullPath.ParentID = entity.ParentID;
                jobFullPath.ParentVesrion = entity.Parent.Version;
                jobFullPath.Description = entity.Description;
                jobFullPath.NodePath = nodePath;

                return jobFullPath;

            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
            return resultJobData;
        }
        #endregion
    }
}
