/*
 * Shows a navigation pane with two checkbox trees: process groups with their processes, and sites
 * with their jobs. On load the presenter is readied, both trees are built from presenter data, the
 * starting check states are recorded in the work item's tree collections, and a context menu is
 * attached. A checked process or group is passed to the presenter, and the process tree is then
 * rebuilt from the presenter's updated groups. A checked site is fetched with only its open jobs
 * and added to or removed from the selected site collection, which is then published through
 * SiteJobTreeNodeClicked. Refresh commands and the RefreshTracking topic rebuild the site tree and
 * restore earlier selections, but only while the shell's active group is "Tracking".
 */
namespace MimeRia.Modules.JobTracking
{
   using System;
   using System.Collections.Generic;
   using System.Drawing;
   using System.Windows.Forms;
   using Microsoft.Practices.CompositeUI.Commands;
   using Microsoft.Practices.CompositeUI.EventBroker;
   using Microsoft.Practices.CompositeUI.SmartParts;
   using Microsoft.Practices.ObjectBuilder;
   using MimeRia.Infrastructure.Interface;
   using MimeRia.Infrastructure.Interface.BusinessEntities;
   using MimeRia.Infrastructure.Interface.Constants;
   using MimeRia.Modules.JobTracking.Helper;
   using MimeRia.Modules.Jobs.Interface;
   using Infragistics.Win.UltraWinTree;
   using MimeRia.Modules.SharedServices.Services.Interface;
   using MimeRia.Infrastructure.Library.UI;
   using Infragistics.Win;

   /// <summary>
   /// The TrackingNavigationView is the view for the navigation pane in the tracking workspace
   /// </summary>

   [SmartPart]
   public class TrackingNavigationView : bribeLioUserControlBase, ITrackingNavigationView
   {


      #region Private Fields

      /// <summary>
      /// Starts empty rather than null, so PersistSiteSelection and IsSiteInCollection can loop
      /// over it before any site has been checked.
      /// </summary>
      private SiteCollection selectedSiteCollection = new SiteCollection();
      /// <summary>
      /// Starts null, and this class reads or writes it only through SelectedJobCollection.
      /// </summary>
      private JobCollection selectedJobCollection;

      /// <summary>
      /// The presenter
      /// </summary>
      private TrackingNavigationViewPresenter _presenter;

      private System.ComponentModel.IContainer components;
      private System.Windows.Forms.Panel panel1;
      private System.Windows.Forms.Panel panel3;
      private System.Windows.Forms.Button BtnExpandAll;
      private System.Windows.Forms.Button BtnCollapseAll;
      private Infragistics.Win.Misc.UltraLabel lblProcesses;
      private Infragistics.Win.UltraWinTabControl.UltraTabControl TrackingTabControl;
      private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
      private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
      private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
      private Infragistics.Win.UltraWinTree.UltraTree ProcessesTree;
      private Infragistics.Win.UltraWinTree.UltraTree SiteJobTree;

      #endregion Private Fields


      #region Ctor

      /// <summary>
      /// Initializes a new instance of the <see cref="TrackingNavigationView"/> class.
      /// </summary>
      public TrackingNavigationView()
      {
         // Controls must exist before anything else touches the trees. SaveFilterOnClosing only
         // subscribes to Disposed, so the presenter, which is injected later, is used only when
         // the view is disposed.
         this.InitializeComponent();
         this.SaveFilterOnClosing();
      }

      #endregion

      #region Public Properties

      /// <summary>
      /// Gets and sets the Presenter being used by the View 
      /// </summary>
      [CreateNew]
      public TrackingNavigationViewPresenter Presenter
      {
         // There is no getter. ObjectBuilder creates a new presenter because of CreateNew and
         // passes it in here after construction, so _presenter is null inside the constructor.
         set
         {
            this._presenter = value;
            // Gives the presenter its back-reference to this view before OnLoad calls OnViewReady.
            this._presenter.View = this;
         }
      }

      /// <summary>
      /// Collection of Selected Sites
      /// </summary>
      public SiteCollection SelectedSiteCollection
      {
         get { return this.selectedSiteCollection; }
         set { this.selectedSiteCollection = value; }
      }

      /// <summary>
      /// Collection of Selected Jobs
      /// </summary>
      public JobCollection SelectedJobCollection
      {
         get { return this.selectedJobCollection; }
         set { this.selectedJobCollection = value; }
      }

