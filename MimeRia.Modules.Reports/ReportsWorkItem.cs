/*
 * Handles the Reports and DesignReports commands by showing the matching dialog. It also tracks
 * the job-tree node most recently announced through the JobManagerNodeSelected event topic. Before
 * opening DesignReportsView it asks the job data service whether that node has been moved or
 * deleted. If it has, it shows a message and does not open the dialog. The Reports dialog opens
 * without this check.
 */
using System;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.UIElements;

using System.Windows.Forms;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;


using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.Reports
{
    public class ReportsWorkItem : bribeLioWorkItem
    {
        /// <summary>
        /// Last node received by TreeNodeSelected; null until the first selection, in which case
        /// DesignReportsHandler skips validation.
        /// </summary>
        private PSJData selectedNode;
        /// <summary>
        /// Primary key of the same node, exposed as text by CurrentNodeID.
        /// </summary>
        private int currentNodeID;

        #region HANDLERS

        [CommandHandler(Constants.CommandNames.Reports)]
        public void ReportsHandler(object source, EventArgs e)
        {
            ShowDialog<ReportsView>();
        }
        [CommandHandler(Constants.CommandNames.DesignReports)]
        public void DesignReportsHandler(object source, EventArgs e)
        {
            // The dialog opens when nothing has been selected yet, or when
            // ValidateIfDeletedOrMoved returns false (a root node, an unchanged node or any status
            // other than Moved or Deleted).
            if (selectedNode == null || !ValidateIfDeletedOrMoved(selectedNode))
            {
                ShowDialog<DesignReportsView>();
            }
        }

        #endregion

        public IJobDataService JobService
        {
            get
            {
                return this.Services.Get<IJobDataService>();
            }
        }

        // currentNodeID is set from the event fired when a job is selected in the job tree
        // Assuming that Reports users would need to select a job from job tree before opening the user interface

        [EventSubscription("topic://bribeLioEventBroker/JobManagerNodeSelected")]
        public void TreeNodeSelected(object sender, EventArgs e)
        {
            try
            {
                JobNodeDataArgs args = (JobNodeDataArgs)e;
                selectedNode = args.PsjData;
                currentNodeID = args.PsjData.PrimaryKey;
            }
            catch (bribeLioException ex)
            {
                this.ExceptionService.HandleException(ex);
            }
        }

        public string CurrentNodeID() {

            // Gives "0" before any node has been selected, because the field still holds its
            // default value.
            return currentNodeID.ToString();
        }

        public bool ValidateIfDeletedOrMoved(PSJData data)
        {

            // Root nodes are never checked with the job service and always count as valid.
            if (data.NodeType == PSJNodeType.Root)
            {
                return false;
            }
            NodeStatus nodeStatus = JobService.IsMovedOrDeleted(data);
                
            // True means the node is stale: the user has already seen the matching message, and
            // the caller must not open the dialog.
            switch (nodeStatus)
            {
                case NodeStatus.Moved:
                    this.MessageBoxService.ShowDialogForMessageId("NodeMoved", data.NodeType.ToString(), DisplayOption.OK, "Job Manager");
                    return true;
                case NodeStatus.Deleted:
                    this.MessageBoxService.ShowDialogForMessageId("NodeDeletedAlready", data.NodeType.ToString(), DisplayOption.OK, "Job Manager");
                    return true;
                case NodeStatus.UnChanged:
                    return false;
                default:
                    return false;
               
            }
            
        }
    }
     
}
