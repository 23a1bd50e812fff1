/*
 * Backs the job manager screen: it holds the tree control, the selected tree data and entity, the
 * job process collection and two lists of batch keys, and hands them to the views. It enables or
 * disables tree commands for a selected job or product from authorization, membership in the batch
 * key lists and the entity's own batched state. It titles and sizes the tab on the right-hand
 * workspace before showing the detail space. When a save request arrives through the event broker,
 * it saves the current entity, may update job statuses from workflow completion, and then raises
 * EntitySaved for the saved job, or for each changed job and then the site.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Practices.CompositeUI.WinForms;
using Infragistics.Win;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.CutConfig;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.Jobs.Properties;
using DisplayOption = MimeRia.Infrastructure.Interface.Constants.DisplayOption;
using EntityStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;
using JobState = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState;

namespace MimeRia.Modules.Jobs
{
    public class JobsWorkItem : bribeLioWorkItem
    {
        #region Variables Declaration
        #region Event Declarations

        /// <summary>
        /// Published only with WorkItem scope, so only subscribers inside this work item receive
        /// it; RaiseEntitySavedEvent fires it with the saved entity as sender.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/EntitySaved", PublicationScope.WorkItem)]
        public event EventHandler EntitySaved;
        #endregion

        #region Global Declaration
        /// <summary>
        /// One instance is reused for every tab shown; both SetTabWorkSpace overloads and the group
        /// click handler overwrite its Title, Image and PreferredGroup before showing the detail
        /// space.
        /// </summary>
        private UltraMdiTabSmartPartInfo tabSmartPartInfo = new UltraMdiTabSmartPartInfo();
        /// <summary>
        /// Stays null until a view assigns PSJTree; only GetCurrentTreeNodeFromMousePoint checks
        /// for null, so the other tree helpers need the tree assigned first.
        /// </summary>
        private UltraTree psjTree = null;

        private PSJData psjData;
        private PSJBase psjEntity;

        #endregion
        private JobProcessCollection jobProcesses;

        /// <summary>
        /// IsEntityInBatch matches jobs by the primary key string alone and products by
        /// "productKey|parentKey", so entries added here must use the same string form.
        /// </summary>
        ArrayList jobsInBatch = new ArrayList();        
        ArrayList productsInBatch = new ArrayList();

        /// <summary>
        /// Starts as true, so data counts as valid until a caller sets it otherwise.
        /// </summary>
        private bool isDataValid = true;        
        #endregion

        #region Properties
        private string currentFilter;

        public JobsWorkItem()
        {
        }

        /// <summary>
        /// Resolved from the Services collection on every access rather than held in a field.
        /// </summary>
        public IJobDataService JobService { get { return Services.Get<IJobDataService>(); } }
        public ArrayList JobsInBatch { get { return jobsInBatch; } }
        #region Public Methods
        #region Drag and Drop Methods
        /// <summary>
        /// Gets the tree node under the mouse pointer.
        /// </summary>
        /// <returns></returns>
        public UltraTreeNode GetCurrentTreeNodeFromMousePoint()
        {
            // Stays null when no tree has been assigned yet.
            UltraTreeNode treeNode = null;

            if (PSJTree != null)
            {
                // Cursor.Position is in screen coordinates, so it is converted to the tree's
                // client coordinates before hit-testing.
                Point mousePoint = PSJTree.PointToClient(Cursor.Position);

                treeNode = PSJTree.GetNodeFromPoint(mousePoint);
            }

            return treeNode;
        }

        /// <summary>
        /// This method checks whether the node has been moved or deleted already.
        /// </summary>
        /// <param name="data"></param>
        /// <returns></returns>        
        public bool ValidateForDeleteOrMove(PSJData data)
        {
            // The root is never checked with the service and is always reported as still valid.
            if (data.NodeType == PSJNodeType.Root)
            {
                return false;
            }

            // A true result means the caller should drop the operation; the user has already been
            // shown a message naming the node type.
            NodeStatus nodeStatus = JobService.IsMovedOrDeleted(data);

            switch (nodeStatus)
            {
                case NodeStatus.Moved:

                    MessageBoxService.ShowDialogForMessageId("NodeMoved", data.NodeType.ToString(), DisplayOption.Ok, "Job Manager");
                    return true;

                case NodeStatus.Deleted:

                    MessageBoxService.ShowDialogForMessageId("NodeDeletedAlready", data.NodeType.ToString(), DisplayOption.Ok, "Job Manager");
                    return true;

                case NodeStatus.UnChanged:
                    return false;

                // Any status other than Moved or Deleted is treated like UnChanged.
                default:
                    return false;
            }
        }

        public ArrayList ProductsInBatch
        {
            get { return productsInBatch; }
        }

        public bool IsEntityInBatch(PSJData data)
        {
            if (data.NodeType == PSJNodeType.Product)
            {
                // Products are keyed with their parent's key as well, so the same product under
                // two parents is tracked separately; product 12 under job 5 is looked up as
                // "12|5". A product node needs a non-null Parent here.
                return this.productsInBatch.Contains(data.PrimaryKey.ToString() + "|" + data.Parent.PrimaryKey.ToString());
            }

            // Every non-product node is checked against the job key list, so job 5 is looked up as
            // "5".
            return jobsInBatch.Contains(data.PrimaryKey.ToString());
        }

        /// <summary>
        /// Publishes changes so anybody who is subscribed to this will get the notifications.
        /// </summary>
        /// <param name="psjEntity"></param>
        public void RaiseEntitySavedEvent(PSJBase psjEntity)
        {
            // Does nothing when there are no subscribers or no entity; subscribers receive PSJData
            // built from the entity by GetPSJData.
            if (this.EntitySaved != null && psjEntity != null)
            {
                this.EntitySaved(psjEntity, new MimeRia.Infrastructure.Library.JobNodeDataArgs(GetPSJData(psjEntity)));
            }
        }
        #endregion

        #region Get data from the PSJ Tree nodes        
        /// <summary>
        /// This method is used to get the jobinfo from the currently selected node in psj tree
        /// </summary>        
        public PSJData SelectedPSJData
        {
            get
            {
                // With several nodes selected only the first counts, and its Tag must hold a
                // PSJData or the cast throws.
                if (PSJTree.SelectedNodes.Count > 0)
                    return (PSJData)PSJTree.SelectedNodes[0].Tag;
                else
                    return null;                
            }            
        }

        /// <summary>
        /// This method is used to mark the product node with the given key as batched.
        /// </summary>
        /// <param name="key"></param>
        public void UpdateBatchStatusForProductNode(string key)
        {
            // An unknown key is ignored; the existing left images are cleared first so the batched
            // icon replaces the old one instead of being added beside it.
            UltraTreeNode node = PSJTree.GetNodeByKey(key);

            if (node != null)
            {
                node.LeftImages.Clear();
                node.LeftImages.Add(bribeLioUtility.GetImageFromResx("ProductBatched"));
            }            
        }

        /// <summary>
        /// This property is used to get the currently selected node in the psj tree
        /// </summary>
        public UltraTreeNode SelectedNode
        {
            get
            {
                if (PSJTree.SelectedNodes.Count > 0)
                    return PSJTree.SelectedNodes[0];
                else
                    return null;
            }
        }

        /// <summary>
        /// Builds a fresh PSJData from the entity, with PrimaryKey taken from ChildID.
        /// </summary>
        private PSJData GetPSJData(PSJBase psjEntity)
        {
            PSJData data = new PSJData();
            data.NodeType = psjEntity.NodeType;
            data.ParentID = psjEntity.ParentID;
            data.PrimaryKey = psjEntity.ChildID;
            data.Version = psjEntity.Version;
            data.UID = psjEntity.UID;

            // Status is read by reflection, and data.Status is left unset when the lookup returns
            // null.
            if (bribeLioReflectionHelper.GetPropertyValue(psjEntity, "Status") != null)
            {
                // The value is cast to the Status enum and stored as its name.
                EntityStatus status = (EntityStatus)bribeLioReflectionHelper.GetPropertyValue(psjEntity, "Status");
                data.Status = status.ToString();
            }

            data.Description = psjEntity.Description;
            return data;
        }
        #endregion
        #endregion
        #region bribeLio Methods
        /// <summary>
        /// This Method is called when the user Select the Page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        [CommandHandler(Constants.CommandNames.JobClick)]
        public void workSpace_GroupClick(object sender, EventArgs e)
        {
            // Acts only when the active explorer bar group is "Job Manager"; under any other group
            // the command has no effect.
            if (ShellService.ActiveGroupText == "Job Manager")
            {
                TabSmartPartInfo.Title = "Job Manager";
                TabSmartPartInfo.Image = Resources.JobManager;
                TabSmartPartInfo.PreferredGroup = "Job Manager";

                // The current tab is hidden first, and the default caption gets a fixed width of
                // 100.
                if (TabWorkspace.ActiveSmartPart != null)
                    TabWorkspace.Hide(TabWorkspace.ActiveSmartPart);

                TabWorkspace.TabSettings.TabWidth = 100;

                // JobDetailSpace must already be registered, which ModuleController.AddViews does
                // at startup.
                TabWorkspace.Show(SmartParts.Get("JobDetailSpace"), TabSmartPartInfo);
            }                        
        }        
        #endregion
        #endregion

        #region Properties
        public UltraMdiTabWorkspace TabWorkspace
        {
            get
            {
                // Looked up by name on every access and cast to the tab workspace type.
                return (UltraMdiTabWorkspace)Workspaces["RightWorkspace"];
            }
        }
        public UltraMdiTabSmartPartInfo TabSmartPartInfo
        {
            get
            {
                return tabSmartPartInfo;
            }
            set
            {
                tabSmartPartInfo = value;
            }
        }        
        public JobProcessCollection JobProcessCollection
        {
            get { return jobProcesses; }
            set { jobProcesses = value; }
        }
        #region Added for master form
        /// <summary>
        /// This Property is to retain whether the data is valid
        /// </summary>
        public bool IsDataValid
        {
            get { return isDataValid; }
            set { isDataValid = value; }
        }

        /// <summary>
        /// This Property is to retain the Current Filter
        /// </summary>
        public string CurrentFilter
        {
            get { return currentFilter; }
            set { currentFilter = value; }
        }
        /// <summary>
        /// This property is to set the data.
        /// </summary>
        public PSJData PSJTreeData
        {
            get { return psjData; }
            set { psjData = value; }
        }
        /// <summary>
        /// This property is to set the entity.
        /// </summary>
        public PSJBase PSJEntity
        {
            get { return psjEntity; }
            set { psjEntity = value; }
        }
        /// <summary>
        /// This property is to get and set the tree control.
        /// </summary>
        public UltraTree PSJTree
        {
            get
            {
                return psjTree;
            }
            set
            {
                psjTree = value;
            }
        }
        #endregion

        /// <summary>
        /// Checks run in order: authorization first, then batch state, then a final check that can
        /// disable AddtoBatch again. Node types other than Product and Job leave the command states
        /// unchanged.
        /// </summary>
        public void EnableDisableAddToBatch(PSJData data)
        {
            // Without this permission only AddtoBatch is disabled, and every other command is left
            // as it was.
            if (!AuthZService.IsOperationAuthorized("CutOptimizerModule"))
            {
                ShellService.DisableUIElementsForCommandNames("AddtoBatch");
                return;
            }

            if (data.NodeType == PSJNodeType.Product || data.NodeType == PSJNodeType.Job)
            {
                // IsEntityBatched reads PSJEntity, not data, so PSJEntity must belong to the same
                // selection for the result to be right.
                if (this.IsEntityInBatch(data) || IsEntityBatched())
                {
                    ShellService.DisableUIElementsForCommandNames("AddtoBatch",
                        "DefineBundles", "EditNode",
                        "DeleteNode", "EditMaterialListDetails");

                    if (this.IsEntityInBatch(data))
                    {
                        // The status commands are disabled only when the key is in the batch
                        // lists, not when the entity is merely marked batched.
                        ShellService.DisableUIElementsForCommandNames("OpenStatus",
                                "ClosedStatus", "RetiredStatus");
                    }
                }
                else if (data.NodeType == PSJNodeType.Product)
                {
                    // Products never get DeleteNode enabled here; jobs do in the branch below.
                    ShellService.EnableUIElementsForCommandNames("AddtoBatch",
                        "DefineBundles", "EditNode");
                }
                else 
                {
                    ShellService.EnableUIElementsForCommandNames("AddtoBatch",
                        "DefineBundles", "EditNode", "DeleteNode");
                }

                // This check overrides the enabling above. A job with zero children ends with
                // AddtoBatch disabled while DefineBundles, EditNode and DeleteNode stay enabled,
                // and a missing NewBatch permission disables it for products too.
                if (!AuthZService.IsOperationAuthorized("NewBatch") ||
                        ((data.Children.Count == 0 && data.NodeType != PSJNodeType.Product)))
                {
                    ShellService.DisableUIElementsForCommandNames("AddtoBatch");
                }
            }
        }

        /// <summary>
        /// Returns false when no entity is set or its node type is neither Product nor Job; the
        /// as-casts expect the node type to match the entity's class.
        /// </summary>
        private bool IsEntityBatched()
        {
            bool isBatched = false;
            if (this.PSJEntity != null)
            {
                if (this.PSJEntity.NodeType == PSJNodeType.Product)
                {
                    isBatched = (this.PSJEntity as Product).IsBatched;
                }
                else if (this.PSJEntity.NodeType == PSJNodeType.Job)
                {
                    isBatched = (this.PSJEntity as Job).State == JobState.Batched;
                }
            }

            return isBatched;
        }
        /// <summary>
        /// The tab width follows the caption length as length * 8 + 20, limited to 70 through 220:
        /// a 10-character description gives 100, 30 characters give 260 capped to 220, and 3
        /// characters give 44 raised to 70. A null description keeps the previous width, which is
        /// still limited.
        /// </summary>
        internal void SetTabWorkSpace(PSJData currentNode)
        {
            string tabSmartPartCaption = currentNode.Description;
            Image tabSmartPartCaptionImage = null;

            // The image is the resource named after the node type, for example "Job";
            // ResourceManager.GetObject returns null when no resource has that name.
            tabSmartPartCaptionImage = (Image)Resources.ResourceManager.GetObject(currentNode.NodeType.ToString());

            TabSmartPartInfo.Title = tabSmartPartCaption;
            TabSmartPartInfo.Image = tabSmartPartCaptionImage;
            TabSmartPartInfo.PreferredGroup = "Job Manager";

            // Every smart part in the workspace is hidden, not only the active one.
            foreach (object o in TabWorkspace.SmartParts)
            {
                TabWorkspace.Hide(o);
            }

            if (tabSmartPartCaption != null)
            {
                TabWorkspace.TabSettings.TabWidth = tabSmartPartCaption.Length * 8 + 20;
            }

            if (TabWorkspace.TabSettings.TabWidth > 220)
            {
                TabWorkspace.TabSettings.TabWidth = 220;
            }

            if (TabWorkspace.TabSettings.TabWidth < 70)
            {
                TabWorkspace.TabSettings.TabWidth = 70;
            }

            ShowTab(SmartParts.Get("JobDetailSpace"), TabSmartPartInfo);
        }

        /// <summary>
        /// Static handler for a text editor's property changes: when ReadOnly becomes false, the
        /// editor takes focus and selects all its text so typing replaces it at once. The sender
        /// must be an UltraTextEditor.
        /// </summary>
        public static void TextEditor_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            if (e.ChangeInfo.PropId.ToString().Equals("ReadOnly") &&
                !(bool)bribeLioReflectionHelper.GetPropertyValue(e.ChangeInfo.Source, e.ChangeInfo.PropId.ToString()))
            {
                bribeLioUtility.SetFocus((sender as UltraTextEditor).Handle);
                (sender as UltraTextEditor).Select();
                (sender as UltraTextEditor).Focus();
                (sender as UltraTextEditor).SelectAll();
            }
        }

        /// <summary>
        /// Resets the tab to the default "Job Manager" caption and width; ModuleController calls it
        /// once the views are registered.
        /// </summary>
        public void SetTabWorkSpace()
        { 
            TabSmartPartInfo.Title = "Job Manager";
            TabSmartPartInfo.Image = Resources.JobManager;
            TabSmartPartInfo.PreferredGroup = "Job Manager";

            foreach (object o in TabWorkspace.SmartParts)
            {
                TabWorkspace.Hide(o);
            }

            TabWorkspace.TabSettings.TabWidth = 100;

            this.ShowTab(SmartParts.Get("JobDetailSpace"), TabSmartPartInfo);
        }

        internal DialogResult ShowMessage(string message, DisplayOption display)
        {
            return MessageBoxService.ShowDialog(message, display);
        }

        /// <summary>
        /// Runs on the UI thread and copies the job's process collection so a later save can use
        /// it.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/JobProcessCollectionChanged", ThreadOption.UserInterface)]
        public void OnJobProcessCollectionChanged(object sender, EventArgs<Job> eventArgs)
        {
            this.JobProcessCollection = eventArgs.Data.JobProcessCollection;
        }

        /// <summary>
        /// Runs on the publisher's thread. The job collection is built before Save, and any
        /// exception is passed to ExceptionService instead of reaching the publisher.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/SaveJobProcessCollection", ThreadOption.Publisher)]
        public void OnSaveJobProcessCollection(object sender, EventArgs eventArgs)
        {
            try
            {
                // psjEntity must be set before this event is published, because GetPSJData reads
                // it directly.
                PSJData data = GetPSJData(this.psjEntity);
                JobCollection collection = BuildJobCollection(this.psjEntity, data);
                UpdateResult updateResult = JobService.Save(this.PSJEntity, data);

                // On failure the service's message is shown and no EntitySaved events are raised.
                if (updateResult.Result)
                {
                    // Jobs are auto-closed only when the AutomaticallyCloseJobs setting is
                    // AfterWorkflowCompleted.
                    if (this.CutConfigService.GetConfigValue(Infrastructure.Interface.Constants.Configs.AutomaticallyCloseJobs.Name).NewValue.Equals(Modules.CutConfig.Constants.AutomaticallyCloseJobsList.AfterWorkflowCompleted.ToString()))
                    {
                        // Applies only to the jobs gathered by BuildJobCollection.
                        JobService.UpdateJobStatusBasedOnWorkflowCompletionStatus(collection);
                    }

                    // The tree updates itself through the EntitySaved events raised here.
                    RefreshJobsForSiteInPsjTree(collection, data);
                }
                else
                {
                    MessageBoxService.ShowDialog(updateResult.Message, DisplayOption.Ok, "Job Manager");
                }
            }
            catch (Exception ex)
            {
                ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Only Job and Site nodes add entries; any other node type returns an empty collection.
        /// </summary>
        private JobCollection BuildJobCollection(PSJBase psjBase, PSJData data)
        {
            JobCollection collection = new JobCollection();
            if (data.NodeType == PSJNodeType.Job)
            {
                collection.Add((Job)psjBase);
            }
            else if (data.NodeType == PSJNodeType.Site)
            {
                Site site = (Site)psjBase;
                collection = site.JobCollection;
                // For a site, only jobs with at least one job process whose EntityAction is Add
                // remain.
                collection.RemoveAll(JobNotAltered);        //collection containing updated jobs only.
            }
            return collection;
        }

        /// <summary>
        /// A job raises one event; a site raises one per remaining job and then one for the site
        /// itself, after its jobs.
        /// </summary>
        private void RefreshJobsForSiteInPsjTree(JobCollection jobs, PSJData data)
        {
            if (data.NodeType == PSJNodeType.Job)
            {
                this.RaiseEntitySavedEvent(this.psjEntity);
            }
            else if (data.NodeType == PSJNodeType.Site)
            {
                Site site = (Site)this.psjEntity;

                foreach (Job job in jobs)
                {
                    this.RaiseEntitySavedEvent(job);
                }

                this.RaiseEntitySavedEvent(site);
            }
        }

        /// <summary>
        /// Predicate for RemoveAll: true when FindObject finds no job process with EntityAction Add
        /// in the job's process collection.
        /// </summary>
        private bool JobNotAltered(Job job)
        {
            return (bribeLioUtility.FindObject<JobProcess>("EntityAction", Infrastructure.Interface.BusinessEntities.EntityAction.Add, job.JobProcessCollection) == null);
        }
        #endregion
    }
}