      #endregion

      #region Events

      /// <summary>
      /// Private backing delegate. The public event's add and remove forward to it, so the
      /// EventPublication attribute can wire broker subscribers while this class raises the event
      /// by invoking the field directly. A handler must therefore be attached before any raise.
      /// </summary>
      private event EventHandler<EventArgs<string>> siteJobTreeNodeClicked;
      /// <summary>
      /// Event for SiteJob Tree Node Click.
      /// </summary>
      [EventPublication("topic://bribeLioEventBroker/SiteJobTreeNodeClicked", PublicationScope.WorkItem)]
      public event EventHandler<EventArgs<string>> SiteJobTreeNodeClicked
      {
         add
         {
            this.siteJobTreeNodeClicked += value;
         }
         remove
         {
            this.siteJobTreeNodeClicked -= value;
         }
      }

      #endregion

      #region Private Methods

      /// <summary>
      /// Populates the Processes Tree from the process groups of the presenter
      /// </summary>
      private void PopulateProcessTree()
      {
         // Assigning CheckedState below would raise AfterCheck, and its handler calls this method
         // again. The handler is detached for the rebuild and reattached at the end.
         this.ProcessesTree.AfterCheck -= this.ProcessesTree_AfterCheck;
         var pgc = this._presenter.ProcessGroupCollection;
         foreach (ProcessGroup pge in pgc)
         {
            // Group nodes are keyed "ID:Name", for example ID 3 and name Paint give "3:Paint".
            // Reusing an existing node lets a rebuild update states without adding duplicate
            // groups.
            var ParentNode = this.ProcessesTree.GetNodeByKey(pge.ProcessGroupID + ":" + pge.ProcessGroupName);
            if (ParentNode == null)
            {
               ParentNode = new UltraTreeNode();
               ParentNode.Text = pge.ProcessGroupName;
               ParentNode.Key = pge.ProcessGroupID + ":" + pge.ProcessGroupName;
               this.ProcessesTree.Nodes.Add(ParentNode);
            }
            // The group's state is derived from its children, so it is set only after CreateTree
            // has set every process node.
            ParentNode.CheckedState = this.CreateTree(this.ProcessesTree.Nodes[ParentNode.Key], pge);
         }
         this.ProcessesTree.AfterCheck += this.ProcessesTree_AfterCheck;
      }

      /// <summary>
      /// Create the process nodes of a process group
      /// </summary>
      /// <param name="ParentNode">Parent Node to which the nodes are to be added</param>
      /// <param name="pge">Process group whose processes are added to the tree</param>
      private CheckState CreateTree(UltraTreeNode ParentNode, ProcessGroup pge)
      {
         // Returns Unchecked when no process is checked, Indeterminate when some are, and Checked
         // when all are. For 3 processes with 2 checked, count 2 differs from 3, so the result is
         // Indeterminate. For a group with no processes, count 0 equals Count 0, so the result is
         // Checked.
         CheckState retValue = CheckState.Unchecked;
         var pc = pge.ProcessCollection;
         int count = 0;
         foreach (var proc in pc)
         {
            // Process nodes are keyed by the bare process ID and looked up across the whole tree.
            // A node that already exists stays under whichever parent it has and is not re-added.
            var childNode = this.ProcessesTree.GetNodeByKey(proc.ProcessID.ToString());
            if (childNode == null)
            {
               childNode = new UltraTreeNode();
               childNode.Key = proc.ProcessID.ToString();
               childNode.Text = proc.ProcessName;
               ParentNode.Nodes.Add(childNode);
            }
            if (proc.IsChecked)
            {
               childNode.CheckedState = CheckState.Checked;
               retValue = CheckState.Indeterminate;
               count++;
            }
            else
               childNode.CheckedState = CheckState.Unchecked;
         }
         if (count == pc.Count)
            retValue = CheckState.Checked;
         return retValue;
      }

      /// <summary>
      /// Persist the Selection for the Process Tree
      /// </summary>
      private void PersistProcessesSelection()
      {
         // Restores each process node's state from the work item's stored list. Nodes are matched
         // by display text through the presenter's FindProcess, not by key.
         var processes = this._presenter.JobTrackingWorkItem.ProcessTreeCollection;
         foreach (UltraTreeNode pgnode in this.ProcessesTree.Nodes)
         {
            foreach (UltraTreeNode pnode in pgnode.Nodes)
            {
               var process = this._presenter.FindProcess(pnode.Text, processes);
               pnode.CheckedState = process.State;
            }
         }
      }

