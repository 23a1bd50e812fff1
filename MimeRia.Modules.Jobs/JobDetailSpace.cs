/*
 * Shows the properties and child grids of the project grouping, project, site, job or product
 * selected in the job tree, and lets that node be edited in place. A selection arrives through
 * TreeNodeSelected, and DisplayRightWorkspace clears the property box and tabs, enables the shell
 * menus, toolbar and context items for that node type, loads the entity through the presenter's
 * job service and binds its panel and grids. Double-clicking an editor, or the EditNode command,
 * finds the owning panel and, after permission, batch, status and lock checks, makes its editors
 * writable and disables the shell commands. When focus leaves the panel, Control_Leave copies the
 * writable editors' values into the presenter's entity, sets them read-only again and saves, then
 * re-enables the commands. The shared state is panelMapper, nodetypeMapper and the presenter's
 * PSJEntity and CurrentTextControl, and OnLoad must wire the panels before any editing can start.
 */
using System;
using System.Data;
using System.Drawing;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using iLS = MimeRia.Infrastructure.Interface.Services;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.VisualBasic;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Shared;
using Infragistics.Win.UltraWinToolbars;
using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

namespace MimeRia.Modules.Jobs
{
    [SmartPart]
    public partial class JobDetailSpace : MimeRia.Infrastructure.Library.UI.bribeLioUserControlBase, IJobDetailSpace
    {

        /// <summary>
        /// Maps each enabled editor's GetHashCode value to the container WireEvents found it in, so
        /// a double-click on one editor can open every editor of that panel; when a hash is already
        /// present the first container recorded is kept.
        /// </summary>
        Hashtable panelMapper = new Hashtable();
        /// <summary>
        /// Maps a tree node type to the property container opened for editing by Edit_Click; Root
        /// has no entry, and Edit_Click excludes Root before the lookup.
        /// </summary>
        Hashtable nodetypeMapper = new Hashtable();
        /// <summary>
        /// Set once BindPropertyChangedEvent has attached the editor PropertyChanged handlers;
        /// DisplayRightWorkspace calls it on every selection, and without the flag each selection
        /// would attach another copy of each handler.
        /// </summary>
        bool isPropertyChangedBinded;
        /// <summary>
        /// Presenter injected through the Presenter setter; almost every method reaches the work
        /// item, shell service, job service and current entity through it, so it must be set before
        /// OnLoad, which calls it first.
        /// </summary>
        JobDetailSpacePresenter _presenter;

        # region Constructor
        public JobDetailSpace([ServiceDependency] MimeRia.Infrastructure.Interface.bribeLioWorkItem ilWorkItem)
        {
            InitializeComponent();
            // Runs while jobProperties1 still holds the designer-built instance, so that instance
            // is the one taken out of the property box; after the reassignment below, Remove would
            // target the smart part instead and leave the designer instance on screen.
            InitializeGroupBox();
            InitialDisplayForGroupBox();
            // From here on jobProperties1 is the JobProperties smart part registered in the
            // "JobsWorkItem" child work item, so the job panel, its TxtJobName and its combos come
            // from that work item rather than from InitializeComponent.
            jobProperties1 = ((JobsWorkItem)ilWorkItem.WorkItems.Get("JobsWorkItem")).SmartParts.Get<JobProperties>("JobProperties");
            // Each node type except Root is mapped to the container Edit_Click opens for editing;
            // the Job entry must be added after the reassignment so it points at the smart part.
            nodetypeMapper.Add(PSJNodeType.ProjectGrouping, GroupPanel);
            nodetypeMapper.Add(PSJNodeType.Site, SitePanel);
            nodetypeMapper.Add(PSJNodeType.Project, ProjectPanel);
            nodetypeMapper.Add(PSJNodeType.Job, jobProperties1);
            nodetypeMapper.Add(PSJNodeType.Product, ProductPanel);
        }
        # endregion
        # region Attributes

        /// <summary>
        /// Routes the cell double-click and cell update events of the project, site and job grids
        /// to the handlers that open a column for editing and close it again; WireUltraGridEvents
        /// skips a null grid. The materials, product and schedule grids are not part of this.
        /// </summary>
        void AddEventHandlersToGrid()
        {
            WireUltraGridEvents(siteDetailGridView1.SiteGrid);
            WireUltraGridEvents(projectDetailGridView1.ProjectGrid());
            WireUltraGridEvents(jobDetailGridView1.JobGrid);
        }

        /// <summary>
        /// The Composite UI [CreateNew] attribute has a new presenter built and assigned through
        /// this setter, which links the presenter back to this view so it can call into it.
        /// </summary>
        [CreateNew()]
        public JobDetailSpacePresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }
        # endregion

        /// <summary>
        /// Walks a container tree depth first. Every container visited gets Leave wired to
        /// Control_Leave, nested ones included, so each level saves its own direct child editors.
        /// Text, combo and date editors that are enabled when this runs get the double-click
        /// handler and are recorded in panelMapper under their direct parent. Example:
        /// txtProductName is disabled by the designer, so it gets neither and cannot be opened by
        /// double-click.
        /// </summary>
        void WireEvents(Control parentCntrl)
        {
            bribeLioReflectionHelper.WireEvent(parentCntrl, "Leave", new EventHandler(Control_Leave));
            foreach (Control cntrl in parentCntrl.Controls)
            {
                if ((cntrl is Infragistics.Win.UltraWinEditors.UltraTextEditor) || (cntrl is Infragistics.Win.UltraWinEditors.UltraComboEditor)
                    || (cntrl is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor))
                {
                    // Enabled is read once, at load; an editor enabled afterwards gets no
                    // double-click handler or mapping from here.
                    if (cntrl.Enabled)
                    {
                        bribeLioReflectionHelper.WireEvent(cntrl, "MouseDoubleClick", new MouseEventHandler(TextBox_DoubleClick));
                        if (!panelMapper.ContainsKey(cntrl.GetHashCode()))
                        {
                            panelMapper.Add(cntrl.GetHashCode(), parentCntrl);
                        }
                    }
                }
                // Any control with children is recursed into, editors included, so an editor that
                // hosts child controls also gets Leave wired; Control_Leave skips its child scan
                // for that case.
                if (cntrl.Controls.Count > 0)
                    WireEvents(cntrl);
            }
        }
            

