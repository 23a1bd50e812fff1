/*
 * A navigation pane that shows the project tree below a status filter combo and forwards the
 * user's actions to its presenter. On load it gives the tree to the JobsWorkItem and asks the
 * presenter to fill it for the chosen status; later filter changes refill it the same way.
 * Selecting a node passes that node's PSJData to the presenter. Dropping one node on another runs
 * the work item's and the presenter's checks, and only then does the presenter move the node and
 * update the tree.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// The Jobs explorer-bar group: the job-status filter over the project tree (group, project, site, job,
    /// product). Selecting a node shows it in the Job Manager tab; dragging a node onto another moves it.
    /// </summary>
    [SmartPart]
    public class JobsNavigationBar : bribeLioUserControlBase, IJobsNavigationBar
    {
        private readonly UltraTree psjTree = new UltraTree();
        private readonly UltraComboEditor cbStatus = new UltraComboEditor();
        private JobsNavigationBarPresenter _presenter;
        /// <summary>
        /// The array order matches the combo items, so SelectedIndex maps straight to the status
        /// string.
        /// </summary>
        private static readonly string[] statuses = { "All", "Open", "Closed", "Retired" };

        /// <summary>
        /// A SelectedIndex of -1, meaning nothing is chosen, falls back to "All".
        /// </summary>
        private string Status { get { return statuses[Math.Max(0, cbStatus.SelectedIndex)]; } }

        public JobsNavigationBar()
        {
            cbStatus.Dock = DockStyle.Top;
            foreach (string status in statuses)
                cbStatus.Items.Add(status, status);
            cbStatus.SelectedIndex = 0;
            psjTree.Dock = DockStyle.Fill;
            psjTree.AllowDrop = true;
            Controls.Add(psjTree);
            Controls.Add(cbStatus);
            psjTree.AfterSelect += delegate(object sender, SelectEventArgs e)
            {
                // Only the first new selection is passed on, and its Tag must hold a PSJData for
                // the cast to succeed.
                if (e.NewSelections.Count > 0) _presenter.TreeNodeSelected((PSJData)e.NewSelections[0].Tag);
            };
            // The dragged UltraTreeNode itself is the drag data, which Tree_DragDrop reads back by
            // type.
            psjTree.ItemDrag += delegate(object sender, ItemDragEventArgs e) { psjTree.DoDragDrop(e.Item, DragDropEffects.Move); };
            // Every position shows the move effect; the real checks happen on drop.
            psjTree.DragOver += delegate(object sender, DragEventArgs e) { e.Effect = DragDropEffects.Move; };
            psjTree.DragDrop += Tree_DragDrop;
            // The constructor's SelectedIndex assignment can raise this before a presenter exists.
            // Changes are also ignored while the tree is empty, so the first fill comes from
            // OnLoad.
            cbStatus.ValueChanged += delegate { if (_presenter != null && psjTree.Nodes.Count > 0) _presenter.RefreshTree(Status); };
        }

        [CreateNew]
        public JobsNavigationBarPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        /// <summary>Hands the tree to the work item and loads it with the chosen filter.</summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            _presenter.JobsWorkItem.PSJTree = psjTree;
            _presenter.OnViewReady();
            _presenter.RefreshTree(Status);
        }

        private void Tree_DragDrop(object sender, DragEventArgs e)
        {
            UltraTreeNode moved = e.Data.GetData(typeof(UltraTreeNode)) as UltraTreeNode;
            // Drop coordinates arrive in screen terms and are converted to the tree's client area
            // before the hit test. Dropping on empty space gives no target.
            UltraTreeNode target = psjTree.GetNodeFromPoint(psjTree.PointToClient(new Point(e.X, e.Y)));
            if (moved == null || target == null)
                return;
            PSJData nodeToMove = (PSJData)moved.Tag, destination = (PSJData)target.Tag;
            // The old parent is captured before the presenter acts, so the update afterwards can
            // refer to where the node came from.
            UltraTreeNode oldParent = moved.Parent;
            // The two checks have opposite sense: a true result from ValidateForDeleteOrMove
            // blocks the move, while ValidateDragDrop must return true to allow it.
            if (_presenter.JobsWorkItem.ValidateForDeleteOrMove(nodeToMove) || !_presenter.ValidateDragDrop(destination, nodeToMove))
                return;
            // The tree is updated only when MoveTreeNode reports success.
            if (_presenter.MoveTreeNode(destination, nodeToMove))
                _presenter.UpdateTreeAfterMove(oldParent, target);
        }
    }
}