      /// <summary>
      /// Persist the Selection for the Process Group Tree
      /// </summary>
      private void PersistProcessGroupsSelection()
      {
         // Restores group node states the same way, matched by group text against
         // ProcessGroupTreeCollection.
         var processGroups = this._presenter.JobTrackingWorkItem.ProcessGroupTreeCollection;
         foreach (UltraTreeNode pgnode in this.ProcessesTree.Nodes)
         {
            var processGroup = this._presenter.FindProcess(pgnode.Text, processGroups);
            pgnode.CheckedState = processGroup.State;
         }
      }


      /// <summary>
      /// Get the default checkstate of the ProcessGroup and Process into the tracking work item Tree Collection.
      /// </summary>
      private void ProcessGroupDefaultSelection()
      {
         // Runs once from OnLoad, right after the first PopulateProcessTree, so the recorded
         // states are those derived from the presenter's IsChecked values. Each call appends, and
         // the Persist methods later read these entries back.
         foreach (UltraTreeNode pgnode in this.ProcessesTree.Nodes)
         {
            this._presenter.JobTrackingWorkItem.ProcessGroupTreeCollection.Add(new ProcessBase(pgnode.Text, pgnode.CheckedState));
         }
      }

      /// <summary>
      /// Records one entry per process node, name and state, into ProcessTreeCollection for
      /// PersistProcessesSelection.
      /// </summary>
      private void ProcessDefaultSelection()
      {
         foreach (UltraTreeNode pgnode in this.ProcessesTree.Nodes)
         {
            foreach (UltraTreeNode pnode in pgnode.Nodes)
            {
               this._presenter.JobTrackingWorkItem.ProcessTreeCollection.Add(new ProcessBase(pnode.Text, pnode.CheckedState));
            }
         }
      }

      /// <summary>
      /// Invoked on the occurance of a "AfterCheck" event of the tree
      ///         
      ///   this passes the checked process group or process to the presenter
      ///   and repopulates the tree
      /// </summary>
      /// <param name="sender"></param>
      /// <param name="e"></param>
      private void ProcessesTree_AfterCheck(object sender, NodeEventArgs e)
      {
         // The flag is raised only around the click call. A node with children is treated as a
         // group and its "ID:Name" key is passed; any other node is treated as a process,
         // including a group that has no processes.
         this._presenter.UpdateTreeState = true;
         if (e.TreeNode.HasNodes)
            this._presenter.ClickOnProcessGroup(e.TreeNode.Key);
         else
            this._presenter.ClickOnProcess(e.TreeNode.Key);
         this._presenter.UpdateTreeState = false;
         // The tree is rebuilt from the presenter's updated groups so that sibling and parent
         // states match the click. A repaint and a presenter refresh with true follow.
         this.PopulateProcessTree();
         this.Refresh();
         this._presenter.RefreshProcessTree(true);
      }

      /// <summary>
      /// Populates the Tree by calling Job Service
      /// </summary>
      private void PopulateJobTree()
      {
         // Top-level nodes are sites keyed by UID. Tag keeps the PSJData so the site can later be
         // fetched through JobDataService.GetSite.
         PSJDataCollection siteJobTreeCollection = this._presenter.GetSiteJobTreeCollection();

         foreach (PSJData site in siteJobTreeCollection)
         {
            UltraTreeNode JobTreeNode = new UltraTreeNode();
            JobTreeNode.Text = site.Description;
            JobTreeNode.Key = site.UID.ToString();
            JobTreeNode.CheckedState = CheckState.Unchecked;
            JobTreeNode.Tag = site;
            // A site with no children gets no node, so it can never be selected.
            if (site.Children.Count > 0)
            {
               this.SiteJobTree.Nodes.Add(JobTreeNode);
               this.CreateJobTree(this.SiteJobTree.Nodes[site.UID.ToString()], site);
            }
         }
      }