        /// <summary>
        /// The header and group name editor get the grouping's name, the name editor becomes the
        /// presenter's current text control, and the project grid is re-sorted by ProjectName and
        /// bound to a table built from the grouping's projects. The grouping becomes the
        /// presenter's entity only after the grid is bound.
        /// </summary>
        void PopulateProjectGrouping(ProjectGrouping projectGrouping)
        {

            Header.Text = projectGrouping.ProjectGroupingName;
            txtProjectGroup.Text = projectGrouping.ProjectGroupingName;
            _presenter.CurrentTextControl = txtProjectGroup;
            _presenter.SetImageForCollection(projectGrouping.ProjectCollection);

            // Clearing the band's sorted columns first makes ProjectName ascending the sole sort,
            // instead of adding to a sort left by an earlier grouping.
            projectDetailGridView1.ProjectGrid().Rows.Band.SortedColumns.Clear();
            projectDetailGridView1.ProjectGrid().Rows.Band.Columns["ProjectName"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;

            projectDetailGridView1.ProjectGrid().DataSource = projectGrouping.ProjectCollection.GetDataTable();

            _presenter.PSJEntity = projectGrouping;
        }

        /// <summary>
        /// Hooks the grid through the reflection helper by event name; AfterCellCancelUpdate shares
        /// the AfterCellUpdate handler, so a column goes back to no-edit whether the change was
        /// kept or cancelled.
        /// </summary>
        private void WireUltraGridEvents(Infragistics.Win.UltraWinGrid.UltraGrid grid)
        {
            if (grid != null)
            {
                bribeLioReflectionHelper.WireEvent(grid, "DoubleClickCell", new Infragistics.Win.UltraWinGrid.DoubleClickCellEventHandler(Grid_DoubleClickCell));
                bribeLioReflectionHelper.WireEvent(grid, "AfterCellUpdate", new Infragistics.Win.UltraWinGrid.CellEventHandler(Grid_AfterCellUpdate));
                bribeLioReflectionHelper.WireEvent(grid, "AfterCellCancelUpdate", new Infragistics.Win.UltraWinGrid.CellEventHandler(Grid_AfterCellUpdate));

            }
        }

        /// <summary>
        /// CellActivation is set on the column, not the cell, so one finished or cancelled edit
        /// locks every cell of that column again, undoing what Grid_DoubleClickCell opened.
        /// </summary>
        private void Grid_AfterCellUpdate(object sender, Infragistics.Win.UltraWinGrid.CellEventArgs e)
        {
            e.Cell.Column.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;

        }

        /// <summary>
        /// Columns flagged read-only are never opened; any other column stays editable for all its
        /// cells until the next update or cancel in it.
        /// </summary>
        private void Grid_DoubleClickCell(object sender, Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs e)
        {
            if (!e.Cell.Column.IsReadOnly)
                e.Cell.Column.CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit;
        }

        /// <summary>
        /// Handles the EditNode command. Nothing happens when ValidateForDeleteOrMove returns true
        /// for the selected node. For a non-root node, the container mapped to its type is opened
        /// through EnableDisableEditMode; when that refuses, the right-hand view is rebuilt from
        /// the node and, for a site, the name is focused and selected. On success the name editor
        /// gets focus and the shell commands stay disabled until Control_Leave saves.
        /// </summary>
        [CommandHandler("EditNode")]
        public void Edit_Click(object sender, EventArgs e)
        {
            if (_presenter.JobsWorkItem.ValidateForDeleteOrMove(_presenter.JobsWorkItem.SelectedPSJData))
            {
                return;
            }
            PSJData psjData = _presenter.JobsWorkItem.SelectedNode.Tag as PSJData;
            // The tag is null-checked through the as cast, and Root is excluded here because
            // nodetypeMapper has no Root entry.
            if (_presenter.JobsWorkItem.PSJTree.SelectedNodes.Count > 0 && psjData != null && psjData.NodeType != PSJNodeType.Root)
            {
                if (!EnableDisableEditMode(nodetypeMapper[psjData.NodeType] as Control, false))
                {
                    DisplayRightWorkspace(psjData);
                    if (psjData.NodeType == PSJNodeType.Site)
                    {
                        txtSiteName.Focus();
                        txtSiteName.SelectAll();
                    }
                }
                else
                {
                    SetCurrentTextControl();
                    DisableEditClickUIElements();
                }
            }
        }

        /// <summary>
        /// Focuses the name editor for the selected node's type and makes it the presenter's
        /// current text control. Product has no case, so on a product node focus and the current
        /// text control are left as they were.
        /// </summary>
        private void SetCurrentTextControl()
        {
            switch (_presenter.JobsWorkItem.SelectedPSJData.NodeType)
            {
                case PSJNodeType.ProjectGrouping:
                    txtProjectGroup.Focus();
                    _presenter.CurrentTextControl = txtProjectGroup;
                    break;
                case PSJNodeType.Project:
                    txtProjectName.Focus();
                    _presenter.CurrentTextControl = txtProjectName;
                    break;
                case PSJNodeType.Site:
                    txtSiteName.Focus();
                    _presenter.CurrentTextControl = txtSiteName;
                    break;
                case PSJNodeType.Job:
                    jobProperties1.TxtJobName.Focus();
                    _presenter.CurrentTextControl = jobProperties1.TxtJobName;
                    break;
            }
        }

        /// <summary>
        /// Puts the shell into edit mode by disabling every job menu and toolbar item;
        /// EnableUIElements turns the allowed ones back on after Control_Leave saves.
        /// </summary>
        private void DisableEditClickUIElements()
        {
            PSJData psjData = _presenter.JobsWorkItem.PSJTree.SelectedNodes[0].Tag as PSJData;
            DisableAllJobMenuItems();
            DisableAllJobToolbarItems();
        }

        /// <summary>
        /// Enables the commands allowed for a node type, on top of the all-disabled baseline set by
        /// DisableAllJobMenuItems and DisableAllJobToolbarItems. DeleteConditionCheck runs after
        /// every case, so its disable overrides the enables above. Example: a project node with two
        /// child nodes in the tree ends with DeleteNode disabled.
        /// </summary>
        private void EnableUIElements(PSJNodeType nodeType)
        {
            // Enables according to the selected node type
            switch (nodeType)
            {
                case PSJNodeType.Root:
                    _presenter.bribeLioWorkItem.ShellService.EnableMenusItems("NewFromMenu", "RefreshJobs", "GroupFromMenu",
                        "ProjectFromMenu", "Reports", "ConfigurationReport");
                    _presenter.bribeLioWorkItem.ShellService.EnableToolbarItems("New", "Group", "RefreshJobTB", "Project", "JobReports");

                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu, "Add_JM", "");

                    break;

                case PSJNodeType.ProjectGrouping:
                    _presenter.bribeLioWorkItem.ShellService.EnableMenusItems("NewFromMenu", "RefreshJobs", "GroupFromMenu", "ProjectFromMenu",
                        "Properties", "DeleteJobMenu", "Reports", "ConfigurationReport");
                    _presenter.bribeLioWorkItem.ShellService.EnableToolbarItems("New", "Group", "RefreshJobTB", "Project", "EditToolItem", "RefreshJobTB", "DeleteToolItem", "JobReports");

                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                        "Add_JM", "Delete_JM", "Edit_JM");
                    break;

                case PSJNodeType.Project:
                    _presenter.bribeLioWorkItem.ShellService.EnableMenusItems("NewFromMenu", "RefreshJobs",
                        "SiteFromMenu", "StatusFromMenu", "Properties", "DeleteJobMenu", "OpenStatus", "ClosedStatus", "RetiredStatus", "Reports", "ConfigurationReport");
                    _presenter.bribeLioWorkItem.ShellService.EnableToolbarItems("New",
                        "Site", "RefreshJobTB", "DeleteToolItem", "RefreshJobTB", "EditToolItem", "JobReports");

                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                        "Add_JM", "Delete_JM", "Edit_JM");
                    break;

