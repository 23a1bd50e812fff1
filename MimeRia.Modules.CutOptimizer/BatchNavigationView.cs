using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Win.UltraWinListView;
using Infragistics.Win;
using Infragistics.Win.UltraWinToolbars;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using Infragistics.Win.Misc;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.CutOptimizer.Properties;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using System.Collections.Generic;

namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>
    /// Hosts the navigation pane of batches
    /// </summary>
    [SmartPart]
    public partial class BatchNavigationView : bribeLioUserControlBase, IBatchNavigationView
    {
        /// <summary>
        /// Holds the reference to presenter
        /// </summary>
        BatchNavigationViewPresenter _presenter;
        /// <summary>
        /// Holds the reference to ButtonTool to sort batch by date
        /// </summary>
        ButtonTool buttonCreationDate;
        /// <summary>
        /// Holds the reference to ButtonTool to sort batch by Name
        /// </summary>
        ButtonTool buttonBatchName;

        PopupMenuTool popupMenuTool1;

        /// <summary>
        /// Published only within the owning WorkItem. The argument is the BatchID key of the
        /// clicked item.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/BatchNavigationItemClicked", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs<String>> ItemIsClicked;

        /// <summary>
        /// Published with a BatchID key, or with null when no batch remains to show.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/RefreshBatchDetail", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs<String>> RefreshBatchDetail;



        /// <summary>
        /// Refresh the batch list when config values are changed
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters received in config values changed event</param>
        public void ConfigChanged(Object sender, EventArgs e)
        {
            // An empty id means no batch is selected, so button state is left unchanged.
            if (_presenter.SelectedBatchID != string.Empty)
            {
                _presenter.setSelectedBatchButtonState(LVBatchBrowser.Items.Count, _presenter.SelectedBatchID);
            }
        }

        /// <summary>
        /// Raised when produce batch button is clicked under Optimize, Context Menu
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters required for event</param>
        [CommandHandler("ProduceBatch")]
        public void ProduceBatchClick(object sender, EventArgs e)
        {
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                if (!string.IsNullOrEmpty(_presenter.SelectedBatchID))
                {
                    // Items are keyed by the BatchID string and their Tag holds the Batch object,
                    // both set in PopulateBatchBrowser.
                    _presenter.ProduceBatch((Batch)LVBatchBrowser.Items[_presenter.SelectedBatchID].Tag);

                    RefreshBatchDetailsAfterProduce();
                    Cursor.Current = Cursors.Default;
                }
            }

            catch (Exception ex)
            {
                this._presenter.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Raised when undo batch button is clicked under Optimize, Context Menu
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the argerments required for event</param>
        [CommandHandler("UndoBatch")]
        public void UndoBatchClick(object sender, EventArgs e)
        {
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                if (!string.IsNullOrEmpty(_presenter.SelectedBatchID))
                {
                    // The batch is loaded before the undo so its JobsInBatch can still be
                    // published to the job tree once the undo has run.
                    Batch b = this._presenter.getBatch(Convert.ToInt32(_presenter.SelectedBatchID));

                    _presenter.UndoBatch((Batch)LVBatchBrowser.Items[_presenter.SelectedBatchID].Tag);

                    // Other views rebuild their job tree from this list of jobs. Firing before
                    // RefreshBatchDetailsAfterUndo lets them update before the selection moves.
                    _presenter.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/RefreshJobtreeAfterUndo", new MimeRia.Infrastructure.Interface.Services.EventBrokerArgs(b.JobsInBatch));

                    RefreshBatchDetailsAfterUndo();
                    Cursor.Current = Cursors.Default;
                }
            }
            catch (Exception ex)
            {
                this._presenter.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }


        /// <summary>
        /// Refreshes the batch list and reassigns the selection to the batch 
        /// which was selected before refresh by comparing the batchId of each batch. 
        /// If the selected batch was deleted then the 1st batch in the batchlist gets selected
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters required for event</param>
        [CommandHandler("Refresh")]
        public void Refresh(object sender, EventArgs e)
        {
            BatchCollection batchCollection = this.GetBatches();
            // The list is sorted by the presenter's current sort key so that a refresh keeps the
            // order shown in the sort drop-down.
            batchCollection.SortBy(_presenter.SortType, SortType.Ascending);
            PopulateBatchBrowser(batchCollection);
            string selectionString = this._presenter.SelectedBatchID;
            // With no batches and no selection there is nothing to restore or clear.
            if (batchCollection.Count == 0 && selectionString == string.Empty)
            {
                return;
            }
            bool batchstillpresent = false;
            if (batchCollection.FindBy("BatchID", selectionString).Count > 0)
            {
                batchstillpresent = true;
            }
            // The list became empty while a batch was selected. Buttons are disabled and a null
            // argument tells the detail view to clear itself.
            if (!batchstillpresent && batchCollection.Count <= 0)
            {
                _presenter.setDisabledButtonState();
                this.RefreshBatchDetail(this, null);
                return;
            }

            // An empty selection is left alone after a refresh. A missing selected batch falls
            // back to the first item.
            if (!string.IsNullOrEmpty(selectionString))
            {
                if (batchstillpresent)
                {
                    // Activating, adding to SelectedItems and focusing together restore both the
                    // highlight and keyboard focus on the previous batch.
                    this.LVBatchBrowser.Items[selectionString].Activate();
                    this.LVBatchBrowser.SelectedItems.Add(this.LVBatchBrowser.Items[selectionString]);
                    this.LVBatchBrowser.Select();
                }
                else
                {
                    if (batchCollection.Count > 0)
                    {
                        SetStateOfBatchAfterRefresh(0);
                    }
                }
            }
        }

        #region Constructor
        /// <summary>
        /// Constructor
        /// </summary>
        public BatchNavigationView()
        {
            InitializeComponent();
            InitializeEvents();
        }
        #endregion

        #region Properties
        [CreateNew]
        public BatchNavigationViewPresenter Presenter
        {
            get
            {
                return this._presenter;
            }
            set
            {
                // Assigned by ObjectBuilder through CreateNew. The back-reference lets the
                // presenter drive this view.
                this._presenter = value;
                this._presenter.View = this;
            }
        }
        public UltraListView BatchBrowser
        {
            get
            {
                return this.LVBatchBrowser;
            }
        }
        #endregion

        #region EventSubscriptions
        /// <summary>
        /// Subscribes to the <code>topic://bribeLioEventBroker/BatchCommitted</code> event.
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters required for event</param>
        [EventSubscription("topic://bribeLioEventBroker/BatchCommitted")]
        public void RefreshBatchDetailsAfterCommit(Object sender, EventArgs e)
        {
            BatchCollection batchCollection = GetBatches();
            // The last batch is taken before sorting, so it is the one the store lists last,
            // expected to be the newly committed batch. An empty collection throws here.
            Batch batch = batchCollection[batchCollection.Count - 1];
            // Sorting reorders the collection, so the committed batch is found again by reference
            // through IndexOf after repopulating.
            batchCollection.SortBy(_presenter.SortType, SortType.Ascending);
            PopulateBatchBrowser(batchCollection);
            int i = batchCollection.IndexOf(batch);
            this.SetStateOfBatchAfterRefresh(i);
        }
        #endregion

        #region protected overrides
        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();
            // This subscription is made at load rather than by attribute, so the presenter's work
            // item must already be set when OnLoad runs.
            _presenter.bribeLioWorkItem.EventBrokerService.Subscribe("topic://bribeLioEventBroker/ConfigValuesChanged", new EventBrokerHandler(this.ConfigChanged));
            BindButtonstoPopupItem();

            // Initial load uses the store order without applying SortType. Sorting only happens
            // through the drop-down or a refresh.
            PopulateBatchBrowser(GetBatches());
            this.LVBatchBrowser.ContextMenu = this._presenter.bribeLioWorkItem.ShellService.BuildContextMenu("BatchBrowser");

            // Users not authorised for new batches get the first batch preselected. Authorised
            // users start with nothing active, and the batch-specific context menu entries are
            // disabled.
            if (!_presenter.UserAuthorizedForNewBatch())
            {
                if (this.LVBatchBrowser.Items.Count > 0)
                {
                    this.LVBatchBrowser.Items[0].Activate();
                    _presenter.SelectedBatchID = this.LVBatchBrowser.Items[0].Key;
                    _presenter.setSelectedBatchButtonState(this.LVBatchBrowser.Items.Count, this.LVBatchBrowser.Items[0].Key);
                }
            }
            else
            {
                this.LVBatchBrowser.ResetActiveItem();
                this._presenter.bribeLioWorkItem.ShellService.DisableContextMenus(this.LVBatchBrowser.ContextMenu, "Produce_CM", "Undo_CM", "Rename_CM");
            }
        }
        #endregion

        #region Private methods

        /// <summary>
        /// BatchIndex must lie within Items. Listeners receive RefreshBatchDetail before the item
        /// is activated and before SelectedBatchID changes. The presenter id is updated last.
        /// </summary>
        private void SetStateOfBatchAfterRefresh(int BatchIndex)
        {
            EventArgs<String> args = new EventArgs<String>(this.LVBatchBrowser.Items[BatchIndex].Key);
            this.RefreshBatchDetail(this, args);
            this.LVBatchBrowser.Items[BatchIndex].Activate();
            _presenter.setSelectedBatchButtonState(this.LVBatchBrowser.Items.Count, args.Data);
            _presenter.SelectedBatchID = args.Data;
        }

        /// <summary>
        /// Wires the click and key events of the batch browser
        /// </summary>
        private void InitializeEvents()
        {
            this.LVBatchBrowser.Click += new EventHandler(LVBatchBrowser_Click);
            this.LVBatchBrowser.KeyUp += new KeyEventHandler(LVBatchBrowser_KeyUp);
        }

        /// <summary>
        /// Gets the batch list from database
        /// </summary>
        /// <returns>Collection of all batches</returns>
        private BatchCollection GetBatches()
        {
            return this._presenter.GetBatches();
        }

        /// <summary>
        /// Populates the batch browser with collection of batches passed 
        /// </summary>
        /// <param name="batchCollection">collection of batches</param>
        private void PopulateBatchBrowser(BatchCollection batchCollection)
        {
            // Clearing first keeps item keys unique, since Items.Add with an existing key would
            // fail.
            this.LVBatchBrowser.Items.Clear();
            // The presenter keeps the same collection that is displayed, including its sort order.
            _presenter.BatchCollection = batchCollection;
            foreach (Batch batch in batchCollection)
            {
                // The item key is BatchID.ToString(). SelectedBatchID, the FindBy("BatchID", ...)
                // lookups and Convert.ToInt32 in UndoBatchClick all depend on this same format.
                this.LVBatchBrowser.Items.Add(batch.BatchID.ToString(), batch.BatchName);
                this.LVBatchBrowser.Items[batch.BatchID.ToString()].Tag = batch;
                this.addIconToBatch(batch.BatchID.ToString(), batch.BatchStatus.SelectedItem.Description.ToString());
            }
        }

        private void addIconToBatch(String key, String status)
        {
            int batchIndex = this.LVBatchBrowser.Items.IndexOf(key);
            UltraListViewItem item = (UltraListViewItem)this.LVBatchBrowser.Items.GetItem(batchIndex);
            // The status description doubles as the resource name of its icon. A status with no
            // matching resource gets a null image, so no icon is shown.
            item.Appearance.Image = Resources.ResourceManager.GetObject(status);
        }

        /// <summary>
        /// Raised when keyup event event occurs on batch
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the arguments required for event</param>
        private void LVBatchBrowser_KeyUp(object sender, KeyEventArgs e)
        {
            if (this.LVBatchBrowser.SelectedItems.Count > 0)
            {
                UltraListViewItem li = this.LVBatchBrowser.SelectedItems[0];
                if (li != null)
                {
                    EventArgs<String> eventArg = new EventArgs<String>(this.LVBatchBrowser.SelectedItems[0].Key);
                    _presenter.SelectedBatchID = eventArg.Data;
                    this.ItemIsClicked(sender, eventArg);
                    // The selection is checked again because ItemIsClicked subscribers run before
                    // this and may change the list.
                    if (this.LVBatchBrowser.SelectedItems.Count > 0)
                    {
                        _presenter.setSelectedBatchButtonState(this.LVBatchBrowser.Items.Count, eventArg.Data);
                    }
                }
            }
        }

        /// <summary>
        /// Raised when left clicked on batch
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the argerments required for event</param>
        private void LVBatchBrowser_Click(object sender, EventArgs e)
        {
            // This cast assumes Click is raised by the mouse. The list's Click carries
            // MouseEventArgs.
            MouseEventArgs m = (MouseEventArgs)e;
            // Get the item user have clicked on
            UltraListViewItem ultraListViewItem = LVBatchBrowser.ItemFromPoint(m.X, m.Y);
            // Right clicks are left to the context menu and publish no selection. Clicks on empty
            // space are ignored.
            if (m.Button != MouseButtons.Right && ultraListViewItem != null && LVBatchBrowser.SelectedItems.Count > 0)
            {
                EventArgs<String> eventArg = new EventArgs<String>(this.LVBatchBrowser.SelectedItems[0].Key);
                _presenter.SelectedBatchID = eventArg.Data;
                this.ItemIsClicked(sender, eventArg);
                // The selection is checked again because ItemIsClicked subscribers run before this
                // and may change the list.
                if (this.LVBatchBrowser.SelectedItems.Count > 0)
                {
                    _presenter.setSelectedBatchButtonState(this.LVBatchBrowser.Items.Count, eventArg.Data);
                }
            }
        }

        /// <summary>
        /// Raised when sort By Batch Date button is clicked
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters required for event</param>
        private void buttonCreationDate_ToolClick(Object sender, ToolClickEventArgs e)
        {
            ButtonTool buttonTool = e.Tool as ButtonTool;
            // The sort key is passed directly because SortType is only updated afterwards. Later
            // refreshes read SortType from the presenter.
            RefreshBatchBrowserAfterSorting("CreationDate");
            DropDownFilter.Text = "Sort: " + buttonTool.SharedProps.Caption;
            // This string must match the sort key names accepted by BatchCollection.SortBy.
            _presenter.SortType = "CreationDate";
        }

        /// <summary>
        /// Raised when sortBy Batch button is clicked
        /// </summary>
        /// <param name="sender">The object instance where the call is invoked</param>
        /// <param name="e">This is for the parameters required for event</param>
        private void buttonBatchName_ToolClick(Object sender, ToolClickEventArgs e)
        {
            ButtonTool buttonTool = e.Tool as ButtonTool;
            RefreshBatchBrowserAfterSorting("BatchName");
            DropDownFilter.Text = "Sort: " + buttonTool.SharedProps.Caption;
            _presenter.SortType = "BatchName";
        }

        /// <summary>
        /// Re-sorts the batches and reactivates the batch that was selected
        /// </summary>
        /// <param name="SortBy">The key on which the batches need to be sorted</param>
        private void RefreshBatchBrowserAfterSorting(String SortBy)
        {
            string jobid = _presenter.SelectedBatchID;
            BatchCollection batchCollection = this.GetBatches();

            // With no batches stored, the list is left as it is.
            if (batchCollection.Count == 0)
            {
                return;
            }
            // The list is re-sorted only when it already shows items.
            if (LVBatchBrowser.Items.Count > 0)
            {
                batchCollection.SortBy(SortBy, SortType.Ascending);
                this.PopulateBatchBrowser(batchCollection);

            }

            if (!string.IsNullOrEmpty(jobid))
            {
                // The previous selection is reactivated only if that batch still exists after
                // reloading.
                if (batchCollection.FindBy("BatchID", jobid).Count > 0)
                {
                    this.LVBatchBrowser.Items[jobid].Activate();
                }
            }
        }
        /// <summary>
        /// Refresh the batches after a batch is produced and selects the first batch
        /// </summary>
        private void RefreshBatchDetailsAfterProduce()
        {
            this.PopulateBatchBrowser(GetBatches());
            EventArgs<String> eventArg = null;
            // A null argument tells the detail view that no batch remains to show.
            if (this.LVBatchBrowser.Items.Count == 0)
            {
                this.RefreshBatchDetail(this, eventArg);
                return;
            }
            // After produce, the first batch in store order is selected.
            this.SetStateOfBatchAfterRefresh(0);
        }
        /// <summary>
        /// Refresh the batches after a batch is undone and selects the last batch
        /// </summary>
        private void RefreshBatchDetailsAfterUndo()
        {
            this.PopulateBatchBrowser(GetBatches());

            EventArgs<String> eventArg = null;
            if (this.LVBatchBrowser.Items.Count == 0)
            {
                this.RefreshBatchDetail(this, eventArg);
                return;
            }
            // After undo, the last item is selected. For example, with 5 items index 4 is chosen.
            this.SetStateOfBatchAfterRefresh(this.LVBatchBrowser.Items.Count - 1);
        }


        /// <summary>
        /// Bind ToolBase button (Batch by date, Batch By name) on to popupItem
        /// </summary>
        private void BindButtonstoPopupItem()
        {
            this.buttonCreationDate = new ButtonTool("buttonCreationDate");
            this.buttonBatchName = new ButtonTool("buttonBatchName");
            // "popupMenuTool1" must equal DropDownFilter.PopupItemKey in the designer, or the sort
            // drop-down shows no menu.
            this.popupMenuTool1 = new PopupMenuTool("popupMenuTool1");

            // Class that stores shared properties for ButtonTool buttonCreationDate.
            // 
            this.buttonCreationDate.SharedProps.Caption = "Batch Date";
            this.buttonCreationDate.SharedProps.Tag = "Date";
            this.buttonBatchName.SharedProps.Caption = "Batch Name";
            this.buttonBatchName.SharedProps.Tag = "Name";
            // Class that stores instance properties for PopupMenuTool 
            // popupMenuTool1.
            // 
            this.popupMenuTool1.InstanceProps.Caption = "popupMenuTool1";
            // Class that stores shared properties for PopupMenuTool 
            // popupMenuTool1.
            // 
            this.popupMenuTool1.SharedProps.Caption = "popupMenuTool1";

            // Do the button binding
            popupMenuTool1.Tools.AddRange(new ToolBase[] { this.buttonCreationDate, this.buttonBatchName });
            // The tools must be registered with ultraToolbarsManager1 because it is the
            // PopupItemProvider of DropDownFilter.
            ultraToolbarsManager1.Tools.AddRange(new ToolBase[] { this.buttonCreationDate, this.buttonBatchName, this.popupMenuTool1 });
            // Handlers are attached after registration. Both sort buttons go through
            // RefreshBatchBrowserAfterSorting.
            this.buttonCreationDate.ToolClick += new ToolClickEventHandler(buttonCreationDate_ToolClick);
            this.buttonBatchName.ToolClick += new ToolClickEventHandler(buttonBatchName_ToolClick);
        }



        /// <summary>
        /// Disposes the presenter and the components used in this user control
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this._presenter != null)
                {
                    // The view owns the presenter it was given and disposes it with itself.
                    this._presenter.Dispose();
                }
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #endregion

    }
}