      /// <summary>
      /// Create the Job Tree
      /// </summary>
      /// <param name="ParentNode"></param>
      /// <param name="site"></param>
      private void CreateJobTree(UltraTreeNode ParentNode, PSJData site)
      {

         PSJDataCollection pdc = site.Children;
         foreach (PSJData job in pdc)
         {
            UltraTreeNode HE = new UltraTreeNode();
            HE.Key = job.UID.ToString();
            HE.Text = job.Description;
            HE.CheckedState = CheckState.Unchecked;
            HE.Tag = job;
            // Job nodes are disabled, so only site nodes can be checked by hand. Job states are
            // set from the site in manipulateSelectedSiteCollection.
            HE.Enabled = false;
            ParentNode.Nodes.Add(HE);
         }
      }

      /// <summary>
      /// Persist the Selection for Site Tree
      /// </summary>
      private void PersistSiteSelection()
      {
         // Runs after the site tree has been rebuilt. Each previously selected site that still has
         // a node is checked again and refetched with only its open jobs. Sites without a node are
         // dropped from the new collection. When the collection is empty nothing changes.
         SiteCollection newSelectedSiteCollection = new SiteCollection();
         if (this.selectedSiteCollection.Count > 0)
         {
            foreach (Site selectedSite in this.selectedSiteCollection)
            {
               if (this.IsSiteNodeInTree(selectedSite))
               {                  
                  this.SiteJobTree.Nodes[selectedSite.UID.ToString()].CheckedState = CheckState.Checked;
                  PSJData node = (PSJData)this.SiteJobTree.Nodes[selectedSite.UID.ToString()].Tag;
                  Site site = this._presenter.JobDataService.GetSite(node);
                  JobCollection jobCollection = new JobCollection();
                  // Keeps only jobs whose Status is "Open", matching the filter used when a site
                  // is checked.
                  foreach (Job job in site.JobCollection.FindBy("Status", "Open"))
                  {
                     jobCollection.Add(job);
                  }
                  site.JobCollection = jobCollection;
                  newSelectedSiteCollection.Add(site);
               }
            }
            this.selectedSiteCollection.Clear();
            this.selectedSiteCollection = newSelectedSiteCollection;
         }
      }

      /// <summary>
      /// Scans only the top-level site nodes and compares keys with the site's UID as a string.
      /// </summary>
      private bool IsSiteNodeInTree(Site site)
      {
         foreach (UltraTreeNode node in this.SiteJobTree.Nodes)
         {
            if (node.Key == site.UID.ToString())
               return true;
         }
         return false;
      }


      /// <summary>
      /// Only nodes with children, meaning sites, are handled. Leaf job events are ignored,
      /// including those raised when job states are set below, which keeps this from recursing.
      /// </summary>
      private void SiteJobTree_AfterCheck(object sender, NodeEventArgs e)
      {
         if (e.TreeNode.HasNodes)
            this.manipulateSelectedSiteCollection(e.TreeNode);
      }

      /// <summary>
      /// Fetches the full site for the node and narrows its jobs to open ones. A checked site is
      /// added unless its UID is already present, and an unchecked site is removed by SiteID. The
      /// updated collection is published in every case.
      /// </summary>
      private void manipulateSelectedSiteCollection(UltraTreeNode SiteNode)
      {
         PSJData node = (PSJData)SiteNode.Tag;

         Site site = this._presenter.JobDataService.GetSite(node);
         JobCollection jobCollection = new JobCollection();
         foreach (Job job in site.JobCollection.FindBy("Status", "Open"))
         {
            jobCollection.Add(job);
         }
         site.JobCollection = jobCollection;
         if (SiteNode.CheckedState == CheckState.Checked)
         {
            if (!this.IsSiteInCollection(site))
               this.selectedSiteCollection.Add(site);            
            foreach (UltraTreeNode Job in SiteNode.Nodes)
            {
               Job.CheckedState = CheckState.Checked;
            }
         }
         if (SiteNode.CheckedState == CheckState.Unchecked)
         {
            foreach (Site selectedSite in this.selectedSiteCollection)
            {
               if (selectedSite.SiteID == site.SiteID)
               {
                  // The break is needed because removing from the collection inside its foreach
                  // would invalidate the enumerator on the next step.
                  this.selectedSiteCollection.Remove(selectedSite);
                  break;
               }
            }
            foreach (UltraTreeNode Job in SiteNode.Nodes)
            {
               Job.CheckedState = CheckState.Unchecked;
            }
         }

         // Publishes the whole selection as the event sender, with null arguments.
         this.siteJobTreeNodeClicked(this.selectedSiteCollection, null);
      }

