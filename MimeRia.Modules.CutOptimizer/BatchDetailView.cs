/*
 * Drives a WinForms screen for building a cut-optimizer batch. Four Infragistics grids show the
 * available jobs, the products of the selected jobs, and the jobs and products already in the
 * batch. Each grid is bound through a BindingSource to collections that the injected presenter
 * owns. The constructor sets up value lists, filters, sorters and a footage summary. OnLoad then
 * starts a new batch, rebinds data the presenter already holds, or shows the first navigation
 * batch for users who may not create batches. Command handlers and event-broker subscriptions edit
 * the presenter's selected job and product ids, refresh the bindings and call ToggleContextMenus
 * so the context-menu items follow the selection.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinListView;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.Helper;

using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.CutOptimizer.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>
    /// NOTE: added a context menu only for the selected products BECAUSE Infragistics API doesn't
    /// have a 'no checkboxes' event for Products
    /// </summary>
    [SmartPart]
    public partial class BatchDetailView : bribeLioUserControlBase, IBatchDetailView
    {
        /// <summary>
        /// Records whether jobs count as selected. AllJobsSelectedContextMenu and OnLoad (when
        /// SelectedJobIds is non-empty) set it true, and NoJobsSelectedContextMenu sets it false.
        /// OnLoad reads it to choose between the JobsSelected and NewBatch menu layouts.
        /// </summary>
        private bool state = false;
        private bool scheduleRunDateState = false;
        private DateTime OriginalSchedRunDate;
        /// <summary>
        /// Worked out once in OnLoad from RenameBatchIsAllowed. GetNewBatch and RenameBatch then
        /// read it to decide whether the batch name box may be enabled.
        /// </summary>
        private bool BatchNameUpdateAllowed;
        /// <summary>
        /// Set only through the Presenter setter. It holds the batch, the available jobs and
        /// products, and the selected id lists that every binding source in this view points at.
        /// </summary>
        private BatchDetailViewPresenter _presenter;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel Header;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Panel panel2;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl tbCntrlBatch;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraLabel lblAvailableToBatch;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private System.Windows.Forms.Panel panel3;
        private Infragistics.Win.UltraWinGrid.UltraGrid jobsInBatchUltraGrid;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Panel panel4;
        private Infragistics.Win.UltraWinGrid.UltraGrid productsInBatchUltraGrid;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private System.Windows.Forms.Splitter splitter2;
        private System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Panel panel7;
        private System.Windows.Forms.Panel panel8;
        private System.Windows.Forms.Splitter splitter5;
        private System.Windows.Forms.Splitter splitter1;
        /// <summary>
        /// These binding sources are what the grids display. Handlers change the data either by
        /// pointing DataSource at a presenter collection or by calling ResetBindings after the
        /// presenter has changed a collection in place.
        /// </summary>
        private System.Windows.Forms.BindingSource batchBindingSource;
        private System.Windows.Forms.BindingSource availableJobsBindingSource;
        private System.Windows.Forms.BindingSource availableProductsBindingSource;
        private Infragistics.Win.UltraWinGrid.UltraGrid availableJobsUltraGrid;
        private Infragistics.Win.UltraWinGrid.UltraGrid availableProductsUltraGrid;
        private System.Windows.Forms.BindingSource productsInBatchBindingSource;
        private System.Windows.Forms.Splitter splitter4;
        private System.Windows.Forms.Splitter splitter3;
        private System.Windows.Forms.GroupBox groupBox1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBatchName;
        private Infragistics.Win.Misc.UltraLabel txtCreationDate;
        private Infragistics.Win.Misc.UltraLabel lblCreationDate;
        private Infragistics.Win.Misc.UltraLabel lblBatchName;
        private Infragistics.Win.Misc.UltraLabel lblScheduleRunDate;
        private Infragistics.Win.UltraWinSchedule.UltraCalendarCombo CalenderSchedRunDate;
        private Infragistics.Win.UltraWinSchedule.UltraCalendarInfo ultraCalendarInfo1;
        private Infragistics.Win.UltraWinSchedule.UltraCalendarLook ultraCalendarLook1;

        #region Event Handlers

        public BatchDetailView()
        {
            // InitializeComponent must run first, because everything after it looks up
            // designer-created bands and columns by name.
            InitializeComponent();

            InitializeGrids();

            // Bands[0] is each grid's root band, so the filter and sort settings below apply to
            // its top-level rows.
            UltraGridBand productBand = availableProductsUltraGrid.DisplayLayout.Bands[0];
            UltraGridBand jobBand = availableJobsUltraGrid.DisplayLayout.Bands[0];

            // Hides product rows whose IsCuttable is not true. Hidden rows report IsFilteredOut,
            // which the select-all handlers below skip when they collect ids.
            productBand.ColumnFilters["IsCuttable"].FilterConditions.Add(FilterComparisionOperator.Equals, true);
            // Uses the same text-length comparer that the products-in-batch grid gets below,
            // because lengths are shown as formatted strings rather than numbers.
            productBand.Columns["LengthInFeet"].SortComparer = new LengthColumnComparer();
            // This is set because JobsBindingSource has 2 columns by the same name ("ImageIcon")
            // so Infragistics can't figure out what column is needed for comparison

            jobBand.Columns["ImageIcon"].SortComparer = new ImageColumnComparer();

            // Despite its name, this band comes from productsInBatchUltraGrid, so the sorter and
            // the summary below apply to the products-in-batch grid.
            UltraGridBand jobsInBatchBand = productsInBatchUltraGrid.DisplayLayout.Bands[0];
            //This is set because LengthInFeet is numeric, however, in the ultragrid
            //it is formatted as a string (e.g. "14'-0 1/2""), so we have to implement
            //our own comparer
            jobsInBatchBand.Columns["LengthInFeet"].SortComparer = new LengthColumnComparer();
            // Adds a custom summary keyed "LengthInFeet". LinearFootageSummaryCalculator computes
            // its value from the LinearFootage column, and the result is placed under the
            // LengthInFeet column.
            SummarySettings summary = jobsInBatchBand.Summaries.Add("LengthInFeet", SummaryType.Custom, new LinearFootageSummaryCalculator(), jobsInBatchBand.Columns["LinearFootage"], SummaryPosition.UseSummaryPositionColumn, jobsInBatchBand.Columns["LengthInFeet"]);
            summary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            summary.Appearance.BorderColor = SystemColors.ControlDark;
            // A format of "{0}" shows the calculator's result with no caption text around it.
            summary.DisplayFormat = "{0}";

            // This is here so that every change to BatchName triggers PropertyChanged event
            txtBatchName.DataBindings[0].DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged;
            
        }

        /// <summary>
        /// Gives the OutfeedOptimization column in three of the four grids a value list that the
        /// helper builds from the OutfeedOptimization enum type. The products-in-batch grid is not
        /// included.
        /// </summary>
        private void InitializeGrids()
        {
            this.availableJobsUltraGrid.DisplayLayout.Bands[0].Columns["OutfeedOptimization"].ValueList =
                bribeLioUIControlHelper.GetValueListForEnum(typeof(Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization));
            this.availableProductsUltraGrid.DisplayLayout.Bands[0].Columns["OutfeedOptimization"].ValueList =
                bribeLioUIControlHelper.GetValueListForEnum(typeof(Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization));
            this.jobsInBatchUltraGrid.DisplayLayout.Bands[0].Columns["OutfeedOptimization"].ValueList =
                bribeLioUIControlHelper.GetValueListForEnum(typeof(Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization));
        }

        protected override void OnLoad(EventArgs e)
        {
            // OnViewReady runs before anything below reads the presenter's State, HasBeenLoaded or
            // collections.
            _presenter.OnViewReady();

            
            // This is here since Treeview session reset uses the same stuff tied to 'NewBatch' button
            txtBatchName.Enabled = (_presenter.State == CommandState.NewBatch);
            // Setting no popup menu for schedule rundate
            CalenderSchedRunDate.ContextMenu = new System.Windows.Forms.ContextMenu();            
            // navView is used only in the branch for users who are not authorized, to reach the
            // batch browser's items.
            BatchNavigationView navView = _presenter.CutOptimizerWorkItem.GetSmartPart<BatchNavigationView>();
            BatchNameUpdateAllowed = RenameBatchIsAllowed();
            // Authorized users get a fresh batch on the first load. On later loads, jobs and
            // products are queried again and all three binding sources are pointed back at the
            // presenter's collections, while SelectedJobIds is left untouched.
            if (_presenter.UserAuthorizedForNewBatch())
            {
                BuildContextMenus();
                if (!_presenter.HasBeenLoaded)
                {
                    // HasBeenLoaded is set before GetNewBatch, so any later OnLoad of the same
                    // presenter takes the refresh branch instead of starting another new batch.
                    _presenter.HasBeenLoaded = true;
                    GetNewBatch(null, null);
                }
                else
                {
                    _presenter.RefreshAvailableJobs();
                    _presenter.RefreshAvailableProducts();
                    availableJobsBindingSource.DataSource = _presenter.AvailableJobs;
                    availableProductsBindingSource.DataSource = _presenter.AvailableProducts;
                    batchBindingSource.DataSource = _presenter.Batch;


                }
                // Reapplies the presenter's selected ids to the IsSelected cells once the data
                // sources are bound.
                setSelectedJobsForAvailableJobsGrid();
                setSelectedProductsForAvailableProductsGrid();

                // With no jobs, the job select items are disabled. Otherwise, any remaining
                // selected job ids (or state already true) give the JobsSelected menus, and no
                // selection gives the NewBatch menus.
                if (_presenter.AvailableJobs.Count == 0)
                {
                    ToggleContextMenus(CommandState.NoJobsAvailable);
                }
                else
                {
                    if (_presenter.SelectedJobIds.Count > 0)
                    {
                        state = true;
                    }
                    if (state)
                    {
                        ToggleContextMenus(CommandState.JobsSelected);
                    }
                    else
                    {
                        ToggleContextMenus(CommandState.NewBatch);
                    }
                }
            }
            //user can't make a new batch and they're reloading the page...
            else
            {
                // Users who cannot create batches see the first batch in the browser. Its id is
                // read from the item's Tag, which must hold a Batch. With no batches listed, the
                // command state becomes EmptyBatch and the grids are emptied and disabled.
                if (navView.BatchBrowser.Items.Count > 0)
                {
                    LoadBatchDetails((navView.BatchBrowser.Items[0].Tag as Infrastructure.Interface.BusinessEntities.Batch).BatchID);
                    return;
                }
                else
                {
                    _presenter.ToggleCommandState(CommandState.EmptyBatch);
                    clearAndDisableAllControls();
                }
            }
            
        }

        /// <summary>
        /// Puts the view into an empty, read-only state for users who cannot create a batch and
        /// have none to view. The presenter's display-only products collection is cleared directly,
        /// as well as through its binding source.
        /// </summary>
        private void clearAndDisableAllControls(){
            txtBatchName.Enabled = false;
            this.availableProductsBindingSource.Clear();
            this.availableJobsUltraGrid.Enabled = false;
            this.availableProductsBindingSource.Clear();
            this.availableProductsUltraGrid.Enabled = false;
            this.batchBindingSource.Clear();
            this.jobsInBatchUltraGrid.Enabled = false;
            this._presenter.ProductsInBatchDisplayOnlyCollection.Clear();
            this.productsInBatchBindingSource.Clear();
            this.productsInBatchUltraGrid.Enabled = false;
        }

        /// <summary>
        /// Each grid gets a context menu that the shell service builds from a named menu set. The
        /// two in-batch grids both use the JobProductToBatch set. This must run before
        /// ToggleContextMenus, which enables and disables items on these menus.
        /// </summary>
        private void BuildContextMenus()
        {
            availableJobsUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("AvailableJobs");
            availableProductsUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("AvailableProducts");
            jobsInBatchUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("JobProductToBatch");
            productsInBatchUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("JobProductToBatch");
        }

        /// <summary>
        /// Used to tweak context menus when they are clicked
        /// </summary>
        /// <param name="state"></param>
        private void ToggleContextMenus(CommandState state)
        {
            // Maps a command state to the helper that adjusts the menus. States with no case here,
            // such as ProductsSelected or EmptyBatch, leave the menus as they are.
            switch (state)
            {
                case CommandState.NewBatch:
                    NewBatchContextMenu();
                    break;
                case CommandState.AllJobsSelected:
                    AllJobsSelectedContextMenu();
                    break;
                case CommandState.JobsSelected:
                    JobsSelectedContextMenu();
                    break;
                case CommandState.NoJobsSelected:
                    NoJobsSelectedContextMenu();
                    break;
                case CommandState.NoProductsSelected:
                    NoProductsSelectedContextMenu();
                    break;
                case CommandState.NoJobsAvailable:
                    NoJobsAvailableContextMenu();
                    break;
                default:
                    break;
            }
        }

        private void NoJobsAvailableContextMenu()
        {
            // An empty jobs grid has nothing to select or deselect, so both job select items are
            // disabled. The products menu is left unchanged.
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableJobsUltraGrid.ContextMenu,
                            new String[] { "JobsGridSelectAll_CM", "JobsGridDeSelectAll_CM" });
        }

        private void NoProductsSelectedContextMenu()
        {
            // Reached after adding products leaves none available. Both product select items are
            // disabled, so select-all cannot act on an empty grid.
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableProductsUltraGrid.ContextMenu,
                            new String[] { "ProductsGridSelectAll_CM", "ProductsGridDeSelectAll_CM" });
        }

        private void JobsSelectedContextMenu()
        {
            // Both job select items are enabled. The product select items are enabled only when
            // there are products to pick.
            _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableJobsUltraGrid.ContextMenu,
                new String[] { "JobsGridDeSelectAll_CM", "JobsGridSelectAll_CM" });
            
            if (_presenter.AvailableProducts.Count > 0)
            {
                _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableProductsUltraGrid.ContextMenu,
                    new String[] { "ProductsGridSelectAll_CM", "ProductsGridDeSelectAll_CM" });
            }
            // Moves the presenter to ProductsSelected and restores the product check marks from
            // SelectedProductIds.
            _presenter.ToggleCommandState(CommandState.ProductsSelected);
            setSelectedProductsForAvailableProductsGrid();
        }

        private void NoJobsSelectedContextMenu()
        {
            // Reached after deselecting all jobs. In the jobs menu only SelectAll stays usable,
            // and the three named product items, including AddProductsToBatch_CM, are disabled.
            // Resetting state stops OnLoad from treating jobs as selected.
            _presenter.ToggleCommandState(CommandState.NoJobsSelected);
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableJobsUltraGrid.ContextMenu, new String[] { "JobsGridDeSelectAll_CM" });
            _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableJobsUltraGrid.ContextMenu, new String[] { "JobsGridSelectAll_CM" });
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableProductsUltraGrid.ContextMenu,
                new String[] { "ProductsGridDeSelectAll_CM", "ProductsGridSelectAll_CM", "AddProductsToBatch_CM" });
            state = false;
        }

        private void AllJobsSelectedContextMenu()
        {
            // Every job and product select item is enabled, together with AddProductsToBatch_CM,
            // because JobGridSelectAll has just checked every product row.
            _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableJobsUltraGrid.ContextMenu,
                new String[] { "JobsGridDeSelectAll_CM", "JobsGridSelectAll_CM" });
            _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableProductsUltraGrid.ContextMenu,
                new String[] { "ProductsGridDeSelectAll_CM", "ProductsGridSelectAll_CM", "AddProductsToBatch_CM" });
            _presenter.ToggleCommandState(CommandState.ProductsSelected);
            state = true;
        }

        private void NewBatchContextMenu()
        {
            // Each grid's menu is replaced with one built from its named set, then adjusted. In a
            // new batch only the job SelectAll item is usable, and the product select items stay
            // disabled until jobs are picked.
            availableProductsUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("AvailableProducts");
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableProductsUltraGrid.ContextMenu,
                    new String[] { "ProductsGridSelectAll_CM", "ProductsGridDeSelectAll_CM" });

            availableJobsUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("AvailableJobs");
            _presenter.bribeLioWorkItem.ShellService.EnableContextMenus(availableJobsUltraGrid.ContextMenu,
                new String[] { "JobsGridSelectAll_CM" });
            _presenter.bribeLioWorkItem.ShellService.DisableContextMenus(availableJobsUltraGrid.ContextMenu,
                new String[] { "JobsGridDeSelectAll_CM" });

            jobsInBatchUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("JobProductToBatch");
            productsInBatchUltraGrid.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("JobProductToBatch");

        }

        #endregion // Event Handlers

        #region Event Subscriptions

        /// <summary>
        /// Runs when a batch is clicked in the navigation view, with the batch id as a string in
        /// e.Data. If the user has unsaved work and declines to lose it, the click is undone: the
        /// browser selection is cleared and focus returns to the batch name.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/BatchNavigationItemClicked")]
        public void GetOptimizedBatch(object sender, MimeRia.Infrastructure.Interface.EventArgs<String> e)
        {
            if (UserIsNotWorkingOnBatch() || UserOkWithLosingCurrentBatch())
            {
                // Convert.ToInt32 throws FormatException if e.Data is not numeric text.
                LoadBatchDetails(Convert.ToInt32(e.Data));
            }
            else
            {
                txtBatchName.Focus();
                BatchNavigationView navView = _presenter.CutOptimizerWorkItem.GetSmartPart<BatchNavigationView>();
                navView.BatchBrowser.SelectedItems.Clear();
            }

        }

        [EventSubscription("topic://bribeLioEventBroker/RefreshBatchDetail")]
        public void RefreshBatchDetail(object sender, MimeRia.Infrastructure.Interface.EventArgs<String> e)
        {
            // A null event args means a new batch is wanted. That path still passes GetNewBatch's
            // authorization and unsaved-work checks. Otherwise e.Data is the id of the batch to
            // reload.
            if (e == null)
            {
                GetNewBatch(null, null);
            }
            else
            {
                LoadBatchDetails(Convert.ToInt32(e.Data));
            }
        }

        #endregion

        #region Comands

        /// <summary>
        /// Replaces the job selection with every job row that passes the grid filter. It then
        /// rebuilds the available products from those jobs and marks every product row as selected.
        /// </summary>
        [CommandHandler("JobGridSelectAll")]
        public void JobGridSelectAll_Click(object sender, System.EventArgs e)
        {

            // Clearing first means jobs that were selected but are now filtered out drop out of
            // the selection.
            _presenter.SelectedJobIds.Clear();
            Infrastructure.Interface.BusinessEntities.Job job;
            //Iterate over the grid rows and find all the ones that have not been filtered out.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableJobsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    job = row.ListObject as Infrastructure.Interface.BusinessEntities.Job;
                    //Add the job id to the selected job ids
                    _presenter.SelectedJobIds.Add(job.JobID);
                }
            }

            //For every visible cell, set the IsSelection cell to true.
            setSelectedJobsForAvailableJobsGrid();

            //Clear the available products
            _presenter.AvailableProducts.Clear();
            //Get the available products via the presenter
            _presenter.GetAvailableProductsForSelectedJobIds(_presenter.SelectedJobIds);
            //Rebind the available Products grid
            availableProductsBindingSource.DataSource = _presenter.AvailableProducts;

            //Ensure the add products to this batch button is enabled.
            _presenter.ToggleCommandState(CommandState.JobsSelected);

            //Hack: Im creating a selected products ids string that has a comma between the product id and
            //the job id. This is just because thats how i currently identify the products on selection and
            //I dont want to re-do the presenter logic. 
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow productRow in availableProductsUltraGrid.Rows)
            {
                if (productRow.IsFilteredOut)
                {
                    continue;
                }
                Product product = productRow.ListObject as Product;
                // For example, ProductID 12 of JobID 7 is stored as "12,7". This same key format
                // is used by ProductGridSelectAll and passed to AddProductToBatchById.
                _presenter.SelectedProductIds.Add(product.ProductID + "," + product.JobID);
            }

            //Select all the rows in the available products grid.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableProductsUltraGrid.Rows)
            {
                //Dont filter here, unchecking any filters because all rows in the grid are selected.
                row.Cells["IsSelected"].Value = true;
            }
            // Every product row is now checked, so the presenter moves to ProductsSelected and the
            // menus switch to the all-selected layout, which enables adding products.
            _presenter.ToggleCommandState(CommandState.ProductsSelected);
            ToggleContextMenus(CommandState.AllJobsSelected);

        }

        /// <summary>
        /// Removes only the jobs visible through the filter from SelectedJobIds. Even so, the
        /// available products list is emptied completely, and every job row's check box is cleared.
        /// </summary>
        [CommandHandler("JobGridDeSelectAll")]
        public void JobGridDeSelectAll_Click(object sender, System.EventArgs e)
        {

            Infrastructure.Interface.BusinessEntities.Job job;
            //Iterate over the grid rows
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableJobsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    job = row.ListObject as Infrastructure.Interface.BusinessEntities.Job;
                    //Remove the job id from the available job ids
                    _presenter.SelectedJobIds.Remove(job.JobID);
                }
            }

            //Available products are no longer valid because no jobs are selected.
            _presenter.AvailableProducts.Clear();
            availableProductsBindingSource.DataSource = _presenter.AvailableProducts;
            // ResetBindings(true) makes the grid re-read the list and its schema after the
            // in-place Clear, because the DataSource reference itself has not changed.
            availableProductsBindingSource.ResetBindings(true);
            //For every visible cell, set the IsSelection cell to false.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableJobsUltraGrid.Rows)
            {
                //no filters because deselcting all, just look at all the rows.
                row.Cells["IsSelected"].Value = false;
            }
            // With no products left, the presenter moves to NoProductsSelected. The menus then
            // disable every product item and re-enable only job SelectAll.
            _presenter.ToggleCommandState(CommandState.NoProductsSelected);
            ToggleContextMenus(CommandState.NoJobsSelected);
        }

        /// <summary>
        /// Adds a "ProductID,JobID" key for each product row that passes the filter, then checks
        /// those rows, so the selection ignores hidden rows.
        /// </summary>
        [CommandHandler("ProductGridSelectAll")]
        public void ProductGridSelectAll_Click(object sender, System.EventArgs e)
        {
            Infrastructure.Interface.BusinessEntities.Product product;
            //Iterate over the grid rows and check all the rows that have not been filtered out.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableProductsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    product = row.ListObject as Infrastructure.Interface.BusinessEntities.Product;
                    //Add all rows (not filtered out rows) to the selected product ids
                    _presenter.SelectedProductIds.Add(product.ProductID + "," + product.JobID);
                }
            }
            //For every visible cell, set the IsSelection cell to true.
            SelectAllProductsForAvailableProductsGrid();
            _presenter.ToggleCommandState(CommandState.ProductsSelected);
        }

        [CommandHandler("ProductGridDeSelectAll")]
        public void ProductGridDeSelectAll_Click(object sender, System.EventArgs e)
        {
            Infrastructure.Interface.BusinessEntities.Product product;
            //Iterate over the grid rows and remove all the rows that have not been filtered out.
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in availableProductsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    product = row.ListObject as Infrastructure.Interface.BusinessEntities.Product;
                    //Remove all rows (not filtered out rows) to the selected product ids
                    _presenter.SelectedProductIds.Remove(product.ProductID);
                }
            }
            //For every visible cell, set the IsSelection cell to false.
            DeSelectAllProductsForAvailableProductsGrid();
            // Clearing the whole list afterwards leaves no product selected, including products in
            // rows that are filtered out.
            _presenter.SelectedProductIds.Clear();
        }


        /// <summary>
        /// Also reached from OnLoad and RefreshBatchDetail with null arguments. After the
        /// unsaved-work check, the navigation selection is reset so no batch shows as active. Then
        /// the new batch, an empty selection, an empty display collection, freshly queried jobs and
        /// an empty products list are bound, in that order.
        /// </summary>
        [CommandHandler("NewBatch")]
        public void GetNewBatch(object sender, System.EventArgs e)
        {
            if (_presenter.UserAuthorizedForNewBatch())
            {
                if (UserIsNotWorkingOnBatch() || UserOkWithLosingCurrentBatch())
                {
                    BatchNavigationView navView = _presenter.CutOptimizerWorkItem.GetSmartPart<BatchNavigationView>();
                    navView.Presenter.SelectedBatchID = string.Empty;
                    navView.BatchBrowser.ResetActiveItem();

                    _presenter.GetNewBatch();
                    batchBindingSource.DataSource = _presenter.Batch;

                    // New instances are created rather than cleared, and the binding sources on
                    // the following lines are pointed at the new objects.
                    _presenter.SelectedJobIds = new ArrayList();
                    _presenter.ProductsInBatchDisplayOnlyCollection = new Infrastructure.Interface.BusinessEntities.ProductCollection();
                    productsInBatchBindingSource.DataSource = _presenter.ProductsInBatchDisplayOnlyCollection;

                    _presenter.GetAvailableJobs();
                    availableJobsBindingSource.DataSource = _presenter.AvailableJobs;

                    _presenter.AvailableProducts = new Infrastructure.Interface.BusinessEntities.ProductCollection();
                    availableProductsBindingSource.DataSource = _presenter.AvailableProducts;

                    Header.Text = "New Batch";
                    // The name box is editable only if RenameBatchIsAllowed returned true when
                    // OnLoad ran.
                    txtBatchName.Enabled = BatchNameUpdateAllowed;
                    txtBatchName.Focus();
                    this.availableJobsUltraGrid.Enabled = true;
                    this.availableProductsUltraGrid.Enabled = true;
                    this.jobsInBatchUltraGrid.Enabled = true;
                    this.productsInBatchUltraGrid.Enabled = true;
                    _presenter.ToggleCommandState(CommandState.NewBatch);
                    // Marks the fresh batch as unmodified once all of its bindings are in place.
                    _presenter.BatchIsDirty = false;

                    // Same menu choice as OnLoad: no jobs disables the job select items, otherwise
                    // the NewBatch layout applies.
                    if (_presenter.AvailableJobs.Count == 0)
                    {
                        ToggleContextMenus(CommandState.NoJobsAvailable);
                    }
                    else
                    {
                        ToggleContextMenus(CommandState.NewBatch);
                    }
                }
            }
            else
            {
                // Users without batch-creation rights get the EmptyBatch state and a cleared,
                // disabled view, with no prompt about losing work.
                _presenter.ToggleCommandState(CommandState.EmptyBatch);
                clearAndDisableAllControls();
            }
        }

        [CommandHandler("CalculateBundleCount")]
        public void CalculateBundleCount(object sender, System.EventArgs e)
        {
            // Shows the wait cursor while the presenter calculates bundle counts for the batch's
            // products, then resets the products-in-batch binding so the grid re-reads the updated
            // values.
            Cursor.Current = Cursors.WaitCursor;

            ProductCollection products = _presenter.Batch.ProductsInBatch;

            _presenter.CalculateBundleCount(products);
            productsInBatchBindingSource.ResetBindings(true);
            
            Cursor.Current = Cursors.Default;
            
        }

        #region Close Jobs

        [CommandHandler("CloseJobs")]
        public void CloseSelectedJobsClick(object sender, System.EventArgs e)
        {
            // FindBy looks up the selected ids in AvailableJobs by the JobID property. The result
            // is cast to JobCollection and handed to the presenter to close. If closing leaves no
            // jobs, the job select items are disabled.
            _presenter.CloseSelectedJobs(_presenter.AvailableJobs.FindBy("JobID", _presenter.SelectedJobIds) as JobCollection);
            if (_presenter.AvailableJobs.Count == 0)
            {
                ToggleContextMenus(CommandState.NoJobsAvailable);
            }
        }

        #endregion // Close Jobs

        #region ClearBatch

        [CommandHandler("ClearBatch")]
        public void ClearBatch(object sender, System.EventArgs e)
        {
            // After the presenter empties the batch, job check marks are reapplied from the
            // selected ids and both product bindings re-read their lists. The menus return to the
            // new-batch layout, or to the no-jobs layout if nothing is available.
            _presenter.ClearBatch();
            setSelectedJobsForAvailableJobsGrid();
            availableProductsBindingSource.ResetBindings(false);
            productsInBatchBindingSource.ResetBindings(false);
            _presenter.ToggleCommandState(CommandState.NoJobsSelected);
            if (_presenter.AvailableJobs.Count == 0)
            {
                ToggleContextMenus(CommandState.NoJobsAvailable);
            }
            else
            {
                ToggleContextMenus(CommandState.NewBatch);
            }
        }

        #endregion //ClearBatch

        #region RenameBatch

        [CommandHandler("RenameBatch")]
        public void RenameBatch(object sender, System.EventArgs e)
        {
            // The name box is re-enabled only when the batch is still available. Even then it
            // stays disabled unless renaming was allowed when OnLoad ran. Otherwise a dialog
            // explains that the batch folder has moved.
            if (_presenter.BatchIsAvailable())
            {
                txtBatchName.Enabled = BatchNameUpdateAllowed;
                txtBatchName.Focus();
                txtBatchName.SelectAll();
            }
            else
            {
				bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialog(
					"Stellar is unable to rename the batch. The batch folder is no longer in the specified location.", Infrastructure.Interface.Constants.DisplayOption.OK);
            }
        }

        #endregion //RenameBatch



        #region Add Selected Products to Current Batch

        [CommandHandler("AddProductsToBatch")]
        public void AddSelectedProductsToBatch_Click(object sender, System.EventArgs e)
        {


            // Each entry is a "ProductID,JobID" key, for example "12,7", and is passed to the
            // presenter one at a time.
            foreach (string SelectedProductId in _presenter.SelectedProductIds)
            {
                _presenter.AddProductToBatchById(SelectedProductId);
            }
            // OnBatchAltered is called with null arguments once all selected products have been
            // added.
            OnBatchAltered(null, null);
            // When the additions leave no products available, the product select items are
            // disabled.
            if (_presenter.AvailableProducts.Count == 0)
            {
                ToggleContextMenus(CommandState.NoProductsSelected);
            }
        }

        #endregion

        #endregion //Commands

        #region Presenter Smartpart management

        /// <summary>
        /// [CreateNew] makes ObjectBuilder build a new presenter for this view. The setter links
        /// the presenter back to this view through View and stores it for use by every handler.
        /// </summary>
        [CreateNew]
        public BatchDetailViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        #endregion

    }
}
