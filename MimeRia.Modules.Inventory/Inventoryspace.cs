using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.Inventory.Services;
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using ColumnStyle = Infragistics.Win.UltraWinGrid.ColumnStyle;

namespace MimeRia.Modules.Inventory
{
    [SmartPart]
    public partial class Inventoryspace : bribeLioUserControlBase, IInventoryspace
    {
        
        private const string vListName = "LoactionList";
        private ArrayList toolBarButtons = new ArrayList();
        private bool EventHandelersSet = false;
        int onProductID;
        bool refreshGrid = false;
        private InventoryspacePresenter _presenter;
        private Form _closingForm;

        /// <summary>
        /// default constructor
        /// </summary>
        public Inventoryspace()
        {
            InitializeComponent();
        }

        [CreateNew]
        public InventoryspacePresenter Presenter
        {
            set
            {
                this._presenter = value;
                this._presenter.View = this;
            }
        }

        #region Command Handlers

        //When the RefreshGrid topic is raised,
        // this method handles it by changing the caption, refreshing the grid data,
        //setting and altering the grid summaries and columns, and enabling or disabling buttons according to whether the product
        //is a TJ product
        [EventSubscription("topic://bribeLioEventBroker/RefreshGrid")]
        public void RefreshGrid(object sender, EventArgs e)
        {
            
            // Without a current product key, only the header text changes and all add, edit and
            // delete commands are disabled.
            string productKey = _presenter.InventoryWorkItem.CurrentProductKey;
            this.Header.Text = "Inventory";
            _presenter.RefreshGrid();
            // The grid is rebound to the presenter's table after it refreshes. This triggers
            // InitializeLayout and InitializeRow, which recompute the derived columns.
            this.InventoryDetailGrid.DataSource = _presenter.GridTable;
            if (productKey != null && productKey != "")
            {
                this.Header.Text = _presenter.InventoryWorkItem.CurrentProductText;
                // TJ products are tracked by length: the Length column and group-by footer totals
                // are shown and Description is hidden. Other products show Description and hide
                // both Length and the summaries.
                if (_presenter.currentIsTJProduct())
                {
                    this.SetEnableDisableButtonsForTJProducts(this.InventoryDetailGrid.Rows.Count);
                    foreach (SummarySettings setting in this.InventoryDetailGrid.DisplayLayout.Bands[0].Summaries)
                    {
                        setting.SummaryDisplayArea = SummaryDisplayAreas.GroupByRowsFooter;
                    }
                    this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Description.Name].Hidden = true;
                    this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].Hidden = false;
                    return;
                }
                foreach (SummarySettings settings2 in this.InventoryDetailGrid.DisplayLayout.Bands[0].Summaries)
                {
                    settings2.SummaryDisplayArea = SummaryDisplayAreas.None;
                }
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Description.Name].Hidden = false;
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].Hidden = true;
                SetEnableDisableButtonsForNonTJProducts(this.InventoryDetailGrid.Rows.Count);
                return;
            }
            if (!string.IsNullOrEmpty(_presenter.InventoryWorkItem.CurrentProductText))
            {
                this.Header.Text = _presenter.InventoryWorkItem.CurrentProductText;
            }
            _presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "AddLength", "EditSubMenu", "DeleteInventoryMenu" });
           _presenter.bribeLioWorkItem.ShellService.DisableToolbarItems(new string[] { "Add", "EditToolBar", "Delete" });
        }
        private void setActiveRow()
        {
            // An ID of 0 means no row has been remembered yet, so nothing is selected.
            if (this.onProductID != 0)
            {
                foreach (UltraGridRow row in this.InventoryDetailGrid.Rows)
                {
                    // Rows are matched by item ID because row objects are replaced each time the
                    // grid is rebound.
                    if (Convert.ToInt32(row.Cells[ProductDetailColumnNames.ProductItemID.Name].Value) == this.onProductID)
                    {
                        row.Selected = true;
                        this.InventoryDetailGrid.ActiveRow = row;
                        // Edit mode is exited before navigating so the reselected row is not left
                        // in an editing state after a refresh.
                        this.InventoryDetailGrid.PerformAction(UltraGridAction.ExitEditMode);
                        this.InventoryDetailGrid.PerformAction(UltraGridAction.FirstCellInRow);
                        this.InventoryDetailGrid.PerformAction(UltraGridAction.NextCellByTab);
                        // A row whose available, allocated and in-stock counts are all below 1
                        // changes only the Delete button and menu. Any other row gets the full TJ
                        // button set.
                        if (((Convert.ToInt32(row.Cells[ProductDetailColumnNames.Available.Name].Value) < 1) && (Convert.ToInt32(row.Cells[ProductDetailColumnNames.Allocated.Name].Value) < 1)) && (Convert.ToInt32(row.Cells[ProductDetailColumnNames.InStock.Description].Value) < 1))
                        {
                            this.toolBarButtons.Clear();
                            this.toolBarButtons.Add("Delete");
                            this._presenter.DisbleEnableToolbarItems(this.toolBarButtons, false);
                            this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "DeleteInventoryMenu" });
                        }
                        else
                        {
                            this.SetEnableDisableButtonsForTJProducts(this.InventoryDetailGrid.Rows.Count);
                        }
                        return;
                    }
                }
            }
        }
        /// <summary>
        /// With no rows, only adding stays available, since there is nothing to edit or delete.
        /// </summary>
        private void SetEnableDisableButtonsForTJProducts(int rowCount)
        {
            this.toolBarButtons.Clear();
            if (rowCount > 0)
            {
                this.toolBarButtons.Add("Add");
                this.toolBarButtons.Add("EditToolBar");
                this.toolBarButtons.Add("Delete");
                this._presenter.DisbleEnableToolbarItems(this.toolBarButtons, true);
                this._presenter.bribeLioWorkItem.ShellService.EnableMenusItems(new string[] { "AddLength", "EditSubMenu", "DeleteInventoryMenu" });
            }
            else
            {
                this.toolBarButtons.Add("EditToolBar");
                this.toolBarButtons.Add("Delete");
                this._presenter.DisbleEnableToolbarItems(this.toolBarButtons, false);
                this._presenter.bribeLioWorkItem.ShellService.EnableToolbarItems(new string[] { "Add" });
                this._presenter.bribeLioWorkItem.ShellService.EnableMenusItems(new string[] { "AddLength" });
                this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "EditSubMenu", "DeleteInventoryMenu" });
            }
        }
        /// <summary>
        /// For non-TJ products, Add and Delete stay disabled whether or not there are rows. Only
        /// editing is offered when rows exist.
        /// </summary>
        private void SetEnableDisableButtonsForNonTJProducts(int rowCount)
        {
            this.toolBarButtons.Clear();
            if (rowCount > 0)
            {
                this._presenter.bribeLioWorkItem.ShellService.EnableToolbarItems(new string[] { "EditToolBar" });
                this._presenter.bribeLioWorkItem.ShellService.DisableToolbarItems(new string[] { "Add", "Delete" });
                this._presenter.bribeLioWorkItem.ShellService.EnableMenusItems(new string[] { "EditSubMenu" });
                this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "AddLength", "DeleteInventoryMenu" });
            }
            else
            {
                this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "AddLength", "EditSubMenu", "DeleteInventoryMenu" });
                this._presenter.bribeLioWorkItem.ShellService.DisableToolbarItems(new string[] { "Add", "EditToolBar", "Delete" });
            }
        }
        #endregion

        #region Product Detail

        //when user selects deletes in the toolbar or Inventory Menu
        //this method is called and passes an inventory object to the presenter.
        [CommandHandler("Delete")]
        public void DeleteProductItem(object sender, EventArgs e)
        {
            // Deleting is allowed only from the Inventory Manager group and only for TJ products.
            // In any other case the command does nothing.
            if ((this._presenter.InventoryWorkItem.ShellService.ActiveGroupText == "Inventory Manager") && _presenter.currentIsTJProduct())
            {
                if (this.InventoryDetailGrid.Rows.Count > 0 && this.InventoryDetailGrid.ActiveRow != null)
                {
                    string message = (this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.Length.Name].Text + " at location '") + this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.Location.Name].Text + "'";
                    // The active row is checked again after the confirmation dialog, because the
                    // dialog can change the focus.
                    if (this.shouldDelete(message) && (this.InventoryDetailGrid.ActiveRow != null))
                    {
                        DataRowView listObject = (DataRowView)this.InventoryDetailGrid.ActiveRow.ListObject;
                        InventoryProduct invtoDelete = new InventoryProduct();
                        int productid = Convert.ToInt32(listObject[ProductDetailColumnNames.ProductItemID.Name]);
                        invtoDelete.ProductItemID = productid;
                        invtoDelete.ProductID = (string)listObject[ProductDetailColumnNames.ProductID.Name];
                        // The row's version number goes with the delete so the presenter can
                        // detect a change made since the row was loaded.
                        invtoDelete.version = (int)listObject[ProductDetailColumnNames.VersionNumber.Name];
                        _presenter.DeleteProductItem(invtoDelete);
                    }
                }
            }
        }

        //when user selects edit in the toolbar or inventory menu
        //edits the grid according to the grid policy
        [CommandHandler("Edit")]
        public void EditInvenoty(object sender, EventArgs e)
        {
            // Editing from the command is limited to the Inventory Manager group. Double-click
            // instead checks authorisation of EditToolBar.
            if (this._presenter.InventoryWorkItem.ShellService.ActiveGroupText == "Inventory Manager")
            {
                this.setRowToEdit();
            }
        }

        //event for when a row has initzialized
        //sets the Available, Feet Lenth In Stock, Feet Lenth Allocated and Feet Length Availiable
        //after coversing the lenght to feet
        protected void InventoryDetailGrid_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Available is recomputed on every row initialisation as In Stock minus Allocated.
            // Example: 12 in stock and 5 allocated gives 7. It can go negative when more is
            // allocated than held.
            e.Row.Cells[ProductDetailColumnNames.Available.Name].Value = Convert.ToInt64(e.Row.Cells[ProductDetailColumnNames.InStock.Description].Value) - Convert.ToInt64(e.Row.Cells[ProductDetailColumnNames.Allocated.Name].Value);
            if (this._presenter.currentIsTJProduct())
            {
                // Feet totals are derived only for TJ products, whose lengths are held in
                // millimetres. Example: a 3048 mm length converts to about 10 ft, so 7 pieces in
                // stock gives 70; the result is truncated to a whole number by the Int64
                // conversion.
                e.Row.Cells[ProductDetailColumnNames.FeetLengthInStock.Name].Value = Convert.ToInt64((double)(UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.DecimalLength.Name].Value), UOM.millimeter.Name, UOM.feet.Name) * Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.InStock.Description].Value)));
                e.Row.Cells[ProductDetailColumnNames.FeetLengthAllocated.Name].Value = Convert.ToInt64((double)(UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.DecimalLength.Name].Value), UOM.millimeter.Name, UOM.feet.Name) * Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.Allocated.Name].Value)));
                e.Row.Cells[ProductDetailColumnNames.FeetLengthAvailable.Name].Value = Convert.ToInt64((double)(UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.DecimalLength.Name].Value), UOM.millimeter.Name, UOM.feet.Name) * Convert.ToDouble(e.Row.Cells[ProductDetailColumnNames.Available.Name].Value)));
            }
            else
            {
                // Non-TJ products have no length, so their feet columns are zeroed and their
                // linear-foot summaries add up to 0.
                e.Row.Cells[ProductDetailColumnNames.FeetLengthInStock.Name].Value = 0;
                e.Row.Cells[ProductDetailColumnNames.FeetLengthAllocated.Name].Value = 0;
                e.Row.Cells[ProductDetailColumnNames.FeetLengthAvailable.Name].Value = 0;
            }
        }

        //event for when key is down on the dtail prid.
        //this method does the following:
        //1. ff the key pressed is the escape key the grid must return to no edit mode and the presenter must release the resources held
        //2. If the key pressed is the enter key and the grid has data chaged, this method saves the data changes,setting the grid to no edit mode,
        //and the presenter must release the resources held
        //3. If the key pressed is the left key the method must peform the actions to move the parralel edit mode left
        //4. If the key pressed is the right key the method must peform the actions to move the parralel edit mode right
        protected void InventoryDetailGrid_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape)
            {
                if (this.InventoryDetailGrid.ActiveCell != null)
                {
                    // The cell's pending value is dropped before leaving edit mode, so the later
                    // update pass finds no change to save.
                    this.InventoryDetailGrid.ActiveCell.CancelUpdate();
                }
                this.setGridToNoEdit();
                e.Handled = true;
            }
            else if (e.KeyCode == Keys.Return)
            {
                // The save must run before setGridToNoEdit, which reads refreshGrid to decide
                // whether to reload.
                this.updateGrid();
                this.setGridToNoEdit();
                e.Handled = true;
            }
            else if (e.KeyCode == Keys.Left)
            {
                if (this.InventoryDetailGrid.ActiveCell != null)
                {
                    // Edit mode is left before moving and entered again afterwards, so the value
                    // being typed is committed and the caret stays inside an editing cell.
                    this.InventoryDetailGrid.PerformAction(UltraGridAction.ExitEditMode);
                    // Length and Description are the leftmost columns, so pressing Left on either
                    // of them wraps to the last cell in the row.
                    if ((this.InventoryDetailGrid.ActiveCell == this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.Length.Name]) || (this.InventoryDetailGrid.ActiveCell == this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.Description.Name]))
                    {
                        this.InventoryDetailGrid.PerformAction(UltraGridAction.LastCellInRow);
                    }
                    else
                    {
                        this.InventoryDetailGrid.PerformAction(UltraGridAction.PrevCell);
                    }
                    this.InventoryDetailGrid.PerformAction(UltraGridAction.EnterEditMode);
                    e.Handled = true;
                }
            }
            else if (e.KeyCode == Keys.Right && (this.InventoryDetailGrid.ActiveCell != null))
            {
                this.InventoryDetailGrid.PerformAction(UltraGridAction.ExitEditMode);
                // Location is the rightmost editable column, so pressing Right there wraps to the
                // first cell.
                if (this.InventoryDetailGrid.ActiveCell == this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.Location.Name])
                {
                    this.InventoryDetailGrid.PerformAction(UltraGridAction.FirstCellInRow);
                }
                else
                {
                    this.InventoryDetailGrid.PerformAction(UltraGridAction.NextCell);
                }
                this.InventoryDetailGrid.PerformAction(UltraGridAction.EnterEditMode);
                e.Handled = true;
            }
        }

        //event for before cell updateswitches on the column key to determine if the cell is being update is valid for updated
        //if the cell is not valid it is canceled
        protected void InventoryDetailGrid_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
        {
            // Hidden columns and the computed Available column can never be updated by the user.
            // Updates are also refused when no cell is active.
            if (this.NotValidCell(e.Cell))
            {
                e.Cell.CancelUpdate();
            }
        }

        //validate the new cell data when a cell is exited
        protected void InventoryDetailGrid_CellChange(object sender, CellEventArgs e)
        {
            string key = (string)this.InventoryDetailGrid.ActiveCell.Column.Key;
            // Location is chosen from a drop-down list of fixed values, so it skips the null
            // validation that other edited cells go through.
            if (key != ProductDetailColumnNames.Location.Name)
            {
                if (!string.IsNullOrEmpty(this.InventoryDetailGrid.ActiveCell.Value.ToString()) || !string.IsNullOrEmpty(this.InventoryDetailGrid.ActiveCell.Text.ToString()))
                {
                    if (!this._presenter.ValidationService.Validate(this.InventoryDetailGrid.ActiveCell.Text, ValidationType.Null, (string)this.InventoryDetailGrid.ActiveCell.Column.Key))
                    {
                        this.InventoryDetailGrid.ActiveCell.CancelUpdate();
                    }
                }
            }
        }

        //whenever a row is activated the grid is set to no edit
        protected void InventoryDetailGrid_AfterRowActivate(object sender, EventArgs e)
        {
            this.setGridToNoEdit();
        }

        //when the grid is leaved (no longer the events are there the grid is updated
        // and the grid is set to no edit
        protected void InventoryDetailGrid_Leave(object sender, EventArgs e)
        {
            this.updateGrid();
            this.setGridToNoEdit();
        }


        //when the grid is double okned go into edit mode
        protected void InventoryDetailGrid_DoubleClick(object sender, EventArgs e)
        {
            if (this._presenter.bribeLioWorkItem.AuthZService.IsOperationAuthorized("EditToolBar"))
            {
                this.setRowToEdit();
            }
        }

        //when the grid is initzilized from events set the appropriate events
        //and  within the grid within the grid
        //set the inital values for
        //drop down location list from presenter
        //availivle colmn to int
        //sets the column to compares the componet factories
        //checks to see if it needs to update teh filter image and clears the list
        protected void InventoryDetailGrid_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // A non-empty location selection shows the active filter image. A ClearAll state of
            // "true" then resets the image, and this reset overrides the active one.
            if (_presenter.NewWorkItemInventory.Locations.Count > 0)
            {
                this.InventoryDetailGrid.DisplayLayout.FilterDropDownButtonImage = this.InventoryDetailGrid.DisplayLayout.FilterDropDownButtonImageActive;
            }
            if (_presenter.NewWorkItemInventory.State["ClearAll"] != null && _presenter.NewWorkItemInventory.State["ClearAll"].Equals("true"))
            {
                this.InventoryDetailGrid.DisplayLayout.ResetFilterDropDownButtonImage();
            }

            string sortByLength = _presenter.ConfigService.GetConfigValue(Configs.SortbyLength.Name).NewValue;
            // Any previous sort is cleared, so only the configured Length direction applies. A
            // value other than Ascending or Descending leaves the grid unsorted.
            this.InventoryDetailGrid.Rows.Band.SortedColumns.Clear();
            switch (sortByLength)
            {
                case "Ascending":
                    this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].SortIndicator = SortIndicator.Ascending;
                    break;
                case "Descending":
                    this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].SortIndicator = SortIndicator.Descending;
                    break;
                default:
                    break;
            }

            // Length is sorted with a dedicated comparer instead of the grid's default ordering of
            // cell values.
            this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].SortComparer = new LengthColumnComparer();
            // Available is typed as Int32 so sorting and summing treat it as a number.
            this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Available.Name].DataType = typeof(System.Int32);
            this._presenter.SetWorkItem();
            this.setLocationDropDown();
            if (this.InventoryDetailGrid.Rows.Band.Columns.Exists(ProductDetailColumnNames.Description.Name))
            {
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Description.Name].CellActivation = Activation.Disabled;
            }
            if (this.InventoryDetailGrid.Rows.Band.Columns.Exists(ProductDetailColumnNames.Length.Name))
            {
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Length.Name].CellActivation = Activation.Disabled;
            }
        }

        //this method tells the presenter to display the choose locations
        protected void InventoryDetailGrid_BeforeRowFilterDropDown(object sender, BeforeRowFilterDropDownEventArgs e)
        {
            // The grid's own filter list is cancelled, and the presenter's location chooser is
            // shown instead.
            e.Cancel = true;
            this._presenter.ShowChooseLocations();
        }

        //When the view loads, notify the presenter and set the events
        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();
            this.setEventsHandlers();
        }
        protected void setEventsHandlers()
        {
            // The guard keeps handlers from being added twice if OnLoad runs again, since
            // duplicate handlers would save and release twice.
            if (!EventHandelersSet)
            {
                EventHandelersSet = true;
                this.InventoryDetailGrid.BeforeRowDeactivate += new CancelEventHandler(this.InventoryDetailGrid_BeforeRowDeactivate);
                this.InventoryDetailGrid.DoubleClick += new EventHandler(this.InventoryDetailGrid_DoubleClick);
                this.InventoryDetailGrid.Leave += new EventHandler(this.InventoryDetailGrid_Leave);
                this.InventoryDetailGrid.CellChange += new CellEventHandler(this.InventoryDetailGrid_CellChange);
                this.InventoryDetailGrid.BeforeCellUpdate += new BeforeCellUpdateEventHandler(this.InventoryDetailGrid_BeforeCellUpdate);
                this.InventoryDetailGrid.KeyDown += new KeyEventHandler(this.InventoryDetailGrid_KeyDown);
                this.InventoryDetailGrid.InitializeRow += new InitializeRowEventHandler(this.InventoryDetailGrid_InitializeRow);
                this.InventoryDetailGrid.BeforeRowFilterDropDown += new BeforeRowFilterDropDownEventHandler(this.InventoryDetailGrid_BeforeRowFilterDropDown);
                this.InventoryDetailGrid.InitializeLayout += new InitializeLayoutEventHandler(this.InventoryDetailGrid_InitializeLayout);
                // ParentForm must already exist when OnLoad runs. Closing the form leaves edit
                // mode so the lock is released.
                this._closingForm = this.ParentForm;
                this._closingForm.Closing += new CancelEventHandler(this.ParentForm_Closing);
                this.InventoryDetailGrid.AfterRowActivate += new EventHandler(this.InventoryDetailGrid_AfterRowActivate);
            }
        }

        private void ParentForm_Closing(object sender, CancelEventArgs e)
        {
            this.setGridToNoEdit();
        }
        #endregion

        #region helper methods

        // this methods asks the presenter whether to delete
        protected bool shouldDelete(string message)
        {
            return _presenter.ShouldDelete(message);
        }

        //this methods returns whether a cell is not valid for update (editting), by checking whether there is no active cell, the cell is hidden or the
        //cell is the avilable call. returns true if it is not valid.
        private bool NotValidCell(UltraGridCell cell)
        {
            if (this.InventoryDetailGrid.ActiveCell == null)
            {
                return true;
            }
            bool val = false;
            if (cell.Column.Hidden || cell.Column.Key == ProductDetailColumnNames.Available.Name)
            {
                val = true;
            }
            return val;
        }

        //If the grid once set to edit mode needs to go into no edit mode
        //this method and does the following:This method sets the state of grid to no editting
        //this method does the follwoing steps:
        //1. If the active row is not null -> get the cureent product id from cell
        //2. if refresh the dirty flag that the data was chaged is true refreshGrid the row
        //3. tells the presenter to release resource
        //4. if gridtable count is more than 0 sets the cells non editting state
        //5. sets the active row
        protected void setGridToNoEdit()
        {
            if (this.InventoryDetailGrid.ActiveRow != null)
            {
                // The active row's item ID is remembered before any refresh so that setActiveRow
                // can find and reselect the same row once the grid is rebound.
                this.onProductID = Convert.ToInt32(this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.ProductItemID.Name].Value);
            }
            // The flag is cleared before raising the event because RefreshGrid rebinds the grid,
            // and rebinding can bring control back here.
            if (this.refreshGrid)
            {
                this.refreshGrid = false;
                this._presenter.RaiseRefeshGridEvent();
            }
            // The record lock taken in setRowToEdit is released on every exit from editing:
            // Escape, Enter, row activation, leaving the grid and closing the form.
            this._presenter.ReleaseResource();
            // Column activation can only be changed while the band has rows. These three columns
            // go back to read-only after every edit.
            if (this.InventoryDetailGrid.Rows.Count > 0)
            {
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Allocated.Name].CellActivation = Activation.Disabled;
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.InStock.Description].CellActivation = Activation.Disabled;
                this.InventoryDetailGrid.Rows.Band.Columns[ProductDetailColumnNames.Location.Name].CellActivation = Activation.Disabled;
            }
            this.setActiveRow();
        }

        //beofre the row deactives tells the presenter to update the grid table
        protected void InventoryDetailGrid_BeforeRowDeactivate(object sender, CancelEventArgs e)
        {
            this.updateGrid();
        }

        //this method upes the inventory based on whether the row has chaned data
        protected void updateGrid()
        {
            // Only the first changed row is saved on each call. Because setting refreshGrid to
            // true leads to a reload, at most one row can be saved per edit session.
            foreach (UltraGridRow row in this.InventoryDetailGrid.Rows)
            {
                if (row.DataChanged)
                {
                    this.updateInventory(row);
                    // The reload is postponed until setGridToNoEdit, after the update has been
                    // sent.
                    this.refreshGrid = true;
                    return;
                }
            }
        }

        //gets the inventory product from the row
        //tells the presenter to update products
        protected void updateInventory(UltraGridRow row)
        {
            InventoryProduct product = this.getProductFromRow(row);
            this._presenter.UpdateProducts(product);
        }

        //this method gets the inventory product from a given row by setting the product key,  in stock,  const,
        //location and version,  which is used to update the product
        protected InventoryProduct getProductFromRow(UltraGridRow row)
        {
            InventoryProduct product = new InventoryProduct();
            product.ProductID = row.Cells[ProductDetailColumnNames.ProductID.Name].Text;
            // These int.Parse calls throw if a cell's text is empty or not a whole number.
            product.ProductItemID = int.Parse(row.Cells[ProductDetailColumnNames.ProductItemID.Name].Text);
            // Any negative item ID is normalised to -1, the value setRowToEdit uses to recognise
            // rows that have no lock.
            if (product.ProductItemID < 0)
            {
                product.ProductItemID = -1;
            }
            product.ProductDescription = row.Cells[ProductDetailColumnNames.Description.Name].Text;
            product.InStock = int.Parse(row.Cells[ProductDetailColumnNames.InStock.Description].Text);
            product.Allocated = int.Parse(row.Cells[ProductDetailColumnNames.Allocated.Name].Text);
            product.DecimalLength = _presenter.ConvertStringToDecimal(row.Cells[ProductDetailColumnNames.Length.Name].Value.ToString());
            product.Location = row.Cells[ProductDetailColumnNames.Location.Name].Text;
            product.version = int.Parse(row.Cells[ProductDetailColumnNames.VersionNumber.Name].Text);
            return product;
        }

        //this methods sets the location drop down list for when the grid goes into adit mode
        protected void setLocationDropDown()
        {
            // All value lists are cleared first so that repeated calls do not add a second list
            // under the same key.
            this.InventoryDetailGrid.DisplayLayout.ValueLists.Clear();
            Infragistics.Win.ValueList list = this.InventoryDetailGrid.DisplayLayout.ValueLists.Add("LoactionList");
            foreach(string whse in _presenter.InventoryService.GetLocations())
            {
                list.ValueListItems.Add(whse);
            }
            this.InventoryDetailGrid.DisplayLayout.Bands[0].Columns[ProductDetailColumnNames.Location.Name].Style = ColumnStyle.DropDownList;
            this.InventoryDetailGrid.DisplayLayout.Bands[0].Columns[ProductDetailColumnNames.Location.Name].ValueList = this.InventoryDetailGrid.DisplayLayout.ValueLists["LoactionList"];
        }

        //if the active row is not null and the product being edited is a new one then allow the cell to be entered,  otherwise ask the presnter
        //if the product can be edited (it can if it is not locked) and sets the row to edit
        protected void setRowToEdit()
        {
            if (this.InventoryDetailGrid.ActiveRow != null)
            {
                // Items with ID -1 are treated as new rows. They are made editable without taking
                // a lock, and the grid is not put into edit mode.
                if ((int)this.InventoryDetailGrid.ActiveRow.Cells[ProductDetailColumnNames.ProductItemID.Name].Value != -1)
                {
                    // An existing row is made editable only after the presenter grants the lock.
                    // On failure the grid stays read-only and the user sees a message.
                    OptifabLock acquireLock = this._presenter.HoldResource(this.getProductFromRow(this.InventoryDetailGrid.ActiveRow));
                    if (!acquireLock.Success)
                    {
                        acquireLock.Message = "The inventory could not be editted because it is in use by another user.";
                        this._presenter.ShowMessage(acquireLock.Message, DisplayOption.Message);
                        return;
                    }
                    // The location list is rebuilt before editing so the drop-down shows the
                    // locations the service returns at that moment.
                    this.setLocationDropDown();
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.Allocated.Name].CellActivation = Activation.AllowEdit;
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.InStock.Description].CellActivation = Activation.AllowEdit;
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.Location.Name].CellActivation = Activation.AllowEdit;
                    this.InventoryDetailGrid.PerformAction(UltraGridAction.EnterEditMode);
                }
                else
                {
                    this.setLocationDropDown();
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.Allocated.Name].CellActivation = Activation.AllowEdit;
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.InStock.Description].CellActivation = Activation.AllowEdit;
                    this.InventoryDetailGrid.ActiveRow.Band.Columns[ProductDetailColumnNames.Location.Name].CellActivation = Activation.AllowEdit;
                }
            }
        }
        #endregion

        /// <summary>
        /// clean code
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            // The presenter is owned by this view, which was injected through CreateNew, and it is
            // disposed with the view.
            if (disposing)
            {
                if (this._closingForm != null)
                {
                    this._closingForm.Closing -= new CancelEventHandler(this.ParentForm_Closing);
                    this._closingForm = null;
                }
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
    }
}