      /// <summary>
      /// Check if the selected Site resides in a Collection of Sites
      /// </summary>
      /// <param name="selectedSite"></param>
      /// <returns></returns>
      private bool IsSiteInCollection(Site selectedSite)
      {
         // Compares by UID. Removal in manipulateSelectedSiteCollection matches by SiteID instead.
         foreach (Site site in this.selectedSiteCollection)
            if (site.UID == selectedSite.UID)
               return true;
         return false;
      }

      #endregion

      #region Buttons


      /// <summary>
      /// Overridden the base class OnLoad on BaseForm
      /// </summary>
      /// <param name="e"></param>
      protected override void OnLoad(System.EventArgs e)
      {
         // OnViewReady runs before anything reads presenter data. The default selections are
         // recorded immediately after the first process tree build, so they capture the initial
         // states.
         this._presenter.OnViewReady();
         this.PopulateProcessTree();
         this.ProcessGroupDefaultSelection();
         this.ProcessDefaultSelection();
         this.PopulateJobTree();
         this.BuildContextMenu();
      }

      /// <summary>
      /// Handles both the TrackingClick and Refresh commands, and does nothing unless the shell's
      /// active group text is "Tracking".
      /// </summary>
      [CommandHandler("TrackingClick")]
      [CommandHandler("Refresh")]
      public void Refresh(object sender, System.EventArgs e)
      {
         if (this._presenter.bribeLioWorkItem.ShellService.ActiveGroupText.Equals("Tracking"))
         {
            this.RefreshTracking();
         }
      }

      /// <summary>
      /// Subscribed to the RefreshTracking topic on the UI thread. When the AutomaticallyCloseJobs
      /// config equals AfterWorkflowCompleted, jobs with updated processes are first passed to
      /// JobDataService for status updates, and then the jobs tab and process tree are refreshed.
      /// </summary>
      [EventSubscription("topic://bribeLioEventBroker/RefreshTracking", ThreadOption.UserInterface)]
      public void OnSaveProcesses(object sender, System.EventArgs e)
      {
         if (this._presenter.bribeLioWorkItem.ShellService.ActiveGroupText.Equals("Tracking"))
         {
            JobCollection jobCollection = this.BuildJobCollection(this.selectedSiteCollection);
            //Update Jobs
            if (this._presenter.CutConfigService.GetConfigValue(Configs.AutomaticallyCloseJobs.Name).NewValue.Equals(MimeRia.Modules.CutConfig.Constants.AutomaticallyCloseJobsList.AfterWorkflowCompleted.ToString()))
            {
               this._presenter.JobDataService.UpdateJobStatusBasedOnWorkflowCompletionStatus(jobCollection);
            }

            RefreshJobsTab();
            RefreshProcessTree();
         }
      }

      /// <summary>
      /// The tree is cleared first because PopulateJobTree adds nodes without looking for existing
      /// keys. The earlier selection is then reapplied and the result is republished.
      /// </summary>
      private void RefreshJobsTab()
      {       
         this.SiteJobTree.Nodes.Clear();
         this.PopulateJobTree();
         this.PersistSiteSelection();
         this.siteJobTreeNodeClicked(this.selectedSiteCollection, null);
      }

      /// <summary>
      /// Picks jobs whose JobProcessCollection has at least one entry with EntityAction Update.
      /// Only each site's stored job list is searched, which holds open jobs only.
      /// </summary>
      private JobCollection BuildJobCollection(SiteCollection siteCollection)
      {
         JobCollection jobCollection = new JobCollection();
         foreach (Site site in siteCollection)
         {
            foreach (Job job in site.JobCollection)
            {
               if (job.JobProcessCollection.FindBy("EntityAction", EntityAction.Update).Count > 0)
               {
                  jobCollection.Add(job);
               }
            }
         }
         return jobCollection;
      }

      /// <summary>
      /// Does everything RefreshJobsTab does, and also refreshes the process data with false and
      /// restores group and process check states from the lists recorded at load.
      /// </summary>
      private void RefreshTracking()
      {
         this.RefreshProcessTree();
         this.PersistProcessGroupsSelection();
         this.PersistProcessesSelection();
         this.SiteJobTree.Nodes.Clear();
         this.PopulateJobTree();
         this.PersistSiteSelection();
         this.siteJobTreeNodeClicked(this.selectedSiteCollection, null);

      }
      private void RefreshProcessTree()
      {
         this._presenter.RefreshProcessTree(false);
      }

