/*
 * Drives the dialog for editing a job's material list. It has a product dropdown, a grid of items
 * (plot label, quantity and length) for the chosen product, a grid of operations on the selected
 * items, and tabs for adding job trims, labels, intersection marks, holes, bevel cuts and angle
 * cuts. The view holds little data of its own: it reads input controls, asks the presenter to
 * validate, asks it to add or update, then rebinds a grid. Picking a product runs RefreshMLIGrid,
 * picking items runs populateOperationsListforGrid, and toolbar buttons open named modal dialogs
 * before refreshing. State is shared through the presenter's DesignWorkItem (CurrentProductID,
 * SelectedPlotLabels, ProductPSJData, SelectedProdDesc, MaterialListHasChanged), and the presenter
 * must be injected before OnLoad runs.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using System.Drawing;

using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;


namespace MimeRia.Modules.Design
{
    [SmartPart]
    public partial class EditMaterialListView : bribeLioViewBase, IEditMaterialListView
    {
        #region Constructor / Member Variables

        /// <summary>Default constructor</summary>
        public EditMaterialListView()
        {
            // Builds every control and wires the event handlers defined below; the presenter is
            // not yet assigned here, so nothing reached from this call may use _presenter.
            InitializeComponent();
        }

        /// <summary>
        /// This property is used to signal to the OK/Cancel close method that they
        /// are closing because of the OK button.
        /// </summary>
        private Boolean canFlag;

        /// <summary>
        /// Link to the actual Presenter for this View
        /// </summary>
        private EditMaterialListViewPresenter _presenter;

        #endregion

        #region Properties

        /// <summary>
        /// property to set the local refernece to the presenter.
        /// </summary>
        [CreateNew]
        public EditMaterialListViewPresenter Presenter
        {
            // Write-only. The [CreateNew] attribute lets ObjectBuilder create a fresh presenter
            // and hand it in when the view is built.
            set
            {
                _presenter = value;
                // Gives the presenter its back-link to this view; this must happen before OnLoad,
                // whose first step calls the presenter.
                _presenter.View = this;
            }
        }
        #endregion

        #region bribeLioViewBase Meth'ds
        /// <summary>
        /// This method through all the necessary code when the form is shown.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnLoad(EventArgs e)
        {
            // Fire the load event and passing control on to the presenter.
            _presenter.OnViewReady();

            // Empties the product dropdown so it is rebuilt only from the presenter's current
            // product table.
            CboProducts.Clear();

            //Setting the flag MaterialListHasChanged flag to false while in [Edit Material List] view
            _presenter.DesignWorkItem.ClearMLChangedFlag();
            // Binds the products and selects index 0 when a table comes back; a null table leaves
            // the dropdown empty, which the count checks below handle.
            PopulateProductInDropDown(_presenter.GetProducts());

            // Selects the first product only when at least one exists, so an empty list never gets
            // an index assigned.
            if (CboProducts.Items.Count > 0)
                CboProducts.SelectedIndex = 0 ;
            // The window title shows the job name, or is blank when the work item has no job.
            Text = _presenter.DesignWorkItem.Job != null ? _presenter.DesignWorkItem.Job.JobName : string.Empty;
            // With no products, the items grid is still bound so its layout has a table behind it.
            if (CboProducts.Items.Count == 0)
            {
                // An empty ProductCollection produces a table with just the three visible columns
                // and no rows, so the grid shows headers only.
                grdProducts.DataSource = new ProductCollection().GetDataTable(new string[] { "PlotLabel", "ProductQuantity", "LengthDescription" });
                grdProducts.DataBind();
            }
            else
            {
                // ProductPSJData holds the children of the selected product's tree node; DataValue
                // is the ProductID because ValueMember is set to ProductID.
                _presenter.DesignWorkItem.ProductPSJData = _presenter.DesignWorkItem.TreeNodeData.FindChildren(Convert.ToInt32(CboProducts.SelectedItem.DataValue));
            }

            // Index 1 is "All Operations" (DataValue false), so every visit starts on the full
            // operation list whatever was chosen last time.
            this.RdOperations.CheckedIndex = 1;
            // Starts with no items selected; EnableDisableFormButtons reads SelectedPlotLabels
            // from the work item, not this grid, so the two must agree for the buttons to match
            // the screen.
            this.grdProducts.Selected.Rows.Clear();
            // Puts every Add Operations input back to its default and shows the Job Trim tab
            // first.
            ResetAddOperationTabs();
            // Enables or disables the toolbar and Add buttons from the number of selected plot
            // labels.
            EnableDisableFormButtons();

        }

        /// <summary>
        /// This is called when a member of the material list grid is selected. It populates
        /// the grid at the bottom of the view.
        /// </summary>
        private void populateOperationsListforGrid()
        {
            // Besides collecting the labels, GetPlotLabels publishes them to the work item. It
            // always returns a new list, so this branch runs even with nothing selected and an
            // empty list flows into the filters.
            ArrayList plotLabels = GetPlotLabels();
            if (plotLabels != null)
            {
                // If the presenter returns no product, the operations grid is not rebound and
                // keeps its rows, but the Delete Operation button is still re-evaluated.
                Product p = _presenter.GetProductWithOperations();
                // Build and go through a material list
                if (p != null)
                {
                    // Narrows the job's products to those whose ProductID equals CurrentProductID,
                    // which RefreshMLIGrid keeps in step with the dropdown.
                    ProductCollection pc = _presenter.DesignWorkItem.Job.ProductCollection.FindBy("ProductID", _presenter.DesignWorkItem.CurrentProductID) as ProductCollection;
                    // Keeps only products whose PlotLabel is one of the selected labels, so the
                    // operations shown belong to the selected items.
                    pc = pc.FindBy("PlotLabel", plotLabels) as ProductCollection;

                    // The presenter flattens the filtered products' operations into one table;
                    // this table feeds both the union and the distinct modes below.
                    DataTable dataTable = _presenter.GetOperationsDataTable(pc);
                    //Set the custom length column comparer to LengthForSort!
                    grdOperations.Rows.Band.Columns["LengthForSort"].SortComparer = new MimeRia.Infrastructure.Library.LengthColumnComparer();

                    // These five columns are the visible operation fields passed to DistinctRows;
                    // the hidden PlotLabel and HashCode columns are not among them.
                    String[] arryString;
                    arryString = new String[] { "Operation", "Label", "Location", "Description", "LengthForSort" };
                    // The option values are booleans, so ToString gives "True" or "False";
                    // upper-casing lets them match the case labels below.
                    switch (RdOperations.CheckedItem.DataValue.ToString().ToUpper())
                    {
                        // "Common Operations" mode.
                        case "TRUE":
                            // With two or more items selected, UnionRows is given the labels and
                            // the PlotLabel and HashCode key columns, and rows are sorted by
                            // length ascending. With one item, it uses the same DistinctRows call
                            // as All Operations.
                            if (plotLabels.Count > 1)
                            {
                                grdOperations.Rows.Band.Columns["LengthForSort"].SortIndicator = SortIndicator.Ascending;
                                grdOperations.DataSource = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.UnionRows(dataTable, plotLabels, new string[] { "PlotLabel", "HashCode" });
                            }
                            else
                            {
                                grdOperations.DataSource = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.DistinctRows(dataTable, plotLabels, arryString);
                            }
                            break;
                        case "FALSE":
                            // Clears the length sort so rows stay in the order DistinctRows
                            // returns them.
                            grdOperations.Rows.Band.Columns["LengthForSort"].SortIndicator = SortIndicator.None;
                            grdOperations.DataSource = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.DistinctRows(dataTable, plotLabels, arryString);
                            break;
                    }
                    // Rebinds after the data source is swapped so the grid's rows match the new
                    // table.
                    grdOperations.DataBind();
                }

                // disable/enable the delete button
                EnableDisableDeleteOps();
            }
        }

        /// <summary>
        ///  This method handles the behavior of the main buttionsls.
        /// When items are selected on the material list, data can be
        /// added to the bottom. Otherwise the bottom buttons are disabled.
        /// </summary>
        private void EnableDisableFormButtons()
        {
            // A null SelectedPlotLabels list counts as zero selected items.
            int plotLabelsCount = 0;
            if (_presenter.DesignWorkItem.SelectedPlotLabels != null)
            {
                plotLabelsCount = _presenter.DesignWorkItem.SelectedPlotLabels.Count;
            }
            bool enableButtons = plotLabelsCount > 0;

            // Split needs exactly one item. For example, with two labels selected Split is
            // disabled while Delete and the Edit buttons stay enabled.
            this.tBtnSplitItem.Enabled = plotLabelsCount == 1;

            // Delete and the edit dialogs need at least one selected item.
            this.tBtnDelete.Enabled = enableButtons;
            this.tBtnEditPlotLabel.Enabled = enableButtons;
            this.tBtnEditLength.Enabled = enableButtons;
            this.tBtnEditQuantity.Enabled = enableButtons;
            this.tBtnEditProduct.Enabled = enableButtons;


            // Every Add Operations button follows the same rule: disabled until at least one item
            // is selected.
            this.BtnAddJobTrim.Enabled = enableButtons;
            this.BtnAddLabel.Enabled = enableButtons;
            this.btnAddIntersectionMarks.Enabled = enableButtons;
            this.BtnAddHole.Enabled = enableButtons;
            this.BtnAddAngleCuts.Enabled = enableButtons;
            this.BtnAddBevelCuts.Enabled = enableButtons;
        }

        /// <summary>
        /// This method checks to see whether it makes sense to enable or disable the delete operations.
        /// </summary>
        private void EnableDisableDeleteOps()
        {
            // Enabled only when the operations grid has rows and at least one of them is selected;
            // the null check covers the grid's selection collection.
            this.BtnDeleteOperation.Enabled = grdOperations.Rows.Count > 0 && grdOperations.Selected.Rows != null && grdOperations.Selected.Rows.Count > 0 ? true : false;
        }

        /// <summary>
        /// Setting the Add Operations section to its original state after adding an operation from a selected Material Product
        /// </summary>
        private void ResetAddOperationTabs()
        {
            // Runs after OnLoad and clears all six tabs, so values typed for one item do not carry
            // over.
            ChbxIncludePetMarkX.Checked = false;
            // The job trim length goes back to the presenter's default rather than being left
            // blank.
            this.SetDefaultJobTrim();
            LabelsLocationLength.Clear();
            tbLabelsLabel.Text = "";
            IntersectionLength.Clear();
            DeltaLength.Clear();
            tbIntersectionMarksLabel.Text = "";
            cntrlHoleWidth.Clear();
            cntrlHoleHeight.Clear();
            cntrlHoleDistance.Clear();
            cntrlHoleOffsetFromEdge.Clear();
            tbHoleLabel.Text = "";
            // Index 0 is Round. Changing it raises SelectedIndexChanged, and setHoleImage then
            // picks the image and which size controls are visible.
            cboHoleShape.SelectedIndex = 0;
            // Unchecking after the shape is set ends on the no-offset image and hides the offset
            // field, whichever order the two events fire in.
            chBxHoleOffsetFromCenter.Checked = false;
            // Unchecking raises CheckedChanged, which disables the hole label box.
            chBxIncludeHolelabel.Checked = false;
            chbxIncludeMark.Checked = false;
            // Degree boxes go back to 45 even though they stay hidden until Left or Right is
            // chosen.
            txtFrontAngleLeft.Text = "45";
            txtFrontAngleRight.Text = "45";
            txtBackAngleLeft.Text = "45";
            txtBackAngleRight.Text = "45";
            // Index 0 is the no-cut option; its ValueChanged handler hides the degree boxes and
            // restores the plain picture.
            rdBackAngleCuts.CheckedIndex = 0;
            rdFrontAngleCuts.CheckedIndex = 0;
            txtFrontBevelLeft.Text = "45";
            txtFrontBevelRight.Text = "45";
            txtBackBevelLeft.Text = "45";
            txtBackBevelRight.Text = "45";
            rdBackBevelCuts.CheckedIndex = 0;
            rdFrontBevelCuts.CheckedIndex = 0;
            // The Job Trim tab is selected so each reset starts on the first tab.
            TabOperations.SelectedTab = this.ultraTabPageControl1.Tab;
        }

        /// <summary>
        ///  This method set default value for Job Trim on Add Operations for any selectoin item.
        /// </summary>
        private void SetDefaultJobTrim()
        {
            // The presenter supplies the default trim as a string, and it is read in inches.
            string defaultJobTrimLength = _presenter.GetDefaultJobTrimLength();
            // Passing the inch unit's description makes the feet/inch/sixteenth control convert
            // the plain inch value for display.
            JobTrimLength.SetLength(defaultJobTrimLength, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Description.ToString());
        }
        #endregion

        #region Private Meth'ds

        /// <summary>
        /// Collects the cell at position 2 (by index, not by key) of each selected item row, so it
        /// depends on the column order of the bound table.
        /// </summary>
        private ArrayList GetPlotLabels()
        {
            ArrayList plotLabels = new ArrayList();
            foreach (UltraGridRow row in this.grdProducts.Selected.Rows)
            {
                plotLabels.Add(row.Cells[2].Value);
            }
            // Replacing the work item's list is how the selection reaches the toolbar dialogs,
            // EnableDisableFormButtons and RefreshMLIGrid's reselection.
            _presenter.DesignWorkItem.SelectedPlotLabels = plotLabels;
            return plotLabels;
        }

        /// <summary>
        /// This procedure populates the products collection by calling the material list property in the design work item
        /// Here in this procedure the itme collection gets refereshed only on product dropdown 
        /// </summary>
        /// <param name="dataTable"></param>
        private void PopulateProductInDropDown(DataTable dataTable)
        {
            // A null table leaves the dropdown's current binding untouched.
            if (dataTable != null)
            {
                CboProducts.DataSource = dataTable;
                // Items show ProductName but carry ProductID, which OnLoad and RefreshMLIGrid
                // convert to int.
                CboProducts.DisplayMember = "ProductName";
                CboProducts.ValueMember = "ProductID";
                CboProducts.DataBind();
                // Always jumps back to the first product; after the Edit Product dialog,
                // SetSelectedProduct then moves it to the edited product.
                CboProducts.SelectedIndex = 0;
            }
        }

        /// <summary> 
        /// refreshes the MaterialListItem and Product datasource
        /// </summary>
        private void RefreshMLIGrid()
        {
            // With no product selected, the items grid is left as it is.
            if (CboProducts.SelectedItem != null)
            {
                // The old product ID and labels are captured before the work item is updated, so
                // the selection can be restored afterwards.
                int iSelectedItemID = _presenter.DesignWorkItem.CurrentProductID;
                ArrayList arryPlotLables = _presenter.DesignWorkItem.SelectedPlotLabels;
                // Drops any header-click sorts so the plot-label sort set below is the only one.
                grdProducts.Rows.Band.SortedColumns.Clear();
                // Updates ProductPSJData, CurrentProductDesc and CurrentProductID from the
                // dropdown; populateOperationsListforGrid filters on CurrentProductID.
                _presenter.DesignWorkItem.ProductPSJData = _presenter.DesignWorkItem.TreeNodeData.FindChildren(Convert.ToInt32(CboProducts.SelectedItem.DataValue));
                _presenter.DesignWorkItem.CurrentProductDesc = CboProducts.SelectedItem.DisplayText;
                _presenter.DesignWorkItem.CurrentProductID = Convert.ToInt32(CboProducts.SelectedItem.DataValue);
                // Items are fetched by the product's display name, not its ID.
                DataTable dataTable = _presenter.GetProductForGrid(CboProducts.SelectedItem.DisplayText);
                grdProducts.DataSource = dataTable;
                grdProducts.DataBind();
                // Guards the column setup for a bound table that has no PlotLabel column.
                if (grdProducts.Rows.Band.Columns["PlotLabel"] != null)
                {
                    // Sorts items by plot label, while the length column sorts through
                    // LengthColumnComparer instead of as plain text.
                    this.grdProducts.Rows.Band.Columns["PlotLabel"].SortIndicator = SortIndicator.Ascending;
                    this.grdProducts.Rows.Band.Columns["LengthDescription"].SortComparer = new MimeRia.Infrastructure.Library.LengthColumnComparer();
                }
                // Reselects only when the product did not change. For example, labels A1 and A2 on
                // product 12 are reselected after an Edit Quantity on product 12, but are ignored
                // after switching to product 15.
                if (arryPlotLables != null && arryPlotLables.Count > 0 && iSelectedItemID == _presenter.DesignWorkItem.CurrentProductID)
                {
                    // Each stored label is cast to string, so the list must hold string cell
                    // values.
                    foreach (string id in arryPlotLables)
                    {
                        SetGridSelectionByPlotId(id);
                    }
                }
            }
        }
        /// <summary>to select previus product item after adding product</summary>
        /// <param name="productDescription"></param>
        private void SetSelectedProduct(string productDescription)
        {
            // Selects the dropdown item whose display text matches the description the Edit
            // Product dialog stored.
            this.CboProducts.SelectedIndex = CboProducts.Items.ValueList.FindString(productDescription);
        }
        /// <summary>to select previus plot label after adding product</summary>
        /// <param name="plotID"></param>
        private void SetGridSelectionByPlotId(string plotID)
        {
            // Scans every cell and tests only the PlotLabel column; each row whose label matches
            // exactly, case included, is selected.
            foreach (UltraGridRow row in grdProducts.Rows)
            {
                foreach (UltraGridCell cell in row.Cells)
                {
                    if (cell.Column.Key == "PlotLabel" && cell.Value.ToString().Equals(plotID))
                    {
                        row.Selected = true;
                    }
                }
            }
            // Brings the first selected row into view once the matching rows are selected.
            GetSelectedGridRowsVisible();
        }
        /// <summary> 
        /// scrolls the first selected row into view
        /// </summary>
        private void GetSelectedGridRowsVisible()
        {
            // Scrolls only when the first selected row lies beyond the visible row count minus
            // four. For example, with 20 visible rows, index 18 passes 16 < 18 and scrolls to the
            // top, while index 10 does not scroll.
            if (grdProducts.Selected.Rows.Count > 0 && grdProducts.DisplayLayout.RowScrollRegions[0].VisibleRows.Count - 4 < grdProducts.Selected.Rows[0].Index)
            {
                // Makes the first selected row the top row of the grid's first scroll region.
                grdProducts.DisplayLayout.RowScrollRegions[0].ScrollPosition = grdProducts.Selected.Rows[0].Index;
            }
        }
        /// <summary>
        /// This method catches the closing event when the form is closed without OK.
        /// If the material list has changed, the user is asked to confirm discarding the changes.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void EditMaterialListView_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Closes with no prompt after OK, or when the material list has not changed.
            if (canFlag || !_presenter.DesignWorkItem.MaterialListHasChanged)
            {
                // Reset so a later close of the same instance is not taken as an OK close.
                canFlag = false;
                //already closed by ok.
                return;
            }
            else
            {
                // OK in the "CancelMLI" message confirms discarding the changes, and the form
                // closes.
                if (DialogResult.OK == _presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId("CancelMLI", MimeRia.Infrastructure.Interface.Constants.DisplayOption.OKCancel, "Cancel Changes"))
                {
                    return;
                }

                // Any other answer keeps the form open.
                e.Cancel = true;
                return;
            }
        }

        #endregion

        #region Events

        /// <summary>
        /// Runs whenever the item selection changes.
        /// </summary>
        private void grdProducts_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            // Must run before EnableDisableFormButtons, because its GetPlotLabels call updates the
            // SelectedPlotLabels that the buttons are based on.
            populateOperationsListforGrid();
            EnableDisableFormButtons();
        }

        /// <summary>
        /// Invoke the appropriate code based on the column double clicked upon
        /// </summary>
        private void grdProducts_DoubleClickCell(object sender, DoubleClickCellEventArgs e)
        {
            // Routes a double-click to the toolbar handler for that column; cells in any other
            // column do nothing.
            switch (e.Cell.Column.Key)
            {
                case "PlotLabel":
                    this.tBtnEditPlotLabel_Click(sender, e);
                    break;
                case "ProductQuantity":
                    this.tBtnEditQuantity_Click(sender, e);
                    break;
                case "LengthDescription":
                    this.tBtnEditLength_Click(sender, e);
                    break;
            }
        }

        private void grdProducts_KeyDown(object sender, KeyEventArgs e)
        {
            // Delete on the items grid acts like the toolbar Delete; Handled stops the grid's own
            // key handling.
            if (e.KeyCode == Keys.Delete)
            {
                this.tBtnDelete_Click(sender, e);
                e.Handled = true;
            }
        }

        ///<summary>
        ///This method enables/disables tool buttons
        /// </summary>
        private void grdOperations_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            // Keeps Delete Operation in step with the operation selection.
            EnableDisableDeleteOps();
        }

        private void grdOperations_KeyDown(object sender, KeyEventArgs e)
        {
            // Delete goes through the same confirmation prompt as the button; the handler returns
            // early when no row is selected.
            if (e.KeyCode == Keys.Delete)
            {
                this.BtnDeleteOperation_Click(sender, e);
                e.Handled = true;
            }
        }

        #region Left toolbar button click event code
        /// <summary>This action shows [Add Pieces] window</summary>
        private void tBtnAddML_Click(object sender, EventArgs e)
        {
            // Opens the Add Pieces dialog modally, then rebuilds the dropdown (which resets to the
            // first product) and the items grid.
            _presenter.DesignWorkItem.ShowDialog("AddPiecesView");
            PopulateProductInDropDown(_presenter.GetProducts());
            this.RefreshMLIGrid();
        }

        /// <summary>This action deletes the selected [Material List Item]</summary>
        private void tBtnDelete_Click(object sender, EventArgs e)
        {
            // The presenter removes the selected items; RefreshMLIGrid then rebinds, and labels
            // that no longer exist simply match no row.
            _presenter.DeleteMaterialListItems();
            RefreshMLIGrid();
        }

        /// <summary>This action displays [Edit Product] window</summary>
        private void tBtnEditProduct_Click(object sender, EventArgs e)
        {
            // After the Edit Product dialog, the dropdown is rebuilt and moved to SelectedProdDesc
            // rather than left on the first product.
            _presenter.DesignWorkItem.ShowDialog("EditProduct");
            PopulateProductInDropDown(_presenter.GetProducts());
            SetSelectedProduct(_presenter.DesignWorkItem.SelectedProdDesc);
        }

        /// <summary>This action displays [Edit Plot Label] window</summary>
        private void tBtnEditPlotLabel_Click(object sender, EventArgs e)
        {
            // Each edit dialog works on the work item's selection; the refresh then reselects the
            // same labels if the product is unchanged.
            _presenter.DesignWorkItem.ShowDialog("EditPlotLabel");
            this.RefreshMLIGrid();
        }

        /// <summary>This action displays [Edit Quantity] window</summary>
        private void tBtnEditQuantity_Click(object sender, EventArgs e)
        {
            // Quantity edits change grid values, so the items grid is rebound.
            _presenter.DesignWorkItem.ShowDialog("EditQuantity");
            this.RefreshMLIGrid();
        }

        /// <summary>This action displays [Edit Length] window</summary>
        private void tBtnEditLength_Click(object sender, EventArgs e)
        {
            // Length edits change grid values, so the items grid is rebound.
            _presenter.DesignWorkItem.ShowDialog("EditLength");
            this.RefreshMLIGrid();
        }

        /// <summary>This action displays [Split Item] window</summary>
        private void tBtnSplitItem_Click(object sender, EventArgs e)
        {
            // Split is only enabled with one item selected; the refresh shows the rows the split
            // produces.
            _presenter.DesignWorkItem.ShowDialog("SplitItemView");
            this.RefreshMLIGrid();
        }
        #endregion

        #region Product dropdown selection change
        // When another product is selected, set the selected product
        private void CboProducts_SelectionChanged(object sender, EventArgs e)
        {
            // Every product change rebinds the items grid and updates the work item's current
            // product.
            RefreshMLIGrid();
        }
        #endregion

        private void RdOperations_ValueChanged(object sender, EventArgs e)
        {
            // Switching between Common and All operations reruns the filter on the current
            // selection.
            populateOperationsListforGrid();
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            // set internal flag to mark form as closing because of Ok click.            
            canFlag = true;
            // Saves before Close; canFlag is set first so FormClosing skips the discard prompt.
            _presenter.SaveProduct();
            // Closing triggers EditMaterialListView_FormClosing, which sees canFlag and lets the
            // form close.
            this.Close();
        }

        private void BtnAddJobTrim_Click(object sender, EventArgs e)
        {
            // Reads the trim length in its string form from the length control.
            string sLength = JobTrimLength.Length();
            // The trim is added, and the default restored, only when the presenter accepts the
            // placement.
            if (_presenter.ValidateJobTrimPlacement(JobTrimLength.Length()))
            {
                _presenter.AddJobTrim(sLength, ChbxIncludePetMarkX.Checked);
                //Setting default value for Job Trim after successfull operation
                SetDefaultJobTrim();
            }
            // The whole items grid is refreshed here, whether or not the trim was added.
            this.RefreshMLIGrid();
        }

        private void BtnAddLabel_Click(object sender, EventArgs e)
        {
            // Reads the label's location from the length control.
            string sLength = LabelsLocationLength.Length();
            string sLabel = tbLabelsLabel.Text;
            // The && means placement is only checked once the label text passes the length check.
            if (_presenter.ValidateLabelLength(sLabel) && _presenter.ValidateLabelPlacement(sLabel, sLength))
            {
                _presenter.AddLabel(sLength, sLabel);
            }
            // The operations grid is refreshed whether or not the label was added.
            populateOperationsListforGrid();
        }

        private void btnAddIntersectionMarks_Click(object sender, EventArgs e)
        {
            // Reads the intersection position from its length control.
            string sIntersectionLength = IntersectionLength.Length();
            string SdeltaLength = DeltaLength.Length();
            string sLabel = tbIntersectionMarksLabel.Text;
            // Label, intersection position and delta are validated together before the mark is
            // added.
            if (_presenter.ValidateMarkPlacement(sLabel, sIntersectionLength, SdeltaLength))
            {
                _presenter.AddIntersectionMark(sIntersectionLength, SdeltaLength, sLabel);
            }
            populateOperationsListforGrid();
        }

        private void BtnAddHole_Click(object sender, EventArgs e)
        {
            // All four lengths are read even when some controls are hidden; hidden ones keep
            // whatever ResetAddOperationTabs or the user last left in them.
            string sholeLength = cntrlHoleWidth.Length();
            string sholeHeight = cntrlHoleHeight.Length();
            string sholeDistance = cntrlHoleDistance.Length();
            string sholeOffsetFromEdge = cntrlHoleOffsetFromEdge.Length();
            string sholeLabel = tbHoleLabel.Text;
            String shapeOfHole = "";
            // Combo index 0, 1 and 2 (Round, Rectangle, Oval) map to the round, rectangular and
            // oval cut descriptions; any other index leaves the shape empty.
            switch (cboHoleShape.SelectedIndex)
            {
                case 0:
                    shapeOfHole = Modules.Jobs.Helper.JobImporting.ARCHICAD_CUT_OPERATIONS.roundCut.Description;
                    break;
                case 1:
                    shapeOfHole = Modules.Jobs.Helper.JobImporting.ARCHICAD_CUT_OPERATIONS.rectangularCut.Description;
                    break;
                case 2:
                    shapeOfHole = Modules.Jobs.Helper.JobImporting.ARCHICAD_CUT_OPERATIONS.ovalCut.Description;
                    break;
            }
            // The presenter checks the sizes and the label before the hole operation is created.
            if (_presenter.ValidateHolePlacement(sholeHeight, sholeLength, sholeDistance, sholeOffsetFromEdge, sholeLabel))
            {
                _presenter.AddHoleOperation(shapeOfHole, sholeHeight, sholeLength, sholeDistance, sholeOffsetFromEdge, this.chBxIncludeHolelabel.Checked, sholeLabel, this.chbxIncludeMark.Checked);
            }
            populateOperationsListforGrid();
        }

        /// <summary>
        /// This method adds a Bevel Cut for the Main Product
        /// and also creates a product with the part of the Main Product that is cut from it
        /// </summary>
        private void BtnAddBevelCuts_Click(object sender, EventArgs e)
        {
            // 90 degrees stands for a square end, and is kept for a side whose degree boxes are
            // hidden (no bevel chosen).
            string front_cut = "90";
            string back_cut = "90";
            double frontCutAngle = 90;
            double backCutAngle = 90;
            // The radio buttons show at most one box per end, so visibility decides which value is
            // read.
            if(this.txtFrontBevelLeft.Visible)
            {
                // A left bevel of 30 gives 90 - 30 = 60, and a right bevel of 30 gives 90 + 30 =
                // 120. If ValidateDegreeValue rejects the text, the angle stays 90 but the raw
                // text still goes to ValidateAngleOrBevel.
                front_cut = this.txtFrontBevelLeft.Text;
                if (_presenter.ValidateDegreeValue(this.txtFrontBevelLeft.Text))
                    frontCutAngle = 90 - Double.Parse(front_cut);
            }

            if (this.txtFrontBevelRight.Visible)
            {
                front_cut = this.txtFrontBevelRight.Text;
                if (_presenter.ValidateDegreeValue(this.txtFrontBevelRight.Text))
                    frontCutAngle = 90 + Double.Parse(front_cut);
            }

            if (this.txtBackBevelLeft.Visible)
            {
                back_cut = this.txtBackBevelLeft.Text;
                if (_presenter.ValidateDegreeValue(this.txtBackBevelLeft.Text))
                    backCutAngle = 90 - Double.Parse(back_cut);
            }

            if (this.txtBackBevelRight.Visible)
            {
                back_cut = this.txtBackBevelRight.Text;
                if (_presenter.ValidateDegreeValue(this.txtBackBevelRight.Text))
                    backCutAngle = 90 + Double.Parse(back_cut);
            }

            // The end cuts change only if both raw strings pass ValidateAngleOrBevel.
            if (_presenter.ValidateAngleOrBevel(front_cut, back_cut))
                _presenter.UpdateEndCutBevels(frontCutAngle, backCutAngle);

            // The operations grid is refreshed after every attempt, whether or not the cut was
            // applied.
            populateOperationsListforGrid();
        }

        /// <summary>
        /// This method adds an Angle Cut for the Main Product
        /// by retrieving the new Product and using the neighbour measurements and
        /// also creates a product with the part of the Main Product that is cut from it
        /// </summary>
        private void BtnAddAngleCuts_Click(object sender, EventArgs e)
        {
            // Works the same way as the bevel handler, but sends the results to
            // UpdateEndCutAngles. For example, a right angle of 15 at the back gives 105.
            string front_cut = "90";
            string back_cut = "90";
            double frontCutAngle = 90;
            double backCutAngle = 90;
            if (this.txtFrontAngleLeft.Visible)
            {
                front_cut = this.txtFrontAngleLeft.Text;
                if (_presenter.ValidateDegreeValue(this.txtFrontAngleLeft.Text))
                    frontCutAngle = 90 - Double.Parse(front_cut);
            }

            if (this.txtFrontAngleRight.Visible)
            {
                front_cut = this.txtFrontAngleRight.Text;
                if (_presenter.ValidateDegreeValue(this.txtFrontAngleRight.Text))
                    frontCutAngle = 90 + Double.Parse(front_cut);
            }

            if (this.txtBackAngleLeft.Visible)
            {
                back_cut = this.txtBackAngleLeft.Text;
                if (_presenter.ValidateDegreeValue(this.txtBackAngleLeft.Text))
                    backCutAngle = 90 - Double.Parse(back_cut);
            }

            if (this.txtBackAngleRight.Visible)
            {
                back_cut = this.txtBackAngleRight.Text;
                if (_presenter.ValidateDegreeValue(this.txtBackAngleRight.Text))
                    backCutAngle = 90 + Double.Parse(back_cut);
            }

            // Angles are applied only when both raw strings pass ValidateAngleOrBevel.
            if (_presenter.ValidateAngleOrBevel(front_cut, back_cut))
                _presenter.UpdateEndCutAngles(frontCutAngle, backCutAngle);

            // Refreshes the operations grid after the attempt.
            populateOperationsListforGrid();

        }


        private void chBxIncludeHolelabel_CheckedChanged(object sender, EventArgs e)
        {
            // The label box is editable only while Include Hole Label is checked.
            tbHoleLabel.Enabled = chBxIncludeHolelabel.Checked;
        }

        private void BtnDeleteOperation_Click(object sender, EventArgs e)
        {
            // Guards the Delete-key path, which can run while the button is disabled.
            if (grdOperations.Selected.Rows.Count == 0)
                return;

            // Deletion happens only after the user confirms the "DeleteOperation" message.
            if (_presenter.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("DeleteOperation", MimeRia.Infrastructure.Interface.Constants.DisplayOption.OKCancel) == DialogResult.OK)
            {
                //Get selected operations' Hash Codes
                ArrayList selectedOperations = new ArrayList();
                foreach (UltraGridRow row in grdOperations.Selected.Rows)
                {
                    // The hidden HashCode column identifies each operation for the work item's
                    // DeleteOperations.
                    selectedOperations.Add(row.Cells["HashCode"].Value.ToString());
                }
                //Delete Operations
                _presenter.DesignWorkItem.DeleteOperations(selectedOperations);

                //Refresh display
                populateOperationsListforGrid();
            }
        }

        #endregion

        private void btnIntersectProduct_Click(object sender, EventArgs e)
        {
            // Opens the available-products picker modally; a chosen product is reported through
            // SelectedProdDesc and ProductID.
            _presenter.DesignWorkItem.ShowDialog("AvailableProductsView", "ShowAvailableGrid");
            
            // An empty description means nothing was picked, and Delta is left unchanged.
            if (!string.IsNullOrEmpty(_presenter.DesignWorkItem.SelectedProdDesc))
            {
                double productWidth = _presenter.GetProductWidth(_presenter.DesignWorkItem.ProductID.ToString());
                // The product's width becomes the Delta value in inches. For example, a width of
                // 3.5 sets Delta to 3.5 inches.
                DeltaLength.SetLength(productWidth.ToString(), MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Description.ToString());
            }
        }

        #region Bevel and Angle Cut Panel UI Code

        /// <summary>
        /// This method updates the Back Angle Cut option image and updates options in the view
        /// to reflect the appropriate selection
        /// </summary>
        private void rdBackAngleCuts_ValueChanged(object sender, EventArgs e)
        {
            bool show_left = false;
            bool show_right = false;
            
            // CheckedIndex 1 is Left and 2 is Right; 0, or no selection, shows the no-angle
            // picture that the designer also uses at start.
            switch (this.rdBackAngleCuts.CheckedIndex)
            {
                case 1:
                    show_left = true;
                    this.pboxBackAngle.Image = MimeRia.Modules.Design.Properties.Resources.Angle_Back_Left_Final;
                    break;
                case 2:
                    show_right = true;
                    this.pboxBackAngle.Image = MimeRia.Modules.Design.Properties.Resources.Angle_Back_Right_Final;
                    break;
                default:
                    this.pboxBackAngle.Image = MimeRia.Modules.Design.Properties.Resources.No_Angle_Front;
                    break;
            }
            // Both helpers run every time, so switching from Left to Right hides the left box as
            // well as showing the right one.
            this.hideOrShowAngleBackLeftOptions(show_left);
            this.hideOrShowAngleBackRightOptions(show_right);
        }

        /// <summary>
        /// This method updates the Front Angle Cut option image and updates options in the view
        /// to reflect the appropriate selection
        /// </summary>
        private void rdFrontAngleCuts_ValueChanged(object sender, EventArgs e)
        {
            // Tracks which front degree box should be visible.
            bool show_left = false;
            bool show_right = false;
            // Same index mapping as the back-angle handler, applied to the front picture and
            // boxes.
            switch (this.rdFrontAngleCuts.CheckedIndex)
            {
                case 1:
                    show_left = true;
                    this.pboxFrontAngle.Image = MimeRia.Modules.Design.Properties.Resources.Angle_Front_Left_Final;
                    
                    break;
                case 2:
                    show_right = true;
                    this.pboxFrontAngle.Image = MimeRia.Modules.Design.Properties.Resources.Angle_Front_Right_Final;
                    break;
                default:
                    this.pboxFrontAngle.Image = MimeRia.Modules.Design.Properties.Resources.No_Angle_Back;
                    break;
            }
            // Both helpers run every time, so only the box for the chosen side stays visible.
            this.hideOrShowAngleFrontLeftOptions(show_left);
            this.hideOrShowAngleFrontRightOptions(show_right);
        }

        /// <summary>
        /// This method updates the Back bevel Cut option image and updates options in the view
        /// to reflect the appropriate selection
        /// </summary>
        private void rdBackBevelCuts_ValueChanged(object sender, EventArgs e)
        {
            // Tracks which back bevel degree box should be visible.
            bool show_left = false;
            bool show_right = false;
            // Index 1 shows the left back bevel picture, 2 the right, and anything else the
            // no-bevel picture.
            switch (this.rdBackBevelCuts.CheckedIndex)
            {
                case 1:
                    show_left = true;
                    this.pboxBevelBack.Image = MimeRia.Modules.Design.Properties.Resources.Bevel_Left_Back;
                    break;
                case 2:
                    show_right = true;
                    this.pboxBevelBack.Image = MimeRia.Modules.Design.Properties.Resources.Bevel_Right_Back;
                    break;
                default:
                    this.pboxBevelBack.Image = MimeRia.Modules.Design.Properties.Resources.No_Bevel_Back;
                    break;
            }
            // Both helpers run every time, so only the box for the chosen side stays visible.
            this.hideOrShowBevelBackLeftOptions(show_left);
            this.hideOrShowBevelBackRightOptions(show_right);
        }

        /// <summary>
        /// This method updates the Front Bevel Cut option image and updates options in the view
        /// to reflect the appropriate selection
        /// </summary>
        private void rdFrontBevelCuts_ValueChanged(object sender, EventArgs e)
        {
            // Tracks which front bevel degree box should be visible.
            bool show_left = false;
            bool show_right = false;
            // Same mapping as the back bevel handler, applied to the front controls.
            switch (this.rdFrontBevelCuts.CheckedIndex)
            {
                case 1:
                    show_left = true;
                    this.pboxBevelFront.Image = MimeRia.Modules.Design.Properties.Resources.Bevel_Left_Front;
                    break;
                case 2:
                    show_right = true;
                    this.pboxBevelFront.Image = MimeRia.Modules.Design.Properties.Resources.Bevel_Right_Front;
                    break;
                default:
                    this.pboxBevelFront.Image = MimeRia.Modules.Design.Properties.Resources.No_Bevel_Front;
                    break;
            }
            // Both helpers run every time, so only the box for the chosen side stays visible.
            this.hideOrShowBevelFrontLeftOptions(show_left);
            this.hideOrShowBevelFrontRightOptions(show_right);
        }


        /// <summary>
        /// Shows or hides a degree box together with its "degrees" label; the Add handlers test the
        /// box's Visible flag to decide whether to read it.
        /// </summary>
        private void hideOrShowBevelBackLeftOptions(Boolean show)
        {
            this.txtBackBevelLeft.Visible = show;
            this.lblBackBevelLeft.Visible = show;
        }

        /// <summary>
        /// Same pairing for the back right bevel.
        /// </summary>
        private void hideOrShowBevelBackRightOptions(Boolean show)
        {
            this.txtBackBevelRight.Visible = show;
            this.lblBackBevelRight.Visible = show;
        }

        /// <summary>
        /// Same pairing for the front left bevel.
        /// </summary>
        private void hideOrShowBevelFrontLeftOptions(Boolean show)
        {
            this.txtFrontBevelLeft.Visible = show;
            this.lblFrontBevelLeft.Visible = show;
        }

        /// <summary>
        /// Same pairing for the front right bevel.
        /// </summary>
        private void hideOrShowBevelFrontRightOptions(Boolean show)
        {
            this.txtFrontBevelRight.Visible = show;
            this.lblFrontBevelRight.Visible = show;
        }




        /// <summary>
        /// Same pairing for the back left angle.
        /// </summary>
        private void hideOrShowAngleBackLeftOptions(Boolean show)
        {
            this.txtBackAngleLeft.Visible = show;
            this.lblBackAngleLeft.Visible = show;
        }

        /// <summary>
        /// Same pairing for the back right angle.
        /// </summary>
        private void hideOrShowAngleBackRightOptions(Boolean show)
        {
            this.txtBackAngleRight.Visible = show;
            this.lblBackAngleRight.Visible = show;
        }

        /// <summary>
        /// Same pairing for the front left angle.
        /// </summary>
        private void hideOrShowAngleFrontLeftOptions(Boolean show)
        {
            this.txtFrontAngleLeft.Visible = show;
            this.lblFrontAngleLeft.Visible = show;
        }

        /// <summary>
        /// Same pairing for the front right angle.
        /// </summary>
        private void hideOrShowAngleFrontRightOptions(Boolean show)
        {
            this.txtFrontAngleRight.Visible = show;
            this.lblFrontAngleRight.Visible = show;
        }

        #endregion

        #region Hole Panel UI Code
        private void cboHoleShape_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A shape change redraws the picture and resets which size fields show.
            this.setHoleImage();
        }

        private void chBxHoleOffsetFromCenter_CheckedChanged(object sender, EventArgs e)
        {
            // The offset checkbox affects the same picture and fields, so it reuses setHoleImage.
            this.setHoleImage();
        }

        private void setHoleImage()
        {
            // Height and distance always stay visible. Width is hidden only for Round, and the
            // offset-from-edge field shows only while the offset checkbox is checked; index -1
            // changes nothing.
            switch (cboHoleShape.SelectedIndex)
            {
                case 0: //ROUND
                    if (chBxHoleOffsetFromCenter.Checked)
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Round_Hole_With_Offset;
                        this.cntrlHoleWidth.Visible = false;
                        this.cntrlHoleOffsetFromEdge.Visible = true;
                    }
                    else
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Round_Hole;
                        this.cntrlHoleWidth.Visible = false;
                        this.cntrlHoleOffsetFromEdge.Visible = false;
                    }
                    break;
                case 1 :    //RECTANGLE
                    if (chBxHoleOffsetFromCenter.Checked)
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Rect_Hole_With_Offset;
                        this.cntrlHoleWidth.Visible = true;
                        this.cntrlHoleOffsetFromEdge.Visible = true;
                    }
                    else
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Rect_Hole;
                        this.cntrlHoleWidth.Visible = true;
                        this.cntrlHoleOffsetFromEdge.Visible = false;
                    }
                    break;
                case 2 :    //OVAL
                    if (chBxHoleOffsetFromCenter.Checked)
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Oval_Hole_With_Offset;
                        this.cntrlHoleWidth.Visible = true;
                        this.cntrlHoleOffsetFromEdge.Visible = true;
                    }
                    else
                    {
                        this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Oval_Hole;
                        this.cntrlHoleWidth.Visible = true;
                        this.cntrlHoleOffsetFromEdge.Visible = false;
                    }
                    break;
                default:
                    break;
            }
        }


        #endregion

        #region Dispose Objects
        /// <summary>
        /// Dispose Controls
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            // Managed resources are released only on an explicit Dispose, not from a finalizer.
            if (disposing)
            {
                // The presenter is disposed along with the view.
                if(_presenter!=null)
                    _presenter.Dispose();

                if (components != null)
                {
                    // Releases the designer's component container when it holds anything.
                    components.Dispose();
                }
            }
            // The base class disposes the controls themselves.
            base.Dispose(disposing);
        }
        #endregion
    }
}