                case PSJNodeType.Site:
                    _presenter.bribeLioWorkItem.ShellService.EnableMenusItems("NewFromMenu", "RefreshJobs", "JobFromMenu", "Properties", "DeleteJobMenu",
                        "ImportJobfromSubMenu", "StatusFromMenu", "OpenStatus", "ClosedStatus", "RetiredStatus", "Reports", "ConfigurationReport");
                    _presenter.bribeLioWorkItem.ShellService.EnableToolbarItems("New",
                        "Job", "RefreshJobTB", "DeleteToolItem", "RefreshJobTB", "ImportJob", "EditToolItem", "JobReports");

                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                        "Add_JM", "Delete_JM", "Edit_JM", "ImportJob_JM");
                    break;

                case PSJNodeType.Job:
                    _presenter.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames("EditMaterialListDetails");

                    _presenter.bribeLioWorkItem.ShellService.EnableMenusItems("Properties", "DeleteJobMenu", "RefreshJobs",
                        "ImportJobfromSubMenu", "ExportJob", "DuplicateJobMenu", "DefineBundlesSubMenu",
                        "AddToBatchSubMenu", "StatusFromMenu", "OpenStatus", "ClosedStatus", "RetiredStatus", "ViewLinearFtg",
                        "MenuPOSGainReport", "MenuPOSOrderReport", "MenuDetailedMLReport", "MenuDetailedMLOpReport", "Reports", "ConfigurationReport",
                        "MenuPOSGainReport", "EditMaterialListDetails");

                    _presenter.bribeLioWorkItem.ShellService.EnableToolbarItems("ImportJob", "DeleteToolItem", "RefreshJobTB",
                        "EditToolItem", "DuplicateJob", "DefineBundles", "AddtoBatch", "LinearFtg", "JobReports", "DesignReports", "ViewLinearFtg", "EditMaterialList");
                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                        "Delete_JM", "Edit_JM",
                        "ImportJob_JM", "DuplicateJob_JM", "DefineBundles_JM", "AddtoBatch_JM", "LinearFtg_JM", "JobReports_JM", "POSGainReport_JM", "POSOrderReport_JM",
                        "DetailedMLReport_JM", "DetailedMLOpReport_JM");

                    // Job nodes then go through ImportConditionCheck, which can disable import or
                    // the empty-job commands this case just enabled.
                    ImportConditionCheck();
                    break;

                case PSJNodeType.Product:
                    // DeleteNode is disabled for a product node, and nothing enabled after it in
                    // this case touches delete.
                    _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("DeleteNode");
                    _presenter.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames("EditNode", "Refresh", "Edit", "DefineBundles", "AddtoBatch", "LinearFtg", "Reports" , "ConfigurationReport");
                    _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu, "DefineBundles_JM", "AddtoBatch_JM", "Edit_JM");
                   break;
                // Other types enable nothing, but the delete check below still runs.
                default:
                    break;
            }
            DeleteConditionCheck();
        }

        /// <summary>
        /// Narrows import for the selected node and returns true in every case. A site disables
        /// ImportJob when a status filter is set and is not Open: a filter of "Closed" turns import
        /// off, while a null filter leaves it on. A job with children disables import, and a job
        /// without any loses the bundle, batch, report and linear footage commands in
        /// EmptyJobUIElementsDisable.
        /// </summary>
        private bool ImportConditionCheck()
        {
            switch (_presenter.JobsWorkItem.SelectedPSJData.NodeType)
            {
                case PSJNodeType.Site:
                    if (_presenter.JobsWorkItem.CurrentFilter != null && _presenter.JobsWorkItem.CurrentFilter !=
                        MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Open.ToString())
                    {
                        DisableImport();
                    }
                    break;

                case PSJNodeType.Job:
                    if (_presenter.JobsWorkItem.SelectedPSJData.Children.Count > 0) DisableImport();
                    else EmptyJobUIElementsDisable();
                    break;
            }
            return true;
        }


        /// <summary>
        /// Disables the DeleteNode command for a selected non-job node whose tree node has child
        /// nodes, and returns true in every case; a job with children stays deletable.
        /// </summary>
        private bool DeleteConditionCheck()
        {
            // Nodes that have children cannot be deleted, except jobs
            if (_presenter.JobsWorkItem.SelectedPSJData != null && _presenter.JobsWorkItem.SelectedNode.Nodes.Count > 0 &&
                _presenter.JobsWorkItem.SelectedPSJData.NodeType != PSJNodeType.Job)
            {
                _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("DeleteNode");
            }
            return true;
        }

        /// <summary>
        /// Same as TextBox_DoubleClick but without the ValidateForDeleteOrMove guard and taking
        /// plain EventArgs.
        /// </summary>
        public void TextBox_DoubleClick1(object sender, EventArgs e)
        {
            if ((panelMapper[sender.GetHashCode()] != null) &&
                    EnableDisableEditMode(panelMapper[sender.GetHashCode()] as Control, false))
            {
                DisableEditClickUIElements();
            }
        }

        /// <summary>
        /// Returns true only when the container's editors were switched: the user must be
        /// authorized for "EditToolItem", the selected node must not be in a batch, a job must not
        /// be Closed, Retired or Melting, a product must not be batched, Closed or Retired, and
        /// GetLock must return an empty name. Passing false makes editors writable, true makes them
        /// read-only. Example: a Closed job returns false before GetLock is called.
        /// </summary>
        private bool EnableDisableEditMode(Control parentControl, bool disable)
        {
            // Both casts read the same entity and each is checked with its node type, so only the
            // status rules of the matching type apply.
            Job job = _presenter.JobsWorkItem.PSJEntity as Job;
            Product product = _presenter.JobsWorkItem.PSJEntity as Product;

            bool result = false;
            if (_presenter.bribeLioWorkItem.AuthZService.IsOperationAuthorized("EditToolItem") && !_presenter.JobsWorkItem.IsEntityInBatch(_presenter.JobsWorkItem.SelectedPSJData))
            {
                if ((job != null) && (job.NodeType == PSJNodeType.Job))
                {
                    if ((job.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed) || (job.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired)
                        || (job.State == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState.Melting))
                    {
                        return result;
                    }
                }
                if ((product != null) && (product.NodeType == PSJNodeType.Product))
                {
                    if ((product.IsBatched) || (product.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed) || (product.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired))
                    {
                        return result;
                    }
                }
                // A non-empty name means the node is held by someone else; the user gets the
                // MSG_LockedNodeCannotEdit message with the node type's description and no editor
                // is switched.
                string lockedName = _presenter.GetLock();
                if (!String.IsNullOrEmpty(lockedName))
                {
                    lockedName = "The job could not be edited because it is in use by another user.";
                    _presenter.JobsWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_LockedNodeCannotEdit", PSJData.GetDescription(_presenter.JobsWorkItem.PSJEntity.NodeType), MimeRia.Infrastructure.Interface.Constants.DisplayOption.Error, "Job Manager");
                    return result;
                }
                else
                {
                    // Only direct children are switched; editors in nested containers are left
                    // alone. Text and combo editors change only when enabled, so a disabled one
                    // such as txtProductName stays read-only, while date editors change regardless
                    // of Enabled.
                    foreach (Control cntrl in parentControl.Controls)
                    {
                        if ((cntrl is Infragistics.Win.UltraWinEditors.UltraTextEditor) || (cntrl is Infragistics.Win.UltraWinEditors.UltraComboEditor))
                        {
                            if (cntrl.Enabled)
                            {
                                ((Infragistics.Win.UltraWinEditors.TextEditorControlBase)cntrl).ReadOnly = disable;
                            }
                        }
                        if (cntrl is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)
                        {
                            ((Infragistics.Win.UltraWinEditors.UltraDateTimeEditor)cntrl).ReadOnly = disable;
                        }
                    }

                    // Focus moves into the container so that moving out later raises its Leave and
                    // Control_Leave saves the edits; the dirty job process check is then
                    // published.
                    parentControl.Focus();
                    result = true;
                    RaiseCheckForDirtyJobProcesses(null);
                }
            }
            return result;
        }

        /// <summary>
        /// Publishes CheckForDirtyJobProcesses through the event broker when a subscriber is
        /// attached; EnableDisableEditMode passes null arguments.
        /// </summary>
        protected virtual void RaiseCheckForDirtyJobProcesses(EventArgs eventArgs)
        {
            if (this.CheckForDirtyJobProcesses != null)
            {
                System.Diagnostics.Debug.WriteLine("Raised Check For dirty JobProcesses");
                CheckForDirtyJobProcesses(this, eventArgs);
            }
        }

        /// <summary>
        /// Published with global scope on the event broker, so subscribers outside this work item
        /// receive it as well.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/CheckForDirtyJobProcesses", PublicationScope.Global)]
        public event EventHandler<EventArgs> CheckForDirtyJobProcesses;

        /// <summary>
        /// Double-click handler that WireEvents attaches to each enabled editor. Nodes for which
        /// ValidateForDeleteOrMove returns true are ignored; otherwise the editor's container is
        /// taken from panelMapper and opened, and on success the shell commands are disabled until
        /// Control_Leave saves.
        /// </summary>
        public void TextBox_DoubleClick(object sender, MouseEventArgs e)
        {
            if (_presenter.JobsWorkItem.ValidateForDeleteOrMove(_presenter.JobsWorkItem.SelectedPSJData))
            {
                return;
            }
            if ((panelMapper[sender.GetHashCode()] != null)
                && EnableDisableEditMode(panelMapper[sender.GetHashCode()] as Control, false))
            {
                DisableEditClickUIElements();
            }
        }
       
        /// <summary>
        /// Runs when focus leaves a wired container. For a job, when the container directly holds a
        /// control named "cbJobType", the job type, group, location and schedule processes are
        /// copied into the job first. Each direct child editor that is still writable, meaning edit
        /// mode is on, then has its value copied into the presenter's entity and is set read-only
        /// again. Commands are re-enabled, the job reloaded and focus restored only when some
        /// editor was writable and Save succeeds.
        /// </summary>
        private void Control_Leave(object sender, EventArgs e)
        {
            bool editFlag = false;

            if (_presenter.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
            {
                // The indexer looks up direct children by name, so this copy runs only when
                // leaving the container that holds cbJobType itself.
                Infragistics.Win.UltraWinEditors.UltraComboEditor jobType = (Infragistics.Win.UltraWinEditors.UltraComboEditor)((Control)sender).Controls["cbJobType"];
                if (jobType != null)
                {
                    PopulateJobEntityWithWorkflowAndLocation(_presenter.PSJEntity as Job);
                }
            }

            // An editor sender is skipped so that Leave raised on an editor with child controls
            // does not scan them as if it were a panel.
            if (!(sender is Infragistics.Win.UltraWinEditors.TextEditorControlBase))
            {
                foreach (Control ctrl in (sender as Control).Controls)
                {
                    if (((ctrl is Infragistics.Win.UltraWinEditors.TextEditorControlBase) && !(ctrl as Infragistics.Win.UltraWinEditors.TextEditorControlBase).ReadOnly) ||
                        ((ctrl is Infragistics.Win.UltraWinEditors.UltraDateTimeEditor) && !(ctrl as Infragistics.Win.UltraWinEditors.UltraDateTimeEditor).ReadOnly))
                    {
                        editFlag = true;
                        PopulateEntity(ctrl as Infragistics.Win.UltraControlBase);
                    }
                }
            }

            // Save is not called when no editor was writable, so leaving a panel that was only
            // viewed does not save.
            if (editFlag && _presenter.Save())
            {
                EnableUIElements();
                UpdateJobProcessCollection();
                (sender as Control).Focus();
            }
        }

        /// <summary>
        /// Only job nodes are fetched and shown again after a save, so the job part and schedule
        /// show what was stored; other types keep the values Leave copied into them.
        /// </summary>
        private void UpdateJobProcessCollection()
        {
            if (_presenter.JobsWorkItem.SelectedPSJData.NodeType == PSJNodeType.Job)
            {
                PopulateJob(_presenter.JobService.GetJob(_presenter.JobsWorkItem.SelectedPSJData));
            }
        }


        /// <summary>
        /// Copies the job part's combos and the job schedule's processes into the job. No location
        /// selection, or an item whose value is "-1", counts as no location: the job's existing
        /// JobLocation object gets id -1 and a single-space name instead of being replaced. The
        /// processes come from the first job of the first site in jobScheduleView, which
        /// PopulateJob fills for the shown job.
        /// </summary>
        private void PopulateJobEntityWithWorkflowAndLocation(Job job)
        {
            job.WorkflowJobType = jobProperties1.CBxJobType.SelectedItem.ListObject as WorkflowJobType;
            job.JobGroup = jobProperties1.CBxJobGroup.SelectedItem.ListObject as WorkflowJobGroup;
            if (jobProperties1.CBxJobLocation.SelectedItem != null && jobProperties1.CBxJobLocation.SelectedItem.DataValue.ToString() != "-1")
                job.JobLocation = jobProperties1.CBxJobLocation.SelectedItem.ListObject as JobLocation;
            else
            {
                job.JobLocation.JobLocationId = -1;
                job.JobLocation.JobLocationName = " ";
            }
            job.JobProcessCollection = jobScheduleView.SiteCollection[0].JobCollection[0].JobProcessCollection;
        }

        /// <summary>
        /// Copies the editor's value into the presenter's entity through PopulateObjectFromControl,
        /// then sets the editor read-only through reflection; when there is no entity the editor is
        /// left writable.
        /// </summary>
        private void PopulateEntity(Infragistics.Win.UltraControlBase cntrl)
        {
            if (_presenter.PSJEntity != null)
            {
                bribeLioUtility.PopulateObjectFromControl(_presenter.PSJEntity, cntrl);
                bribeLioReflectionHelper.SetPropertyValue(cntrl, "ReadOnly", true);
            }
        }

        /// <summary>
        /// Rebuilds the right-hand view for a node, only while the work item reports its data as
        /// valid. The order matters: the box is cleared and every command disabled,
        /// EnableUIElements enables those of the type, and only then is the entity loaded, so the
        /// Populate methods and the status checks below can disable commands just enabled. Example:
        /// a Closed job gets edit, batch and bundle commands enabled for its type, then disabled.
        /// Delete and bundle gates and the editor listeners come last; exceptions go to the
        /// exception service.
        /// </summary>
        private void DisplayRightWorkspace(PSJData node)
        {
            try
            {
                if (_presenter.JobsWorkItem.IsDataValid)
                {
                    InitializeGroupBox();
                    DisableAllJobMenuItems();
                    DisableAllJobToolbarItems();
                    gBxPropertiesDisplay.Visible = true;
                    tabControlJobs.Visible = true;
                    // New_JM is removed for every type and re-added below under Add_JM with the
                    // child types the selected node can create; Job and Product nodes get none.
                    _presenter.bribeLioWorkItem.ShellService.RemoveContextMenuItem(_presenter.JobsWorkItem.PSJTree.ContextMenu, "New_JM");
                    EnableUIElements(node.NodeType);
                    switch (node.NodeType)
                    {
                        case PSJNodeType.ProjectGrouping:
                            Header.Text = "Group";
                            // Each case puts back only its own container, since InitializeGroupBox
                            // removed all five.
                            gBxPropertiesDisplay.Controls.Add(GroupPanel);
                            tabControlJobs.Tabs["Projects"].Visible = true;
                            PopulateProjectGrouping(_presenter.JobService.GetProjectGrouping(node));
                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                                                                                          "Add_JM", "New_JM", "Project Group", "ProjectGrouping");
                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                                                                                          "Add_JM", "New_JM", "Project", "Project");
                            break;

                        case PSJNodeType.Project:
                            Header.Text = "Project";
                            gBxPropertiesDisplay.Controls.Add(ProjectPanel);
                            tabControlJobs.Tabs["Site"].Visible = true;
                            PopulateProject(_presenter.JobService.GetProject(node));

                            _presenter.bribeLioWorkItem.ShellService.RemoveContextMenuItem(_presenter.JobsWorkItem.PSJTree.ContextMenu, "New_JM");
                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                "Add_JM", "New_JM", "Site", "Site");
                            
                            break;

                        case PSJNodeType.Site:
                            Header.Text = "Site";
                            gBxPropertiesDisplay.Controls.Add(SitePanel);
                            tabControlJobs.Tabs["Jobs"].Visible = true;
                            tabControlJobs.Tabs["JobSchedule"].Visible = true;
                            PopulateSite(_presenter.JobService.GetSite(node));


                            _presenter.bribeLioWorkItem.ShellService.RemoveContextMenuItem(_presenter.JobsWorkItem.PSJTree.ContextMenu, "New_JM");

                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                "Add_JM", "New_JM", "Job", "Job");

                            ImportConditionCheck();
                            break;

                        case PSJNodeType.Job:
                            Header.Text = "Job";
                            gBxPropertiesDisplay.Controls.Add(jobProperties1);
                            tabControlJobs.Tabs["MaterialsList"].Visible = true;
                            tabControlJobs.Tabs["Schedule"].Visible = true;                            
                            _presenter.JobsWorkItem.EnableDisableAddToBatch(node);
                            PopulateJob(_presenter.JobService.GetJob(node));
                            // A Closed or Retired job loses batching, editing, bundles and
                            // material list editing; a job in Melting or Batch state, or whose
                            // node is in a batch, also loses material list editing.
                            if (_presenter.PSJEntity != null)
                            {
                                if (((Job)_presenter.PSJEntity).Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed ||
                                    ((Job)_presenter.PSJEntity).Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired)
                                {
                                    _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("AddtoBatch", "EditNode", "DefineBundles", "EditMaterialListDetails");
                                }
                            }
                            if (_presenter.PSJEntity != null)
                            {
                                if (((Job)_presenter.PSJEntity).State == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState.Melting ||
                                    ((Job)_presenter.PSJEntity).State == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState.Batch ||
                                    _presenter.JobsWorkItem.IsEntityInBatch(_presenter.JobsWorkItem.SelectedPSJData))
                                {
                                    _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("EditMaterialListDetails");
                                }
                            }

                            break;

                        case PSJNodeType.Product:
                            Header.Text = "Product";
                            gBxPropertiesDisplay.Controls.Add(ProductPanel);
                            tabControlJobs.Tabs["Products"].Visible = true;
                            PopulateProduct(_presenter.JobService.GetProduct(node));
                            _presenter.JobsWorkItem.EnableDisableAddToBatch(node);
                            // The product case tests the parent job's status through JobStatus,
                            // while PopulateProduct tested the product's own Status.
                            if (_presenter.PSJEntity != null)
                            {
                                if (((Product)_presenter.PSJEntity).JobStatus == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed ||
                                    ((Product)_presenter.PSJEntity).JobStatus == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired)
                                {
                                    _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("AddtoBatch", "EditNode", "DefineBundles");
                                }
                            }
                            break;
                        // Root shows no property box or tabs and loads no entity, so the
                        // presenter's entity stays as TreeNodeSelected left it, and the context
                        // menu offers new groupings and projects.
                        case PSJNodeType.Root:
                            gBxPropertiesDisplay.Visible = false;
                            tabControlJobs.Visible = false;
                            Header.Text = "Stellar";
                            _presenter.bribeLioWorkItem.ShellService.RemoveContextMenuItem(_presenter.JobsWorkItem.PSJTree.ContextMenu, "New_JM");
                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                "Add_JM", "New_JM", "Project Group", "ProjectGrouping");
                            _presenter.bribeLioWorkItem.ShellService.AddMenuItemToContextMenu(_presenter.JobsWorkItem.PSJTree.ContextMenu,
                                "Add_JM", "New_JM", "Project", "Project");
                            break;
                    }

                    // The status bar shows the status of the work item's current entity when it
                    // has one.
                    if (_presenter.JobsWorkItem.PSJEntity != null)
                        _presenter.bribeLioWorkItem.ShellService.ShowStatus(Convert.ToString(_presenter.JobsWorkItem.PSJEntity.Status));

                    // The status before editing is kept for project, site, job and product
                    // entities; groupings and the root are left out. Example: a site whose Status
                    // is Open stores "Open" in OldStatus.
                    if (_presenter.PSJEntity != null && node.NodeType != PSJNodeType.ProjectGrouping && node.NodeType != PSJNodeType.Root)
                        _presenter.OldStatus = bribeLioReflectionHelper.GetPropertyValue(_presenter.PSJEntity, "Status").ToString();

                    // Nodes that have children cannot be deleted, except jobs.
                    EnableDisableDelete(node);

                    // Define Bundles needs child nodes, except on a product node.
                    EnableDisableDefineBundles(node);

                    // Add the listeners.
                    BindPropertyChangedEvent();
                }
            }
            catch (bribeLioException le)
            {
                _presenter.bribeLioWorkItem.ExceptionService.HandleException(le);
            }
            catch (Exception ex)
            {
                _presenter.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// txtProjectName gets its own focus handler, while the site and group name editors share
        /// JobsWorkItem.TextEditor_PropertyChanged.
        /// </summary>
        private void BindPropertyChangedEvent()
        {
            if (!isPropertyChangedBinded)
            {
                txtProjectName.PropertyChanged += new Infragistics.Win.PropertyChangedEventHandler(txtProjectName_PropertyChanged);
                txtSiteName.PropertyChanged += new Infragistics.Win.PropertyChangedEventHandler(JobsWorkItem.TextEditor_PropertyChanged);
                txtProjectGroup.PropertyChanged += new Infragistics.Win.PropertyChangedEventHandler(JobsWorkItem.TextEditor_PropertyChanged);
                isPropertyChangedBinded = true;
            }
        }

        /// <summary>
        /// When txtProjectName's ReadOnly turns false, meaning edit mode has just opened, the
        /// editor is focused through its window handle and its text selected so typing replaces the
        /// whole name. Other property changes, and ReadOnly turning true, are ignored.
        /// </summary>
        void txtProjectName_PropertyChanged(object sender, Infragistics.Win.PropertyChangedEventArgs e)
        {
            if (e.ChangeInfo.PropId.ToString() == "ReadOnly" && !(bool)bribeLioReflectionHelper.GetPropertyValue(e.ChangeInfo.Source, e.ChangeInfo.PropId.ToString()))
            {
                bribeLioUtility.SetFocus((sender as Infragistics.Win.UltraWinEditors.UltraTextEditor).Handle);
                (sender as Infragistics.Win.UltraWinEditors.UltraTextEditor).Select();
                (sender as Infragistics.Win.UltraWinEditors.UltraTextEditor).Focus();
                (sender as Infragistics.Win.UltraWinEditors.UltraTextEditor).SelectAll();
            }
        }

        /// <summary>
        /// A node with no children, other than a product, cannot define bundles; example: a site
        /// with no jobs gets DefineBundles disabled.
        /// </summary>
        private void EnableDisableDefineBundles(PSJData node)
        {
            if (node.Children.Count == 0 && node.NodeType != PSJNodeType.Product)
            {
                _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("DefineBundles");
            }
        }

        /// <summary>
        /// Same child rule as DeleteConditionCheck, applied to the delete toolbar, menu and tree
        /// context items; a job with children keeps them, and nothing happens with no tree node
        /// selected.
        /// </summary>
        private void EnableDisableDelete(PSJData node)
        {
            UltraTreeNode selectedNode = _presenter.JobsWorkItem.SelectedNode;
            if (selectedNode != null
                && _presenter.JobsWorkItem.SelectedPSJData != null
                && selectedNode.Nodes.Count > 0 && node.NodeType != PSJNodeType.Job)
            {
                _presenter.bribeLioWorkItem.ShellService.DisableToolbarItems("DeleteToolItem");
                _presenter.bribeLioWorkItem.ShellService.DisableMenusItems("DeleteJobMenu");
                _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu, "Delete_JM");
            }
        }


        /// <summary>
        /// Handles the JobManagerNodeSelected topic; the arguments must be JobNodeDataArgs. The
        /// presenter's entity is cleared first so a node whose Populate step sets none, such as the
        /// root or a null project, does not keep the previous node's entity.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/JobManagerNodeSelected")]
        public void TreeNodeSelected(object sender, System.EventArgs e)
        {
            try
            {
                _presenter.PSJEntity = null;
                JobNodeDataArgs args = (JobNodeDataArgs)e;
                PSJData node = args.PsjData;
                DisplayRightWorkspace(node);
            }
            catch (bribeLioException ex)
            {
                _presenter.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Enables the commands for the node currently selected in the work item; Control_Leave
        /// calls it after a save.
        /// </summary>
        private void EnableUIElements()
        {
            EnableUIElements(_presenter.JobsWorkItem.SelectedPSJData.NodeType);
        }


        // populate product detail
        void PopulateProduct(Product product)
        {
            // The product name replaces the "Product" header DisplayRightWorkspace set just
            // before; PopulateProject, PopulateSite and PopulateJob do the same with their names.
            Header.Text = product.ProductName;
            txtProductName.Text = product.ProductName;

            // Outfeed Optimization settings need to be captured.
            cbOutfeedOpt.DataSource = bribeLioUtility.GetEnumDescAsCollection(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization));
            // The combo is filled with the enum descriptions and the item FindString locates for
            // the product's description is selected.
            cbOutfeedOpt.SelectedIndex = cbOutfeedOpt.FindString(bribeLioUtility.GetEnumDescription(product.OutfeedOptimization));

            // Populate Grid
            productDetailGridView1.ProductGrid.Rows.Band.SortedColumns.Clear();
            // LengthColumnComparer orders the length column; the grid is bound with just five
            // named columns and sorted by PlotLabel.
            productDetailGridView1.ProductGrid.Rows.Band.Columns["LengthDescription"].SortComparer = new LengthColumnComparer();
            productDetailGridView1.ProductGrid.Rows.Band.Columns["PlotLabel"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
            productDetailGridView1.ProductGrid.DataSource = product.ProductCollection.GetDataTable(
                        "PlotLabel", "ProductQuantity", "LengthDescription", "BundleNumber", "IsBlocking");
            _presenter.PSJEntity = product;

            // A product whose node state is "Batch", or whose own status is Closed or Retired,
            // loses the edit, bundle, batch and material list commands.
            if (_presenter.JobsWorkItem.SelectedPSJData.State == "Batch" ||
                product.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed ||
                product.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired)
            {
                DisableDefineBundles();
            }
        }

        /// <summary>
        /// Turns off the edit, define bundles, add to batch and material list items on the toolbar,
        /// tree context menu and main menu together.
        /// </summary>
        private void DisableDefineBundles()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableToolbarItems("EditToolItem", "DefineBundles", "AddtoBatch", "EditMaterialList");
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(
                                _presenter.JobsWorkItem.PSJTree.ContextMenu,
                                "Edit_JM", "DefineBundles_JM", "AddtoBatch_JM", "EditMaterialListDetails_JM");
            _presenter.bribeLioWorkItem.ShellService.DisableMenusItems("Properties", "DefineBundlesSubMenu", "AddToBatchSubMenu", "EditMaterialListDetails");
        }

        // populate job detail
        void PopulateJob(Job job)
        {
            // The presenter's entity is set before the grids and job part are filled, and the
            // material list checks come last so their disables follow the enables made earlier by
            // EnableUIElements.
            UpdateHeaderTextForJob(job);
            UpdatePresentersCurrentTextControl(jobProperties1.TxtJobName);
            UpdatePresenterforJob(job);
            InitializeMaterialListGridView(job);
            // The schedule view is filled for this job before it is restyled, and the job part is
            // filled after both.
            jobScheduleView.PopulateDataForJob(job, _presenter.JobsWorkItem.SelectedPSJData);
            jobScheduleViewAppearance();
            jobProperties1.PopulateData(job);

            //enable / disable the GUI elements as needed based on the availability of material list
            //against the Job.
            if (JobHasNoMaterialList(job) == true)
            {
                UpdateUIToReflectJobWithoutMaterialList();
            }
            else
            {
                UpdateUIToReflectJobWithMaterialList(job);
            }

            // Melting, Closed or Retired jobs also lose the edit, bundle, batch and material list
            // commands.
            if (job.State == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState.Melting ||
                job.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed ||
                job.Status == MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Retired)
            {
                DisableDefineBundles();
            }
        }

        /// <summary>
        /// Makes the job schedule read as a flat list: site and job name columns, expansion
        /// indicators, band spacing and row connectors are turned off, group rows get zero height
        /// and all rows are expanded. The grid must have bands 0 and 1.
        /// </summary>
        private void jobScheduleViewAppearance()
        {
            // Not using Site Column headers        
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Columns["SiteName"].Hidden = true;
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[1].Columns["JobName"].Hidden = true;
            // Not using the left expansion button
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[1].Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
            // Not using Inter band spacing
            jobScheduleView.SiteScheduleGrid.DisplayLayout.InterBandSpacing = 0;
            // Grouping band row height of 0
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.DefaultRowHeight = 0;
            // Header placement - Default
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.HeaderPlacement = HeaderPlacement.Default;
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Bands[1].Override.HeaderPlacement = HeaderPlacement.Default;
            // No row connectors
            jobScheduleView.SiteScheduleGrid.DisplayLayout.RowConnectorStyle = RowConnectorStyle.None;
            // Expand all rows
            jobScheduleView.SiteScheduleGrid.DisplayLayout.Rows.ExpandAll(true);

        }

        /// <summary>
        /// True when the job has no product collection or an empty one; example: a job with zero
        /// products counts as having no material list.
        /// </summary>
        protected bool JobHasNoMaterialList(Job job)
        {
            return (job.ProductCollection == null ||
                   (job.ProductCollection != null && job.ProductCollection.Count == 0)) ? true : false;
        }

        protected void InitializeMaterialListGridView(Job job)
        {
            // The sort is reset, then set to ProductName and LengthDescription, both ascending,
            // with LengthColumnComparer ordering the lengths.
            this.materialsListGridView1.ProductGrid.Rows.Band.SortedColumns.Clear();
            this.materialsListGridView1.ProductGrid.Rows.Band.Columns["LengthDescription"].SortComparer = new LengthColumnComparer();
            this.materialsListGridView1.ProductGrid.Rows.Band.Columns["ProductName"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
            this.materialsListGridView1.ProductGrid.Rows.Band.Columns["LengthDescription"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
            // This is called before the no-material-list check, so a job with a null
            // ProductCollection gets an empty grid here.
            this.materialsListGridView1.ProductGrid.DataSource = job.ProductCollection != null ? job.ProductCollection.GetDataTable() : null;
        }

        protected void UpdateHeaderTextForJob(Job job)
        {
            Header.Text = job.JobName;
        }

        /// <summary>
        /// The presenter's image step runs on the job's products before the job becomes the current
        /// entity.
        /// </summary>
        protected void UpdatePresenterforJob(Job job)
        {
            // Set the presenter item for image manipulation
            _presenter.SetImageForCollection(job.ProductCollection);
            _presenter.PSJEntity = job;
        }

        protected void UpdatePresentersCurrentTextControl(Infragistics.Win.UltraWinEditors.UltraTextEditor CurrentControl)
        {
            _presenter.CurrentTextControl = CurrentControl;
        }

        protected void UpdateUIToReflectJobWithoutMaterialList()
        {
            EmptyJobUIElementsDisable();
        }

        /// <summary>
        /// ImportJob is disabled for any job with products; cuttable products then decide between
        /// refreshing their batch marks in the tree and disabling the cuttable-only commands.
        /// </summary>
        protected void UpdateUIToReflectJobWithMaterialList(Job job)
        {
            DisableImport();
            if (JobHasCuttableProducts(job) == true)
            {
                UpdateCuttableProductsInJobTree(job);
            }
            else
            {
                DisableUIElementsSupportingForCuttables();
            }
        }

        /// <summary>
        /// Returns at the first cuttable product; callers reach this only when ProductCollection is
        /// non-null and not empty.
        /// </summary>
        protected bool JobHasCuttableProducts(Job job)
        {
            foreach (Product product in job.ProductCollection)
            {
                if (product.IsCuttable == true)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Only cuttable products already batched are refreshed. The tree key joins job UID,
        /// product UID, ChildID and node type with "|"; for example job "J1", product "P7", child
        /// "2" and type Product give "J1|P7|2|Product".
        /// </summary>
        protected void UpdateCuttableProductsInJobTree(Job job)
        {
            foreach (Product product in job.ProductCollection)
            {
                if (product.IsCuttable == true && product.IsBatched)
                {
                    // Refresh the batch status of batched cuttable products in the tree.
                    _presenter.JobsWorkItem.UpdateBatchStatusForProductNode(job.UID + "|" + product.UID + "|" + product.ChildID + "|" + product.NodeType.ToString());
                }
            }
        }

        /// <summary>
        /// Jobs whose products include no cuttable one lose bundles, linear footage and the
        /// material list reports.
        /// </summary>
        protected void DisableUIElementsSupportingForCuttables()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableMenusItems("DefineBundlesSubMenu", "ViewLinearFtg", "MenuPOSGainReport", "MenuPOSOrderReport", "MenuDetailedMLReport", "MenuDetailedMLOpReport");
            _presenter.bribeLioWorkItem.ShellService.DisableToolbarItems("DefineBundles", "LinearFtg", "DesignReports");
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(_presenter.JobsWorkItem.PSJTree.ContextMenu, "DefineBundles_JM", "LinearFtg_JM", "JobReports_JM");
        }

        /// <summary>
        /// Used for jobs without products: bundles, batching, the material list reports and linear
        /// footage are turned off by command name.
        /// </summary>
        private void EmptyJobUIElementsDisable()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("DefineBundles", "AddtoBatch", "POSGainReport", "POSOrderReport", "DetailedMLReport", "DetailedMLOpReport", "ViewLinearFtg", "LinearFtg", "DesignReports");
        }


        /// <summary>
        /// Used for filtered sites, jobs with children and jobs with products.
        /// </summary>
        private void DisableImport()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("ImportJob");
        }


        void PopulateSite(Site site)
        {
            // The site is loaded into the name, notes and status editors, its jobs into the jobs
            // grid and the schedule view, and it becomes the presenter's entity last.
            Header.Text = site.SiteName;

            cbSiteStatus.DataSource = bribeLioUtility.GetEnumAsCollection(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status));

            txtSiteName.Text = site.SiteName;
            _presenter.CurrentTextControl = txtSiteName;

            txtSiteNotes.Text = site.Notes;
            // A handler is added each time a site is shown, so later status changes on that site
            // object update the combo and status bar.
            site.PropertyChanged += new PropertyChanged(site_PropertyChanged);
            _presenter.SetImageForCollection(site.JobCollection);

            SelectStatusCombo(cbSiteStatus, site.Status.ToString());

            jobDetailGridView1.JobGrid.Rows.Band.SortedColumns.Clear();
            jobDetailGridView1.JobGrid.Rows.Band.Columns["Size"].SortComparer = new LengthColumnComparer();
            jobDetailGridView1.JobGrid.Rows.Band.Columns["JobName"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
            jobDetailGridView1.JobGrid.DataSource = ((Site)site).JobCollection.GetDataTable();

            // The work item's CurrentFilter text is converted to a Status value and passed to the
            // schedule view as its filter.
            MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status filterStatus = (MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status)bribeLioUtility.GetEnumValue(_presenter.JobsWorkItem.CurrentFilter, typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status));
            siteScheduleView.PopulateDataForSite(site, (MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status)filterStatus);

            siteScheduleViewAppearance();

            _presenter.PSJEntity = site;
        }

        /// <summary>
        /// Styles the site schedule grid after PopulateDataForSite fills it: site names hidden, no
        /// expansion indicators, spacing or connectors, zero-height group rows, and all rows
        /// expanded.
        /// </summary>
        private void siteScheduleViewAppearance()
        {
            //Settings specific to Site Collection Schedule
            //Not using Site Column headers        
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Columns["SiteName"].Hidden = true;
            //Not using the left expansion button
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
            //Not using Inter band spacing
            siteScheduleView.SiteScheduleGrid.DisplayLayout.InterBandSpacing = 0;
            //Not using Inter Row banding
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.GroupByRowPadding = 1;
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Bands[1].Override.GroupByRowPadding = 1;
            //Grouping band row height of 0
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Bands[0].Override.DefaultRowHeight = 0;
            //No row connectors
            siteScheduleView.SiteScheduleGrid.DisplayLayout.RowConnectorStyle = RowConnectorStyle.None;
            //Expand all rows
            siteScheduleView.SiteScheduleGrid.DisplayLayout.Rows.ExpandAll(true);

        }

        /// <summary>
        /// Called when a shown site raises PropertyChanged; the changed value's text selects the
        /// status item and goes to the status bar.
        /// </summary>
        private void site_PropertyChanged(object sender, object changedValue)
        {
            SelectStatusCombo(cbSiteStatus, changedValue.ToString());
        }

        /// <summary>
        /// Selects the item FindString locates for the status text and shows the same text on the
        /// shell status bar; example: "Closed" selects the item matching "Closed".
        /// </summary>
        private void SelectStatusCombo(Infragistics.Win.UltraWinEditors.UltraComboEditor editor, string status)
        {
            editor.SelectedIndex = editor.FindString(status);
            _presenter.bribeLioWorkItem.ShellService.ShowStatus(status);
        }

        /// <summary>
        /// Builds a new PSJData from the UID, description, node type and primary key in
        /// JobNodeDataArgs; its other fields keep their defaults.
        /// </summary>
        protected static PSJData GetNodeFromArgs(EventArgs e)
        {
            JobNodeDataArgs args = (JobNodeDataArgs)e;
            PSJData node = new PSJData();
            node.UID = args.UID;
            node.Description = args.description;
            node.NodeType = args.nodeType;
            node.PrimaryKey = args.PrimaryKey;
            return node;
        }

        void PopulateProject(Project project)
        {

            // The status list is bound before the null check, so a null project still gets its
            // choices but no name, entity or grid.
            cbProjectStatus.DataSource = bribeLioUtility.GetEnumAsCollection(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status));

            if (project != null)
            {
                Header.Text = project.ProjectName;

                txtProjectName.Text = project.ProjectName;
                txtprojectNotes.Text = project.Notes;
                _presenter.CurrentTextControl = txtProjectName;
                SelectStatusCombo(cbProjectStatus, project.Status.ToString());
                project.PropertyChanged += new PropertyChanged(project_PropertyChanged);
                _presenter.SetImageForCollection(project.SiteCollection);
                // Without a site collection the site grid keeps the data source it already had.
                if (project.SiteCollection != null)
                {
                    siteDetailGridView1.SiteGrid.Rows.Band.SortedColumns.Clear();
                    siteDetailGridView1.SiteGrid.Rows.Band.Columns["Size"].SortComparer = new LengthColumnComparer();
                    siteDetailGridView1.SiteGrid.Rows.Band.Columns["Sitename"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
                    siteDetailGridView1.SiteGrid.DataSource = project.SiteCollection.GetDataTable();
                }
                _presenter.PSJEntity = project;
            }
        }

        /// <summary>
        /// Same as site_PropertyChanged, for the project status combo.
        /// </summary>
        void project_PropertyChanged(object sender, object changedValue)
        {
            SelectStatusCombo(cbProjectStatus, changedValue.ToString());
        }

        /// <summary>
        /// Baseline before EnableUIElements: material list editing is disabled by command name and
        /// each job menu item by key.
        /// </summary>
        private void DisableAllJobMenuItems()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames("EditMaterialListDetails");

            _presenter.bribeLioWorkItem.ShellService.DisableMenusItems("NewFromMenu", "GroupFromMenu", "ProjectFromMenu",
                "SiteFromMenu", "JobFromMenu", "RefreshJobs",
                "ImportJobfromSubMenu",
                "ExportJob", "DuplicateJobMenu",
                "DefineBundlesSubMenu", "AddToBatchSubMenu", "Properties", "DeleteJobMenu",
                 "StatusFromMenu", "ViewLinearFtg",
                "MenuPOSGainReport", "MenuPOSOrderReport", "MenuDetailedMLReport", "MenuDetailedMLOpReport", "Reports", "ConfigurationReport"
                );


        }

        /// <summary>
        /// Baseline toolbar disable before EnableUIElements, and while a panel is being edited.
        /// </summary>
        private void DisableAllJobToolbarItems()
        {
            _presenter.bribeLioWorkItem.ShellService.DisableToolbarItems("EditToolItem",
                "DeleteToolItem", "New", "Group", "RefreshJobTB", "Project", "Site", "Job",
                "ImportJob", "DuplicateJob", "DefineBundles", "AddtoBatch",
                "LinearFtg", "JobReports", "DesignReports");
        }

        /// <summary>
        /// The presenter is told the view is ready, then the five property containers are wired, so
        /// double-click editing and save on Leave work only after load; the name editors are hooked
        /// for validation last.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            WireEvents(GroupPanel);
            WireEvents(SitePanel);
            WireEvents(ProjectPanel);
            WireEvents(jobProperties1);
            WireEvents(ProductPanel);
            WireLeaveEventForNameText();
        }

        /// <summary>
        /// WinForms raises Leave on an inner control before its container, so each name is
        /// validated before Control_Leave saves the panel holding it.
        /// </summary>
        private void WireLeaveEventForNameText()
        {
            txtProjectGroup.Leave += new EventHandler(NameTextBox_Leave);
            txtSiteName.Leave += new EventHandler(NameTextBox_Leave);
            txtProjectName.Leave += new EventHandler(NameTextBox_Leave);
            jobProperties1.TxtJobName.Leave += new EventHandler(NameTextBox_Leave);
            
        }

        /// <summary>
        /// Validation runs only while the work item's data is valid; the sender is passed as an
        /// UltraTextEditor.
        /// </summary>
        private void NameTextBox_Leave(object sender, EventArgs e)
        {
            if (_presenter.JobsWorkItem.IsDataValid)
            {
                _presenter.Validate(sender as Infragistics.Win.UltraWinEditors.UltraTextEditor);
            }
        }

        /// <summary>
        /// Removes all five property containers from the box and hides all nine tabs;
        /// DisplayRightWorkspace calls it first so each selection adds back only its own container
        /// and tabs.
        /// </summary>
        void InitializeGroupBox()
        {
            gBxPropertiesDisplay.Controls.Remove(GroupPanel);
            gBxPropertiesDisplay.Controls.Remove(ProjectPanel);
            gBxPropertiesDisplay.Controls.Remove(SitePanel);
            gBxPropertiesDisplay.Controls.Remove(jobProperties1);
            gBxPropertiesDisplay.Controls.Remove(ProductPanel);

            tabControlJobs.Tabs["Projects"].Visible = false;
            tabControlJobs.Tabs["Site"].Visible = false;
            tabControlJobs.Tabs["Jobs"].Visible = false;
            tabControlJobs.Tabs["JobSchedule"].Visible = false;
            tabControlJobs.Tabs["MaterialsList"].Visible = false;
            tabControlJobs.Tabs["Schedule"].Visible = false;
            tabControlJobs.Tabs["Bundle"].Visible = false;
            tabControlJobs.Tabs["Products"].Visible = false;
            tabControlJobs.Tabs["Bundles"].Visible = false;
        }

        /// <summary>
        /// Default display from the constructor until the first node is selected: the group panel
        /// with the Projects tab.
        /// </summary>
        void InitialDisplayForGroupBox()
        {
            Header.Text = "Group";
            gBxPropertiesDisplay.Controls.Add(GroupPanel);
            tabControlJobs.Tabs["Projects"].Visible = true;

        }

        private void JobDetailSpace_Load(object sender, EventArgs e)
        {

        }

     
        /// <summary>
        /// Handled on the UI thread. Replaces the first job of the first site in the job schedule
        /// view with the event's job and redraws; when either collection is null or empty nothing
        /// changes. Bindings are reset before Refresh so the grid re-reads the replaced job, and
        /// ExpandAll restores the expanded layout set by jobScheduleViewAppearance.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/JobProcessCollectionChanged", ThreadOption.UserInterface)]
        public void OnJobProcessCollectionChanged(Object sender, MimeRia.Infrastructure.Interface.EventArgs<Job> eventArgs)
        {
            if (bribeLioUtility.IsCollectionNullOrEmpty(jobScheduleView.SiteCollection) == false)
            {
                if (bribeLioUtility.IsCollectionNullOrEmpty(jobScheduleView.SiteCollection[0].JobCollection) == false)
                {
                    jobScheduleView.SiteCollection[0].JobCollection[0] = eventArgs.Data;
                    jobScheduleView.SiteCollectionBindingSource.ResetBindings(false);
                    jobScheduleView.SiteScheduleGrid.Refresh();
                    jobScheduleView.SiteScheduleGrid.DisplayLayout.Rows.ExpandAll(true);
                }
            }

        }

        /// <summary>
        /// Disposes the presenter, then the designer components, then the base control; when
        /// disposing is false only the base runs.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
    }
}