      /// <summary>
      /// Build the Context menu from the WorkItem
      /// </summary>
      private void BuildContextMenu()
      {
         // Built by the shell service under the name "TrackingTree" and attached to the process
         // tree only.
         this.ProcessesTree.ContextMenu = this._presenter.bribeLioWorkItem.ShellService.BuildContextMenu("TrackingTree");
      }

      /// <summary>
      /// Subscribe to the Disposed Event to save the process filter on closing
      /// </summary>
      private void SaveFilterOnClosing()
      {
         this.Disposed += this.TrackingNavigationView_Disposed;
      }

      /// <summary>
      /// Handles Disposed Event of the view
      /// Saves the process filter
      /// </summary>
      /// <param name="sender"></param>
      /// <param name="e"></param>
      private void TrackingNavigationView_Disposed(object sender, System.EventArgs e)
      {
         // Asks the presenter to save the process filter when the view is disposed.
         this._presenter.SaveProcessFilterOnClosing();
      }


      /// <summary>
      /// Ignored unless the active group is "Tracking". The tab text picks the label and the tab
      /// workspace, and is stored as TrackingView, which the expand and collapse buttons read.
      /// </summary>
      private void TrackingTabControl_SelectedTabChanged(object sender, Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs e)
      {
         if (this._presenter.JobTrackingWorkItem.ShellService.ActiveGroupText == "Tracking")
         {
            if (e.Tab.Text == "Jobs")
            {
               this.lblProcesses.Text = "Jobs";
               this._presenter.JobTrackingWorkItem.setTabWorkspace("Jobs", "JobProcessTrackingView");

               // Only the Jobs tab triggers a presenter process tree refresh, with false.
               this._presenter.RefreshProcessTree(false);

            }
            if (e.Tab.Text == "Processes")
            {
               this.lblProcesses.Text = "Processes";
               this._presenter.JobTrackingWorkItem.setTabWorkspace("Processes", "ProcessTrackingView");
            }
            this._presenter.JobTrackingWorkItem.TrackingView = e.Tab.Text;
         }
      }

      private void BtnExpandAll_Click(object sender, System.EventArgs e)
      {
         // Acts on the tree matching the last tab recorded in TrackingView. A value other than
         // "Processes" or "Jobs" does nothing.
         if (this._presenter.JobTrackingWorkItem.TrackingView == "Processes")
         {
            this.ProcessesTree.ExpandAll();
         }

         if (this._presenter.JobTrackingWorkItem.TrackingView == "Jobs")
         {
            this.SiteJobTree.ExpandAll();
         }
      }

      private void BtnCollapseAll_Click(object sender, System.EventArgs e)
      {
         // Mirrors BtnExpandAll_Click and chooses the tree the same way.
         if (this._presenter.JobTrackingWorkItem.TrackingView == "Processes")
         {
            this.ProcessesTree.CollapseAll();
         }

         if (this._presenter.JobTrackingWorkItem.TrackingView == "Jobs")
         {
            this.SiteJobTree.CollapseAll();
         }
      }

      /// <summary>
      /// Only the top-level group nodes are set here. Process nodes take their states from whatever
      /// happens through the tree's AfterCheck handling.
      /// </summary>
      [CommandHandler("TrackingTreeSelectAll")]
      public void SelectAll_Click(object sender, System.EventArgs e)
      {
         foreach (UltraTreeNode node in this.ProcessesTree.Nodes)
         {
            node.CheckedState = CheckState.Checked;
         }
      }

      /// <summary>
      /// Sets every top-level group node to Unchecked, the counterpart of SelectAll_Click.
      /// </summary>
      [CommandHandler("TrackingTreeDeSelectAll")]
      public void DeselectAll_Click(object sender, System.EventArgs e)
      {
         foreach (UltraTreeNode node in this.ProcessesTree.Nodes)
         {
            node.CheckedState = CheckState.Unchecked;
            if (node.CheckedState == CheckState.Checked)
            {
               node.CheckedState = CheckState.Unchecked;
            }
         }
      }
      #endregion
      #region [Dispose]
      /// <summary>
      /// Method to dispose the object
      /// </summary>
      /// <param name="disposing"></param>
      protected override void Dispose(bool disposing)
      {
         // Managed objects are released only when disposing is true: first the presenter, then the
         // designer components, before the base class disposes.
         if (disposing)
         {
            if (this._presenter != null)
            {
               this._presenter.Dispose();
            }
            if (this.components != null)
            {
               this.components.Dispose();
            }
         }
         base.Dispose(disposing);
      }
      #endregion

      #region Component Designer generated code

      /// <summary>
      /// Designer layout: two checkbox-style trees sit on the Processes and Jobs tab pages, with
      /// tabs at the bottom left, under a header panel that holds the label and the expand and
      /// collapse buttons. The AfterCheck handlers wired here are the ones PopulateProcessTree
      /// detaches and reattaches.
      /// </summary>
      private void InitializeComponent()
      {
         Infragistics.Win.UltraWinTree.Override processesOverride = new Infragistics.Win.UltraWinTree.Override();
         Infragistics.Win.UltraWinTree.Override siteJobOverride = new Infragistics.Win.UltraWinTree.Override();
         System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TrackingNavigationView));
         Infragistics.Win.Appearance labelAppearance = new Infragistics.Win.Appearance();
         Infragistics.Win.UltraWinTabControl.UltraTab processesTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
         Infragistics.Win.UltraWinTabControl.UltraTab jobsTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
         this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
         this.ProcessesTree = new Infragistics.Win.UltraWinTree.UltraTree();
         this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
         this.SiteJobTree = new Infragistics.Win.UltraWinTree.UltraTree();
         this.panel1 = new System.Windows.Forms.Panel();
         this.panel3 = new System.Windows.Forms.Panel();
         this.BtnExpandAll = new System.Windows.Forms.Button();
         this.BtnCollapseAll = new System.Windows.Forms.Button();
         this.lblProcesses = new Infragistics.Win.Misc.UltraLabel();
         this.TrackingTabControl = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
         this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
         this.ultraTabPageControl1.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.ProcessesTree)).BeginInit();
         this.ultraTabPageControl2.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.SiteJobTree)).BeginInit();
         this.panel1.SuspendLayout();
         this.panel3.SuspendLayout();
         ((System.ComponentModel.ISupportInitialize)(this.TrackingTabControl)).BeginInit();
         this.TrackingTabControl.SuspendLayout();
         this.SuspendLayout();
         // 
         // ultraTabPageControl1
         // 
         this.ultraTabPageControl1.Controls.Add(this.ProcessesTree);
         this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
         this.ultraTabPageControl1.Name = "ultraTabPageControl1";
         this.ultraTabPageControl1.Size = new System.Drawing.Size(246, 464);
         // 
         // ProcessesTree
         // 
         this.ProcessesTree.Dock = System.Windows.Forms.DockStyle.Fill;
         this.ProcessesTree.Location = new System.Drawing.Point(0, 0);
         this.ProcessesTree.Name = "ProcessesTree";
         processesOverride.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox;
         this.ProcessesTree.Override = processesOverride;
         this.ProcessesTree.Size = new System.Drawing.Size(246, 464);
         this.ProcessesTree.TabIndex = 0;
         this.ProcessesTree.AfterCheck += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.ProcessesTree_AfterCheck);
         // 
         // ultraTabPageControl2
         // 
         this.ultraTabPageControl2.Controls.Add(this.SiteJobTree);
         this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 1);
         this.ultraTabPageControl2.Name = "ultraTabPageControl2";
         this.ultraTabPageControl2.Size = new System.Drawing.Size(246, 464);
         // 
         // SiteJobTree
         // 
         this.SiteJobTree.Dock = System.Windows.Forms.DockStyle.Fill;
         this.SiteJobTree.Location = new System.Drawing.Point(0, 0);
         this.SiteJobTree.Name = "SiteJobTree";
         siteJobOverride.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox;
         this.SiteJobTree.Override = siteJobOverride;
         this.SiteJobTree.Size = new System.Drawing.Size(246, 464);
         this.SiteJobTree.TabIndex = 0;
         this.SiteJobTree.AfterCheck += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.SiteJobTree_AfterCheck);
         // 
         // panel1
         // 
         this.panel1.Controls.Add(this.panel3);
         this.panel1.Controls.Add(this.lblProcesses);
         this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
         this.panel1.Location = new System.Drawing.Point(10, 0);
         this.panel1.Name = "panel1";
         this.panel1.Size = new System.Drawing.Size(250, 32);
         this.panel1.TabIndex = 0;
         // 
         // panel3
         // 
         this.panel3.Controls.Add(this.BtnExpandAll);
         this.panel3.Controls.Add(this.BtnCollapseAll);
         this.panel3.Dock = System.Windows.Forms.DockStyle.Right;
         this.panel3.Location = new System.Drawing.Point(90, 0);
         this.panel3.Name = "panel3";
         this.panel3.Size = new System.Drawing.Size(160, 32);
         this.panel3.TabIndex = 3;
         // 
         // BtnExpandAll
         // 
         this.BtnExpandAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnExpandAll.Image")));
         this.BtnExpandAll.Location = new System.Drawing.Point(103, 6);
         this.BtnExpandAll.Name = "BtnExpandAll";
         this.BtnExpandAll.Size = new System.Drawing.Size(24, 23);
         this.BtnExpandAll.TabIndex = 18;
         this.BtnExpandAll.UseVisualStyleBackColor = true;
         this.BtnExpandAll.Click += new System.EventHandler(this.BtnExpandAll_Click);
         // 
         // BtnCollapseAll
         // 
         this.BtnCollapseAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnCollapseAll.Image")));
         this.BtnCollapseAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
         this.BtnCollapseAll.Location = new System.Drawing.Point(133, 6);
         this.BtnCollapseAll.Name = "BtnCollapseAll";
         this.BtnCollapseAll.Size = new System.Drawing.Size(24, 23);
         this.BtnCollapseAll.TabIndex = 17;
         this.BtnCollapseAll.UseVisualStyleBackColor = true;
         this.BtnCollapseAll.Click += new System.EventHandler(this.BtnCollapseAll_Click);
         // 
         // lblProcesses
         // 
         labelAppearance.TextHAlignAsString = "Left";
         labelAppearance.TextVAlignAsString = "Middle";
         this.lblProcesses.Appearance = labelAppearance;
         this.lblProcesses.Dock = System.Windows.Forms.DockStyle.Left;
         this.lblProcesses.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold);
         this.lblProcesses.Location = new System.Drawing.Point(0, 0);
         this.lblProcesses.Name = "lblProcesses";
         this.lblProcesses.Size = new System.Drawing.Size(100, 32);
         this.lblProcesses.TabIndex = 2;
         this.lblProcesses.Text = "Processes";
         // 
         // TrackingTabControl
         // 
         this.TrackingTabControl.Controls.Add(this.ultraTabSharedControlsPage1);
         this.TrackingTabControl.Controls.Add(this.ultraTabPageControl1);
         this.TrackingTabControl.Controls.Add(this.ultraTabPageControl2);
         this.TrackingTabControl.Dock = System.Windows.Forms.DockStyle.Fill;
         this.TrackingTabControl.Location = new System.Drawing.Point(10, 32);
         this.TrackingTabControl.Name = "TrackingTabControl";
         this.TrackingTabControl.SharedControlsPage = this.ultraTabSharedControlsPage1;
         this.TrackingTabControl.Size = new System.Drawing.Size(250, 490);
         this.TrackingTabControl.TabIndex = 1;
         this.TrackingTabControl.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.BottomLeft;
         processesTab.TabPage = this.ultraTabPageControl1;
         processesTab.Text = "Processes";
         jobsTab.TabPage = this.ultraTabPageControl2;
         jobsTab.Text = "Jobs";
         this.TrackingTabControl.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            processesTab,
            jobsTab});
         this.TrackingTabControl.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.TrackingTabControl_SelectedTabChanged);
         // 
         // ultraTabSharedControlsPage1
         // 
         this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
         this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
         this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(246, 464);
         // 
         // TrackingNavigationView
         // 
         this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
         this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
         this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
         this.Controls.Add(this.TrackingTabControl);
         this.Controls.Add(this.panel1);
         this.Name = "TrackingNavigationView";
         this.Padding = new System.Windows.Forms.Padding(10, 0, 10, 10);
         this.Size = new System.Drawing.Size(270, 532);
         this.ultraTabPageControl1.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.ProcessesTree)).EndInit();
         this.ultraTabPageControl2.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.SiteJobTree)).EndInit();
         this.panel1.ResumeLayout(false);
         this.panel3.ResumeLayout(false);
         ((System.ComponentModel.ISupportInitialize)(this.TrackingTabControl)).EndInit();
         this.TrackingTabControl.ResumeLayout(false);
         this.ResumeLayout(false);
      }

      #endregion
   }
}
