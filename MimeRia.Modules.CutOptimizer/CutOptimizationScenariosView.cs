/*
 * Lets the user choose one cutting scenario per product and decide which stock lengths that
 * scenario may use, then commits the choices through the presenter. GridCuttingScenario shows
 * scenarios under product group rows. The IsSelected cell on each scenario row records which
 * scenario is chosen, and SelectScenario keeps that cell, the scenario binding position and the
 * inventory grid's data source in step. OnLoad binds the presenter's Scenarios, chooses a default
 * scenario for each product and filters the inventory by configured locations. The Considered
 * checkboxes live in an unbound column, so toggling them never touches the bound scenario; Create
 * New copies them into a new list. BtnCommit_Click sends the chosen scenarios' keys to CommitBatch
 * and sets the work item's Commit flag, and FormClosed deletes the output folder unless that flag
 * reads "true".
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.CutServices;
using MimeRia.Modules.CutOptimizer.Interface;

namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>
    /// Smart part for choosing one cutting scenario per product and the stock lengths each scenario
    /// may draw from. Scenarios are grouped by product, so top-level rows are group-by rows and the
    /// scenarios are their children.
    /// </summary>
    [SmartPart]
    public class CutOptimizationScenariosView : bribeLioViewBase,  RenvoRaOptimizationScenariosView
    {
        /// <summary>
        /// Set once by the Presenter setter, used by nearly every handler, and disposed together
        /// with the view in Dispose.
        /// </summary>
        protected CutOptimizationScenariosViewPresenter _presenter;
        #region Constructor
        /// <summary>
        /// Only wires up the layout; no data is bound until OnLoad runs.
        /// </summary>
        public CutOptimizationScenariosView()
        {
            // Must run first, because the band and column lookups below need the bands and columns
            // the designer builds.
            InitializeComponent();

            // The ...InFeet columns hold formatted strings built in InitializeRow, so they sort
            // through a shared comparer instead of by text.
            LengthColumnComparer comparer = new LengthColumnComparer();
            // Band 0 is the Scenario band from the designer. Its ProductName column is the
            // group-by column, which is why the top-level rows are product rows.
            var band = GridCuttingScenario.DisplayLayout.Bands[0];
            band.Columns["BlockingLengthInFeet"].SortComparer = comparer;
            band.Columns["CutLengthInFeet"].SortComparer = comparer;
            band.Columns["DropsLengthInFeet"].SortComparer = comparer;
            band.Columns["PrepullLengthInFeet"].SortComparer = comparer;
            band.Columns["WasteLengthInFeet"].SortComparer = comparer;

            // Band 0 of the inventory grid is the ProductLengthByLocation band, holding the stock
            // lengths of the currently shown scenario.
            var inventoryBand = GridInventoryConsiderList.DisplayLayout.Bands[0];
            inventoryBand.Columns["LengthInFeet"].SortComparer = comparer;
            // This starting filter lasts only until OnLoad, because FilterConsiderList clears
            // every filter before adding its own.
            inventoryBand.ColumnFilters["DecimalLength"].FilterConditions.Add(FilterComparisionOperator.Equals, 0);
            // These two handlers together make the "Default" entry in the Location filter
            // drop-down work.
            GridInventoryConsiderList.BeforeRowFilterDropDownPopulate += GridInventoryConsiderList_BeforeRowFilterDropDownPopulate;
            // Fires before a filter the user picked is applied, so a "Default" pick can be
            // rewritten before the grid uses it.
            GridInventoryConsiderList.BeforeRowFilterChanged += GridInventoryConsiderList_BeforeRowFilterChanged;
        }
        #endregion
        #region Protected Methods
        /// <summary>
        /// Only forwards to the base ShowDialog. No dialog result is returned, so the outcome is
        /// available only through the Commit entry this view writes to the work item state.
        /// </summary>
        public virtual void ShowDialog()
        {
            base.ShowDialog();
        }

        private void BuildContextMenu()
        {
            // The shell service builds the menu from the "InventoryConsiderList" key. The
            // InventoryConsiderListSelectAll and InventoryConsiderListDeSelectAll commands are
            // handled by the CommandHandler methods further down.
            GridInventoryConsiderList.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("InventoryConsiderList");
        }
        #endregion
        #region Protected Properties
        /// <summary>
        /// The container creates a new presenter on injection, and the presenter gets a back
        /// reference to this view.
        /// </summary>
        [CreateNew]
        public CutOptimizationScenariosViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                // Setting the back reference on injection means it already exists when OnLoad
                // calls OnViewReady.
                _presenter.View = this;
            }
        }
        #endregion

        #region Override Events
        /// <summary>
        /// The order matters. The presenter must be ready before its Scenarios are bound, and
        /// scenarios must be selected before the inventory grid has a data source to filter.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // Set Presenter OnReady
            _presenter.OnViewReady();
            // The track bar shows the bound scenario's BoardPreference but never writes it back. A
            // moved slider is read only when a new scenario is created.
            boardPreferenceTrackBar.DataBindings[0].DataSourceUpdateMode = DataSourceUpdateMode.Never;
            // Binding the collection fills the grid, and InitializeRow then runs for the rows to
            // fill in the feet columns.
            scenarioCollectionBindingSource.DataSource = _presenter.Scenarios;
            // Picks the first scenario of every product; the next call then makes the first
            // product current.
            SelectAllDefaultScenarios();
            // Group 0, scenario 0, so the settings panel opens on the first product in grid order.
            SelectScenario(0, 0);
            // The same configured locations are used again when the user later picks "Default" in
            // the Location filter.
            var locations = _presenter.GetDefaultLocationsFromConfig();
            // Replaces the DecimalLength = 0 filter set in the constructor.
            FilterConsiderList(locations);
            // Built last, once the inventory grid has its data and filters.
            BuildContextMenu();
        }
        #endregion

        #region SUBSCRIPTION METHODS

        /// <summary>
        /// ThreadOption.UserInterface makes the broker run this handler on the UI thread, where
        /// binding sources and grids must be changed.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/ScenarioCollectionAltered", ThreadOption.UserInterface)]
        public void OnScenarioCollectionAltered(object sender, EventArgs eventArgs)
        {
            // Passing false says the item type's properties are unchanged, so only the list items
            // are re-read and the grid rebuilds its rows.
            scenarioCollectionBindingSource.ResetBindings(false);
        }
        #endregion
        #region EVENT HANDLERS
        /// <summary>
        /// Uses the child band index as the row index. With a single child band that is 0, the
        /// first scenario of the product.
        /// </summary>
        private void SelectAllDefaultScenarios()
        {
            // Under the OutlookGroupBy view style, the top-level rows here are product group rows.
            foreach (UltraGridRow row in GridCuttingScenario.Rows)
            {
                if (row.IsGroupByRow)
                {
                    foreach (UltraGridChildBand child in row.ChildBands)
                    {
                        // row.Index is the product's position among the top-level group rows.
                        SelectScenario(row.Index, child.Index);
                    }
                }
            }
        }

        /// <summary>
        /// Fills the display-only feet columns from the stored millimetre values. It also marks the
        /// ID in red when a scenario is invalid so it stands out before Commit is disabled.
        /// </summary>
        private void GridCuttingScenario_InitializeRow(object sender, InitializeRowEventArgs e)
        {
			// Each call overwrites a display-only string cell from its hidden millimetre cell, so
			// these columns are never edited directly.
			ConvertDecimalLengthToFeet("CutLengthInFeet", "CutLength", e);
			ConvertDecimalLengthToFeet("WasteLengthInFeet", "WasteLength", e);
			ConvertDecimalLengthToFeet("PrepullLengthInFeet", "PrepullLength", e);
			ConvertDecimalLengthToFeet("DropsLengthInFeet", "DropsLength", e);
			ConvertDecimalLengthToFeet("BlockingLengthInFeet", "BlockingLength", e);
            // ListObject is the Scenario behind the row. The cast assumes InitializeRow is
            // handling a scenario row.
            if (ScenarioIsNotValid((Scenario)e.Row.ListObject))
            {
                e.Row.Cells["ScenarioID"].Appearance.ForeColor = Color.Red;
            }
		}

        /// <summary>
        /// Shows only stock at the given locations. The Location conditions are ORed. A Quantity
        /// &gt; 0 condition is added once per location, so an empty array leaves only the cleared
        /// filters.
        /// </summary>
        private void FilterConsiderList(string[] locations)
        {
            var band = GridInventoryConsiderList.DisplayLayout.Bands[0];
            // Removes every column filter, including any the user set through the drop-downs.
            band.ColumnFilters.ClearAllFilters();

            foreach (var location in locations)
            {
                // One Equals condition per configured location, for example two conditions for two
                // locations.
                band.ColumnFilters["Location"].FilterConditions.Add(FilterComparisionOperator.Equals, location);
                // The Quantity conditions are identical, so two locations give two copies of
                // Quantity > 0, which act as one whichever way they are combined.
                band.ColumnFilters["Quantity"].FilterConditions.Add(FilterComparisionOperator.GreaterThan, 0);
            }

            // With Or, a row passes when its Location matches any listed value. Several Equals
            // conditions combined by And would need one value to equal them all, which would hide
            // every row.
            band.ColumnFilters["Location"].LogicalOperator = FilterLogicalOperator.Or;
            // Repaints the grid so the new filter is shown.
            GridInventoryConsiderList.Refresh();
        }

        private bool ScenarioIsNotValid(Scenario scenario)
        {
            return (!scenario.IsValid);
        }

		/// <summary>
		/// Converts millimetres to inches, then formats the result as feet, inches and sixteenths.
		/// For example, 3048 mm becomes 120 inches before formatting. The source cell must convert
		/// to double.
		/// </summary>
		private void ConvertDecimalLengthToFeet(string destinationColumnKey, string sourceColumnKey, InitializeRowEventArgs e)
		{
            e.Row.Cells[destinationColumnKey].Value = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(
                UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells[sourceColumnKey].Value),
                    UOM.millimeter.Name,
                    UOM.inch.Name).ToString());
		}

        /// <summary>
        /// Keeps exactly one product group row selected. The toolbar and Create New handlers read
        /// Selected.Rows[0] as that product.
        /// </summary>
        private void SelectProduct(UltraGridRow productGroupByRow)
        {
            // Only top-level product rows are cleared. A child row that was selected keeps its
            // Selected state.
            foreach (var row in GridCuttingScenario.Rows)
            {
                row.Selected = false;
            }
            productGroupByRow.Selected = true;
        }

        /// <summary>
        /// Makes the scenario the only chosen one for its product. Moving the binding position
        /// retargets the track bar and header label. Swapping the inventory data source fires
        /// DataSourceChanged, which reloads the Considered checkboxes. Commit is rechecked last
        /// because the choice may now be invalid.
        /// </summary>
        private void SelectScenario(int groupIndex, int childRowIndex)
        {
            // ChildBands[0] of a product group row holds its scenarios. For example,
            // SelectScenario(1, 2) picks the third scenario of the second product in grid order.
            UltraGridRow row = GridCuttingScenario.Rows[groupIndex].ChildBands[0].Rows[childRowIndex];

            // The bound Scenario is taken before any cell changes, so the binding position below
            // can be found by identity.
            Scenario scenario = (Scenario)row.ListObject;

            // ParentRow of a scenario row is its product group row.
            SelectProduct(row.ParentRow);
            DeselectAllSelectedScenarios(row.ParentRow);
            // Set after the siblings are cleared, so the product ends with exactly one chosen
            // scenario.
            row.Cells["IsSelected"].Value = true;
            // IndexOf looks the scenario up in the underlying collection. Grid order is grouped
            // and sorted, so the grid row index cannot be used as the binding position.
            scenarioCollectionBindingSource.Position = scenarioCollectionBindingSource.IndexOf(scenario);
            // Each scenario has its own InventoryConsiderList. Switching scenarios drops any
            // checkbox toggles made for the previous one unless Create New used them first.
            inventoryConsiderListBindingSource.DataSource = scenario.ScenarioSettings.InventoryConsiderList;
            CheckForInvalidScenarios();
        }

        /// <summary>
        /// Commit stays disabled while any product's chosen scenario is invalid. Unchosen invalid
        /// scenarios do not block it.
        /// </summary>
        private void CheckForInvalidScenarios()
        {
            // Scans every product's scenarios and stops at the first chosen scenario that is
            // invalid.
            foreach (UltraGridRow row in GridCuttingScenario.Rows)
            {
                foreach (UltraGridRow childRow in row.ChildBands[0].Rows)
                {
                    if (RowIsSelectedAndInvalid(childRow))
                    {
                        BtnCommit.Enabled = false;
                        return;
                    }
                }
            }
            BtnCommit.Enabled = true;
        }

        private bool RowIsSelectedAndInvalid(UltraGridRow childRow)
        {
            // IsSelected is an unbound bool column whose designer default is true. Rows start out
            // chosen until SelectScenario clears their siblings.
            return ((bool)childRow.Cells["IsSelected"].Value && !((Scenario)childRow.ListObject).IsValid);
        }

        private void DeselectAllSelectedScenarios(UltraGridRow productGroupUltraGridRow)
        {
            // Clears every scenario of this product, including the one about to be chosen again.
            foreach (UltraGridRow childRow in productGroupUltraGridRow.ChildBands[0].Rows)
            {
                childRow.Cells["IsSelected"].Value = false;
            }
        }

        /// <summary>
        /// Key presses are swallowed, so selection and cell edits happen only through mouse clicks.
        /// </summary>
        private void GridCuttingScenario_KeyUp(object sender, KeyEventArgs e)
        {
            // Suppressing both KeyUp and KeyDown keeps arrow and space keys from moving the active
            // row or toggling the IsSelected checkbox, which would skip SelectScenario.
            e.SuppressKeyPress = true;
        }

        private void GridCuttingScenario_KeyDown(object sender, KeyEventArgs e)
        {
            e.SuppressKeyPress = true;
        }

        /// <summary>
        /// Clicking a product row re-applies that product's current choice. If no child is chosen,
        /// both indices stay 0 and the first product's first scenario is selected.
        /// </summary>
        private void GridCuttingScenario_MouseUp(object sender, MouseEventArgs e)
        {
            // Identify the clicked scenario
            UltraGrid grid = (UltraGrid) sender;
            // Only the left button changes the choice. Right clicks leave it as it is.
            if (e.Button == MouseButtons.Left)
            {

                // The mouse coordinates are relative to the grid, which is what the layout's UI
                // element expects.
                var uiElement = GridCuttingScenario.DisplayLayout.UIElement.ElementFromPoint(new Point(e.X, e.Y));
                if (uiElement != null)
                {
                    // Comes back null when the click lands on a header, scrollbar or empty area,
                    // and then nothing changes.
                    var row = (UltraGridRow) uiElement.GetContext(typeof (UltraGridRow));
                    int rowIndex = 0;
                    int groupRowIndex = 0;
                    if (row != null)
                    {
                        if (row.IsGroupByRow)
                        {
                            foreach (var childRow in row.ChildBands[0].Rows)
                            {
                                if ((bool) childRow.Cells["IsSelected"].Value == true)
                                {
                                    rowIndex = childRow.Index;
                                    groupRowIndex = row.Index;
                                    break;
                                }
                            }
                        }
                        else
                        {
                            // A child row's Index is its position within its product group.
                            rowIndex = row.Index;
                            groupRowIndex = row.ParentRow.Index;
                        }
                        // Clicking a scenario row chooses it. Clicking a product row re-applies
                        // that product's current choice and makes it the current product.
                        SelectScenario(groupRowIndex, rowIndex);
                    }
                }
            }
        }

        /// <summary>
        /// Selected.Rows[0] is the product row that SelectProduct keeps selected.
        /// </summary>
        private void openAllScenariosToolBarButton_Click(object sender, EventArgs e)
        {
            // Opens every scenario of the current product, not only the chosen one.
            UltraGridRow productRow = GridCuttingScenario.Selected.Rows[0];
            foreach (UltraGridRow scenario in productRow.ChildBands[0].Rows)
            {
                OpenScenarioForRowInMCP(scenario);
            }
        }

        private void GridCuttingScenario_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            OpenScenarioForRowInMCP(e.Row);
        }

        private void openScenarioToolBarButton_Click(object sender, EventArgs e)
        {
            UltraGridRow productRow = GridCuttingScenario.Selected.Rows[0];
            foreach (UltraGridRow scenario in productRow.ChildBands[0].Rows)
            {
                // Opens only the chosen scenario, which SelectScenario keeps to one per product.
                if ((bool)scenario.Cells["IsSelected"].Value == true)
                {
                    OpenScenarioForRowInMCP(scenario);
                }
            }
        }

        private void OpenScenarioForRowInMCP(UltraGridRow row)
        {
            // The null check covers rows that carry no list object, such as product group rows, so
            // double-clicking those opens nothing.
            var scenario = (Scenario)row.ListObject;
            if (scenario != null)
            {
                _presenter.LaunchManualCutPatternWindow(scenario);
            }
        }

        private void GridInventoryConsiderList_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Stock lengths are stored in the same millimetre unit as the scenario lengths and
            // shown in the same feet format.
            ConvertDecimalLengthToFeet("LengthInFeet", "DecimalLength", e);
        }

        /// <summary>
        /// The new scenario takes the slider value and the checkbox states currently shown.
        /// Afterwards the previously chosen row is selected again, so its settings are re-bound.
        /// </summary>
        private void BtnCreateNewScenario_Click(object sender, EventArgs e)
        {
            // The selected row is normally the product row, because SelectProduct selects group
            // rows only.
            UltraGridRow row = GridCuttingScenario.Selected.Rows[0];

            if (row.IsGroupByRow)
            {
                // Swaps to the chosen scenario of the product so that its product name and ID can
                // be read.
                row = GetSelectedScenarioFromGroupByRow(row);
            }

            Scenario scenario = (Scenario)row.ListObject;

            // The track bar runs from 0 to 4000 in steps marked every 500, and its current
            // position is sent even if it differs from the bound scenario's BoardPreference.
            _presenter.CreatNewScenarioViaScenariosScreen(scenario.ProductName, scenario.ProductID,
                boardPreferenceTrackBar.Value, BuildInventoryConsiderListFromGrid());

            // Re-selecting the old scenario rebinds the inventory, which reseeds the checkboxes
            // from that scenario's stored IsConsidered values.
            SelectScenario(row.ParentRow.Index, row.Index);
        }

        /// <summary>
        /// Returns null when no child of the product row is marked selected.
        /// </summary>
        private UltraGridRow GetSelectedScenarioFromGroupByRow(UltraGridRow scenarioRow)
        {
            UltraGridRow selectedChildRow = null;

            foreach (UltraGridRow row in scenarioRow.ChildBands[0].Rows)
            {
                if ((bool) row.Cells["IsSelected"].Value)
                {
                    selectedChildRow = row;
                    break;
                }
            }
            return selectedChildRow;
        }

        /// <summary>
        /// Only rows the filter leaves visible are sent. Each one is a deep copy carrying the
        /// on-screen checkbox, so the bound scenario's own list is not modified.
        /// </summary>
        private ProductLengthByLocationCollection BuildInventoryConsiderListFromGrid()
        {
            // Starts as a new collection, so the scenario's bound list is only read from.
            var considerList = new ProductLengthByLocationCollection();

            foreach (UltraGridRow row in GridInventoryConsiderList.Rows)
            {
                // Rows hidden by the location or quantity filters are left out of the new
                // scenario.
                if (!row.IsFilteredOut)
                {
                    var newProductLenth = (row.ListObject as ProductLengthByLocation).DeepCopy() as ProductLengthByLocation;
                    // The on-screen checkbox replaces the copied IsConsidered value, since
                    // IsConsidered itself is never edited in this grid.
                    newProductLenth.IsConsidered = (bool)row.Cells["IsConsideredDisplay"].Value;
                    considerList.Add(newProductLenth);
                }

            }

            return considerList;
        }

        /// <summary>
        /// IsConsideredDisplay is an unbound column. Seeding it from IsConsidered lets users toggle
        /// stock without touching the bound scenario.
        /// </summary>
        private void inventoryConsiderListBindingSource_DataSourceChanged(object sender, System.EventArgs e)
        {
            foreach (UltraGridRow row in GridInventoryConsiderList.Rows)
            {
                // For example, a row whose IsConsidered is false starts unchecked, even if it was
                // checked while another scenario was shown.
                row.Cells["IsConsideredDisplay"].Value = row.Cells["IsConsidered"].Value;
            }
        }

        /// <summary>
        /// Rows hidden by the filter keep their current state.
        /// </summary>
        [CommandHandler("InventoryConsiderListSelectAll")]
        public void SelectAll_Click(object sender, EventArgs e)
        {
            foreach (UltraGridRow row in GridInventoryConsiderList.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    row.Cells["IsConsideredDisplay"].Value = true;
                }
            }
        }

        [CommandHandler("InventoryConsiderListDeSelectAll")]
        public void ClearAll_Click(object sender, EventArgs e)
        {
            // Mirrors SelectAll_Click: only visible rows are unchecked, and hidden rows keep their
            // state.
            foreach (UltraGridRow row in GridInventoryConsiderList.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    row.Cells["IsConsideredDisplay"].Value = false;
                }
            }
        }

        /// <summary>
        /// Only a commit that succeeded sets the Commit flag and closes, keeping the output folder.
        /// A failed one is reported, and the dialog stays open with Commit enabled again.
        /// </summary>
        private void BtnCommit_Click(object sender, EventArgs e)
        {
            try
            {
                // Disabled while the batch runs so a second click cannot start a second commit.
                BtnCommit.Enabled = false;
                // Sends one key per chosen scenario. With three products that is normally three
                // keys.
                if (_presenter.CommitBatch(GetSelectedScenarioKeys()))
                {
                    // FormClosed reads this flag to decide whether to keep the output folder.
                    _presenter.ScenariosWorkItem.State["Commit"] = "true";
                    Close();
                    return;
                }
            }
            catch (Exception ex)
            {
                // A thrown error goes to the shared exception service and then falls through to
                // re-enable the button.
                _presenter.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }

            // Reached when CommitBatch returns false or throws.
            BtnCommit.Enabled = true;
        }

        protected List<StructScenarioKey> GetSelectedScenarioKeys()
        {
            var scenarioKeys = new List<StructScenarioKey>();
            foreach (UltraGridRow row in GridCuttingScenario.Rows)
            {
                foreach (UltraGridRow childRow in row.ChildBands[0].Rows)
                {
                    // Picks up every row whose IsSelected is true, so a product with more than one
                    // checked row would send more than one key.
                    if ((bool)childRow.Cells["IsSelected"].Value)
                    {
                        var scenario = (Scenario)childRow.ListObject;
                        // A key pairs the product ID with the scenario ID.
                        scenarioKeys.Add(new StructScenarioKey(scenario.ProductID, scenario.ScenarioID));
                    }
                }
            }

            return scenarioKeys;
        }

        /// <summary>
        /// Without a "true" Commit flag, closing by Cancel or by the window button deletes the
        /// final output directory.
        /// </summary>
        private void CutOptimizationScenariosView_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Runs on every close path, before the flag is checked.
            _presenter.OnCloseView();
            // The entry is null when neither Commit nor Cancel set it, for example when the
            // window's close button is used. The comparison is case-sensitive, so only exactly
            // "true" keeps the folder.
            if (_presenter.ScenariosWorkItem.State["Commit"] != null &&
                ((string)_presenter.ScenariosWorkItem.State["Commit"]).Equals("true"))
            {
                return;
            }

            // Deletes the FinalDirectory of the OutputDirectory instance.
            bribeLioUtility.DeleteFolder(OutputDirectory.GetInstance().FinalDirectory);
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            // Writing "false" makes the FormClosed check fail, so closing through Cancel deletes
            // the output folder.
            _presenter.ScenariosWorkItem.State["Commit"] = "false";
        }

        /// <summary>
        /// "Default" is a drop-down entry added by BeforeRowFilterDropDownPopulate. It is replaced
        /// with the configured locations, ORed, plus Quantity &gt; 0, the same as the filter set in
        /// OnLoad.
        /// </summary>
        private void GridInventoryConsiderList_BeforeRowFilterChanged(object sender, BeforeRowFilterChangedEventArgs e)
        {
            var grid = (UltraGrid) sender;

            // The Count check guards the [0] index. Only a filter whose first condition is
            // "Default" is rewritten, and any other pick passes through unchanged.
            if (e.NewColumnFilter.FilterConditions.Count > 0 && 
                e.NewColumnFilter.FilterConditions[0].CompareValue.Equals("Default"))
            {
                // Clears the filters on every column, including ones the user set earlier, before
                // the default ones are rebuilt.
                grid.DisplayLayout.Bands[0].ColumnFilters.ClearAllFilters();
                // Removes the "Default" condition itself so it is never matched against real
                // Location values.
                e.NewColumnFilter.ClearFilterConditions();

                // An empty location array leaves the Location filter empty, so no rows are limited
                // by location or quantity.
                var locations = _presenter.GetDefaultLocationsFromConfig();
                foreach (var location in locations)
                {
                    // Location conditions go on the pending filter, which the grid applies after
                    // this handler returns.
                    e.NewColumnFilter.FilterConditions.Add(FilterComparisionOperator.Equals, location);
                    // Quantity conditions go straight onto the band, because only the Location
                    // filter is pending in this event.
                    grid.DisplayLayout.Bands[0].ColumnFilters["Quantity"].FilterConditions.Add(FilterComparisionOperator.GreaterThan, 0);
                }
                
                e.NewColumnFilter.LogicalOperator= FilterLogicalOperator.Or;
            }
        }

        private void GridInventoryConsiderList_BeforeRowFilterDropDownPopulate(object sender, BeforeRowFilterDropDownPopulateEventArgs e)
        {
            if (e.Column.Key == "Location")
            {
                // Adds the "Default" entry to the Location drop-down only. Other columns get their
                // usual values.
                e.ValueList.ValueListItems.Add("Default");
            }
        }
        /// <summary>
        /// Stock hidden by a filter is unchecked, so it is not still counted if the filter is later
        /// removed.
        /// </summary>
        private void GridInventoryConsiderList_AfterRowFilterChanged(object sender, AfterRowFilterChangedEventArgs e)
        {
            // Checks every inventory row after each filter change.
            foreach (var row in GridInventoryConsiderList.Rows)
            {
                if (row.IsFilteredOut)
                {
                    // Only the display column is cleared, so the bound IsConsidered values stay as
                    // they were.
                    row.Cells["IsConsideredDisplay"].Value = false;
                }
            }
        }

        #endregion
		#region Protected Methods

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
			// The presenter is disposed with the view because the view owns it once it is
			// injected.
			if (disposing)
            {
			    // The presenter is disposed before the designer components, and base.Dispose runs
			    // last.
			    if (_presenter != null)
                {
					_presenter.Dispose();
				}

				if (components != null)
                {
					components.Dispose();
				}

			}
			// Runs even when disposing is false, so the base class can release its own resources.
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>

		private void InitializeComponent() {
		    this.components = new System.ComponentModel.Container();
		    System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CutOptimizationScenariosView));
		    Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Scenario", -1);
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BlockingLength");
		    Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BlockingPieces");
		    Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutLength");
		    Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EntityAction");
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WasteLength");
		    Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PrepullLength");
		    Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WastePieces");
		    Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ScenarioID");
		    Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsValid");
		    Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("InventoryPieces", -1, ((object)(null)), 1, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
		    Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ScenarioSettings");
		    Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutPieces");
		    Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductName", -1, ((object)(null)), 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, true);
		    Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn14 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WastePercentage");
		    Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn15 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BlockingPercentage");
		    Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn16 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PrepullPieces");
		    Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn17 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutPercentage");
		    Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn18 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductID");
		    Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn19 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DropsPieces");
		    Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn20 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PrepullPercentage");
		    Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn21 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DropsLength");
		    Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn22 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DropsPercentage");
		    Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn23 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("InventoryLabel", 0);
		    Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn24 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WasteLabel", 1);
		    Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn25 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DropsLabel", 2);
		    Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn26 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BlockingLabel", 3);
		    Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn27 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PrepullLabel", 4);
		    Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn28 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutLabel", 5);
		    Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn29 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WasteLengthInFeet", 6);
		    Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn30 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DropsLengthInFeet", 7);
		    Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn31 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BlockingLengthInFeet", 8);
		    Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn32 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PrepullLengthInFeet", 9);
		    Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn33 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsSelected", 10);
		    Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn34 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutLengthInFeet", 11);
		    Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("ProductLengthByLocation", -1);
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn35 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductSKU");
		    Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn36 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("UnitSize");
		    Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn37 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsConsidered");
		    Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn38 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EntityAction");
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn39 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity");
		    Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance88 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn40 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Used");
		    Infragistics.Win.Appearance appearance89 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance90 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn41 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductDescription");
		    Infragistics.Win.Appearance appearance91 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn42 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("InStock");
		    Infragistics.Win.Appearance appearance92 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn43 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductItemId");
		    Infragistics.Win.Appearance appearance93 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn44 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OriginalProductQuantity");
		    Infragistics.Win.Appearance appearance94 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn45 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Allocated");
		    Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn46 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductId");
		    Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn47 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthUOM");
		    Infragistics.Win.Appearance appearance97 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn48 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Location");
		    Infragistics.Win.Appearance appearance98 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn49 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DecimalLength");
		    Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn50 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthDescription");
		    Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn51 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthInFeet", 0, ((object)(null)), 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, false);
		    Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn52 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsConsideredDisplay", 1);
		    Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance107 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance108 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance109 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance110 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance111 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance112 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance113 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance114 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance116 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance117 = new Infragistics.Win.Appearance();
		    this.toolStrip1 = new System.Windows.Forms.ToolStrip();
		    this.openScenarioToolBarButton = new System.Windows.Forms.ToolStripButton();
		    this.openAllScenariosToolBarButton = new System.Windows.Forms.ToolStripButton();
		    this.PanelCuttingScenarios = new System.Windows.Forms.Panel();
		    this.GridCuttingScenario = new Infragistics.Win.UltraWinGrid.UltraGrid();
		    this.scenarioCollectionBindingSource = new System.Windows.Forms.BindingSource(this.components);
		    this.lblCuttingScenarios = new Infragistics.Win.Misc.UltraLabel();
		    this.splitter1 = new System.Windows.Forms.Splitter();
		    this.panel1 = new System.Windows.Forms.Panel();
		    this.grpBxSettings = new Infragistics.Win.Misc.UltraGroupBox();
		    this.grpOptimizationOptions = new Infragistics.Win.Misc.UltraGroupBox();
		    this.lblLonger = new Infragistics.Win.Misc.UltraLabel();
		    this.lblShorter = new Infragistics.Win.Misc.UltraLabel();
		    this.lblBoardPreference = new Infragistics.Win.Misc.UltraLabel();
		    this.boardPreferenceTrackBar = new System.Windows.Forms.TrackBar();
		    this.BtnCreateNewScenario = new Infragistics.Win.Misc.UltraButton();
		    this.panel2 = new System.Windows.Forms.Panel();
		    this.GridInventoryConsiderList = new Infragistics.Win.UltraWinGrid.UltraGrid();
		    this.inventoryConsiderListBindingSource = new System.Windows.Forms.BindingSource(this.components);
		    this.lblInventory = new Infragistics.Win.Misc.UltraLabel();
		    this.lblScenarioSettingsHeader = new Infragistics.Win.Misc.UltraLabel();
		    this.BtnCancel = new Infragistics.Win.Misc.UltraButton();
		    this.BtnCommit = new Infragistics.Win.Misc.UltraButton();
		    this.toolStrip1.SuspendLayout();
		    this.PanelCuttingScenarios.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.GridCuttingScenario)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.scenarioCollectionBindingSource)).BeginInit();
		    this.panel1.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.grpBxSettings)).BeginInit();
		    this.grpBxSettings.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.grpOptimizationOptions)).BeginInit();
		    this.grpOptimizationOptions.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.boardPreferenceTrackBar)).BeginInit();
		    this.panel2.SuspendLayout();
		    ((System.ComponentModel.ISupportInitialize)(this.GridInventoryConsiderList)).BeginInit();
		    ((System.ComponentModel.ISupportInitialize)(this.inventoryConsiderListBindingSource)).BeginInit();
		    this.SuspendLayout();
		    // 
		    // toolStrip1
		    // 
		    this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.openScenarioToolBarButton,
            this.openAllScenariosToolBarButton});
		    this.toolStrip1.Location = new System.Drawing.Point(0, 0);
		    this.toolStrip1.Name = "toolStrip1";
		    this.toolStrip1.Size = new System.Drawing.Size(957, 25);
		    this.toolStrip1.TabIndex = 0;
		    this.toolStrip1.Text = "toolStrip1";
		    // 
		    // openScenarioToolBarButton
		    // 
		    this.openScenarioToolBarButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
		    this.openScenarioToolBarButton.Image = ((System.Drawing.Image)(resources.GetObject("openScenarioToolBarButton.Image")));
		    this.openScenarioToolBarButton.ImageTransparentColor = System.Drawing.Color.Magenta;
		    this.openScenarioToolBarButton.Name = "openScenarioToolBarButton";
		    this.openScenarioToolBarButton.Size = new System.Drawing.Size(81, 22);
		    this.openScenarioToolBarButton.Text = "Open Scenario";
		    this.openScenarioToolBarButton.Click += new System.EventHandler(this.openScenarioToolBarButton_Click);
		    // 
		    // openAllScenariosToolBarButton
		    // 
		    this.openAllScenariosToolBarButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
		    this.openAllScenariosToolBarButton.Image = ((System.Drawing.Image)(resources.GetObject("openAllScenariosToolBarButton.Image")));
		    this.openAllScenariosToolBarButton.ImageTransparentColor = System.Drawing.Color.Magenta;
		    this.openAllScenariosToolBarButton.Name = "openAllScenariosToolBarButton";
		    this.openAllScenariosToolBarButton.Size = new System.Drawing.Size(100, 22);
		    this.openAllScenariosToolBarButton.Text = "Open All Scenarios";
		    this.openAllScenariosToolBarButton.Click += new System.EventHandler(this.openAllScenariosToolBarButton_Click);
		    // 
		    // PanelCuttingScenarios
		    // 
		    this.PanelCuttingScenarios.Controls.Add(this.GridCuttingScenario);
		    this.PanelCuttingScenarios.Controls.Add(this.lblCuttingScenarios);
		    this.PanelCuttingScenarios.Dock = System.Windows.Forms.DockStyle.Top;
		    this.PanelCuttingScenarios.Location = new System.Drawing.Point(0, 25);
		    this.PanelCuttingScenarios.Name = "PanelCuttingScenarios";
		    this.PanelCuttingScenarios.Size = new System.Drawing.Size(957, 308);
		    this.PanelCuttingScenarios.TabIndex = 1;
		    // 
		    // GridCuttingScenario
		    // 
		    this.GridCuttingScenario.DataSource = this.scenarioCollectionBindingSource;
		    appearance1.BackColor = System.Drawing.SystemColors.Window;
		    appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
		    this.GridCuttingScenario.DisplayLayout.Appearance = appearance1;
			ultraGridColumn1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance2.TextHAlignAsString = "Left";
			appearance2.TextVAlignAsString = "Middle";
			ultraGridColumn1.CellAppearance = appearance2;
			appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn1.Header.Appearance = appearance3;
			ultraGridColumn1.Header.Caption = "Length";
			ultraGridColumn1.Header.VisiblePosition = 16;
			ultraGridColumn1.Hidden = true;
			ultraGridColumn1.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn1.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn1.RowLayoutColumnInfo.OriginX = 31;
			ultraGridColumn1.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(58, 16);
			ultraGridColumn1.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(58, 24);
			ultraGridColumn1.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn1.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn2.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance4.TextHAlignAsString = "Left";
			appearance4.TextVAlignAsString = "Middle";
			ultraGridColumn2.CellAppearance = appearance4;
			appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn2.Header.Appearance = appearance5;
			ultraGridColumn2.Header.Caption = "Pieces";
			ultraGridColumn2.Header.VisiblePosition = 15;
			ultraGridColumn2.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn2.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn2.RowLayoutColumnInfo.OriginX = 14;
			ultraGridColumn2.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn2.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(28, 24);
			ultraGridColumn2.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn2.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(128)))));
			appearance6.TextHAlignAsString = "Left";
			appearance6.TextVAlignAsString = "Middle";
			ultraGridColumn3.CellAppearance = appearance6;
			appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance7.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(128)))));
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn3.Header.Appearance = appearance7;
			ultraGridColumn3.Header.Caption = "Length";
			ultraGridColumn3.Header.VisiblePosition = 1;
			ultraGridColumn3.Hidden = true;
			ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn3.RowLayoutColumnInfo.OriginX = 11;
			ultraGridColumn3.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(68, 16);
			ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(68, 24);
			ultraGridColumn3.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn3.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn4.Header.VisiblePosition = 3;
			ultraGridColumn4.Hidden = true;
			ultraGridColumn5.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance8.TextHAlignAsString = "Left";
			appearance8.TextVAlignAsString = "Middle";
			ultraGridColumn5.CellAppearance = appearance8;
			appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance9.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn5.Header.Appearance = appearance9;
			ultraGridColumn5.Header.Caption = "Length";
			ultraGridColumn5.Header.VisiblePosition = 8;
			ultraGridColumn5.Hidden = true;
			ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn5.RowLayoutColumnInfo.OriginX = 16;
			ultraGridColumn5.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(63, 16);
			ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(57, 24);
			ultraGridColumn5.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn5.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn6.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance10.TextHAlignAsString = "Left";
			appearance10.TextVAlignAsString = "Middle";
			ultraGridColumn6.CellAppearance = appearance10;
			appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance11.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn6.Header.Appearance = appearance11;
			ultraGridColumn6.Header.Caption = "Length";
			ultraGridColumn6.Header.VisiblePosition = 19;
			ultraGridColumn6.Hidden = true;
			ultraGridColumn6.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn6.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn6.RowLayoutColumnInfo.OriginX = 38;
			ultraGridColumn6.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(61, 16);
			ultraGridColumn6.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(56, 24);
			ultraGridColumn6.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn6.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn7.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance12.TextHAlignAsString = "Left";
			appearance12.TextVAlignAsString = "Middle";
			ultraGridColumn7.CellAppearance = appearance12;
			appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance13.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn7.Header.Appearance = appearance13;
			ultraGridColumn7.Header.Caption = "Pieces";
			ultraGridColumn7.Header.VisiblePosition = 7;
			ultraGridColumn7.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn7.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn7.RowLayoutColumnInfo.OriginX = 8;
			ultraGridColumn7.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn7.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(56, 24);
			ultraGridColumn7.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn7.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance14.TextHAlignAsString = "Left";
			appearance14.TextVAlignAsString = "Middle";
			ultraGridColumn8.CellAppearance = appearance14;
			appearance15.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn8.Header.Appearance = appearance15;
			ultraGridColumn8.Header.Caption = "Scenario";
			ultraGridColumn8.Header.VisiblePosition = 0;
			ultraGridColumn8.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(62, 18);
			ultraGridColumn8.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(60, 48);
			ultraGridColumn8.RowLayoutColumnInfo.OriginX = 2;
			ultraGridColumn8.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(61, 16);
			ultraGridColumn8.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(61, 48);
			ultraGridColumn8.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn8.RowLayoutColumnInfo.SpanY = 3;
			appearance16.TextHAlignAsString = "Left";
			appearance16.TextVAlignAsString = "Middle";
			ultraGridColumn9.CellAppearance = appearance16;
			appearance17.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn9.Header.Appearance = appearance17;
			ultraGridColumn9.Header.VisiblePosition = 9;
			ultraGridColumn9.Hidden = true;
			ultraGridColumn9.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn9.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(58, 16);
			ultraGridColumn9.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(56, 24);
			ultraGridColumn10.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(213)))), ((int)(((byte)(249)))), ((int)(((byte)(213)))));
			appearance18.TextHAlignAsString = "Left";
			appearance18.TextVAlignAsString = "Middle";
			ultraGridColumn10.CellAppearance = appearance18;
			appearance19.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(213)))), ((int)(((byte)(249)))), ((int)(((byte)(213)))));
			appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance19.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn10.Header.Appearance = appearance19;
			ultraGridColumn10.Header.Caption = "Pieces";
			ultraGridColumn10.Header.VisiblePosition = 4;
			ultraGridColumn10.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn10.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn10.RowLayoutColumnInfo.OriginX = 4;
			ultraGridColumn10.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn10.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(51, 24);
			ultraGridColumn10.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn10.RowLayoutColumnInfo.SpanY = 2;
			appearance20.TextHAlignAsString = "Left";
			appearance20.TextVAlignAsString = "Middle";
			ultraGridColumn11.CellAppearance = appearance20;
			appearance21.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn11.Header.Appearance = appearance21;
			ultraGridColumn11.Header.VisiblePosition = 11;
			ultraGridColumn11.Hidden = true;
			ultraGridColumn11.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn11.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn11.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(110, 16);
			ultraGridColumn11.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(107, 24);
			ultraGridColumn12.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance22.TextHAlignAsString = "Left";
			appearance22.TextVAlignAsString = "Middle";
			ultraGridColumn12.CellAppearance = appearance22;
			appearance23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance23.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn12.Header.Appearance = appearance23;
			ultraGridColumn12.Header.Caption = "Pieces";
			ultraGridColumn12.Header.VisiblePosition = 5;
			ultraGridColumn12.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn12.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn12.RowLayoutColumnInfo.OriginX = 6;
			ultraGridColumn12.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn12.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn12.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(47, 24);
			ultraGridColumn12.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn12.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance24.TextHAlignAsString = "Left";
			appearance24.TextVAlignAsString = "Middle";
			ultraGridColumn13.CellAppearance = appearance24;
			appearance25.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn13.Header.Appearance = appearance25;
			ultraGridColumn13.Header.VisiblePosition = 2;
			ultraGridColumn13.Hidden = true;
			ultraGridColumn13.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn13.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn13.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 16);
			ultraGridColumn13.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(97, 24);
			ultraGridColumn14.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance26.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance26.TextHAlignAsString = "Left";
			appearance26.TextVAlignAsString = "Middle";
			ultraGridColumn14.CellAppearance = appearance26;
			ultraGridColumn14.Format = "p1";
			appearance27.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance27.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn14.Header.Appearance = appearance27;
			ultraGridColumn14.Header.Caption = "%";
			ultraGridColumn14.Header.VisiblePosition = 10;
			ultraGridColumn14.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(48, 18);
			ultraGridColumn14.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(47, 24);
			ultraGridColumn14.RowLayoutColumnInfo.OriginX = 10;
			ultraGridColumn14.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn14.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(47, 16);
			ultraGridColumn14.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(14, 24);
			ultraGridColumn14.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn14.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn14.Width = 37;
			ultraGridColumn15.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance28.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance28.TextHAlignAsString = "Left";
			appearance28.TextVAlignAsString = "Middle";
			ultraGridColumn15.CellAppearance = appearance28;
			ultraGridColumn15.Format = "p1";
			appearance29.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance29.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn15.Header.Appearance = appearance29;
			ultraGridColumn15.Header.Caption = "%";
			ultraGridColumn15.Header.VisiblePosition = 17;
			ultraGridColumn15.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(48, 18);
			ultraGridColumn15.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(46, 24);
			ultraGridColumn15.RowLayoutColumnInfo.OriginX = 17;
			ultraGridColumn15.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn15.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(47, 16);
			ultraGridColumn15.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(14, 24);
			ultraGridColumn15.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn15.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn15.Width = 34;
			ultraGridColumn16.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance30.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance30.TextHAlignAsString = "Left";
			appearance30.TextVAlignAsString = "Middle";
			ultraGridColumn16.CellAppearance = appearance30;
			appearance31.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance31.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn16.Header.Appearance = appearance31;
			ultraGridColumn16.Header.Caption = "Pieces";
			ultraGridColumn16.Header.VisiblePosition = 18;
			ultraGridColumn16.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn16.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn16.RowLayoutColumnInfo.OriginX = 18;
			ultraGridColumn16.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn16.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn16.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(51, 24);
			ultraGridColumn16.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn16.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn17.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn17.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(128)))));
			appearance32.TextHAlignAsString = "Left";
			appearance32.TextVAlignAsString = "Middle";
			ultraGridColumn17.CellAppearance = appearance32;
			ultraGridColumn17.Format = "p1";
			appearance33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance33.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn17.Header.Appearance = appearance33;
			ultraGridColumn17.Header.Caption = "%";
			ultraGridColumn17.Header.VisiblePosition = 6;
			ultraGridColumn17.Hidden = true;
			ultraGridColumn17.MaskInput = "";
			ultraGridColumn17.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn17.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn17.RowLayoutColumnInfo.OriginX = 11;
			ultraGridColumn17.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn17.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(35, 16);
			ultraGridColumn17.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(27, 24);
			ultraGridColumn17.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn17.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn17.Width = 35;
			ultraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance34.TextHAlignAsString = "Left";
			appearance34.TextVAlignAsString = "Middle";
			ultraGridColumn18.CellAppearance = appearance34;
			appearance35.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn18.Header.Appearance = appearance35;
			ultraGridColumn18.Header.VisiblePosition = 21;
			ultraGridColumn18.Hidden = true;
			ultraGridColumn18.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn18.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(75, 16);
			ultraGridColumn18.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(74, 24);
			ultraGridColumn19.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn19.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance36.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance36.TextHAlignAsString = "Left";
			appearance36.TextVAlignAsString = "Middle";
			ultraGridColumn19.CellAppearance = appearance36;
			appearance37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance37.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn19.Header.Appearance = appearance37;
			ultraGridColumn19.Header.Caption = "Pieces";
			ultraGridColumn19.Header.VisiblePosition = 12;
			ultraGridColumn19.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn19.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn19.RowLayoutColumnInfo.OriginX = 11;
			ultraGridColumn19.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn19.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn19.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(57, 24);
			ultraGridColumn19.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn19.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn20.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn20.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance38.TextHAlignAsString = "Left";
			appearance38.TextVAlignAsString = "Middle";
			ultraGridColumn20.CellAppearance = appearance38;
			ultraGridColumn20.Format = "p1";
			appearance39.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance39.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn20.Header.Appearance = appearance39;
			ultraGridColumn20.Header.Caption = "%";
			ultraGridColumn20.Header.VisiblePosition = 20;
			ultraGridColumn20.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(48, 18);
			ultraGridColumn20.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(46, 24);
			ultraGridColumn20.RowLayoutColumnInfo.OriginX = 20;
			ultraGridColumn20.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn20.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(47, 16);
			ultraGridColumn20.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(14, 24);
			ultraGridColumn20.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn20.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn20.Width = 30;
			ultraGridColumn21.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn21.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance40.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance40.TextHAlignAsString = "Left";
			appearance40.TextVAlignAsString = "Middle";
			ultraGridColumn21.CellAppearance = appearance40;
			appearance41.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance41.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn21.Header.Appearance = appearance41;
			ultraGridColumn21.Header.Caption = "Length";
			ultraGridColumn21.Header.VisiblePosition = 13;
			ultraGridColumn21.Hidden = true;
			ultraGridColumn21.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn21.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn21.RowLayoutColumnInfo.OriginX = 24;
			ultraGridColumn21.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn21.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn21.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(57, 24);
			ultraGridColumn21.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn21.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn22.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn22.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance42.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance42.TextHAlignAsString = "Left";
			appearance42.TextVAlignAsString = "Middle";
			ultraGridColumn22.CellAppearance = appearance42;
			ultraGridColumn22.Format = "p1";
			appearance43.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance43.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn22.Header.Appearance = appearance43;
			ultraGridColumn22.Header.Caption = "%";
			ultraGridColumn22.Header.VisiblePosition = 14;
			ultraGridColumn22.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(48, 18);
			ultraGridColumn22.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(46, 24);
			ultraGridColumn22.RowLayoutColumnInfo.OriginX = 13;
			ultraGridColumn22.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(47, 16);
			ultraGridColumn22.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(14, 24);
			ultraGridColumn22.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn22.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn22.Width = 14;
			ultraGridColumn23.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance44.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(213)))), ((int)(((byte)(249)))), ((int)(((byte)(213)))));
			appearance44.TextHAlignAsString = "Left";
			appearance44.TextVAlignAsString = "Middle";
			ultraGridColumn23.CellAppearance = appearance44;
			appearance45.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(213)))), ((int)(((byte)(249)))), ((int)(((byte)(213)))));
			appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance45.TextHAlignAsString = "Center";
			appearance45.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn23.Header.Appearance = appearance45;
			ultraGridColumn23.Header.Caption = "Inventory";
			ultraGridColumn23.Header.VisiblePosition = 22;
			ultraGridColumn23.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 0);
			ultraGridColumn23.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn23.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn23.RowLayoutColumnInfo.OriginX = 4;
			ultraGridColumn23.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn23.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(51, 16);
			ultraGridColumn23.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(51, 24);
			ultraGridColumn23.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn23.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn23.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn24.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance46.TextHAlignAsString = "Left";
			appearance46.TextVAlignAsString = "Middle";
			ultraGridColumn24.CellAppearance = appearance46;
			appearance47.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance47.TextHAlignAsString = "Center";
			appearance47.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn24.Header.Appearance = appearance47;
			ultraGridColumn24.Header.Caption = "Waste";
			ultraGridColumn24.Header.VisiblePosition = 23;
			ultraGridColumn24.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(168, 0);
			ultraGridColumn24.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(165, 24);
			ultraGridColumn24.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn24.RowLayoutColumnInfo.OriginX = 8;
			ultraGridColumn24.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn24.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(167, 0);
			ultraGridColumn24.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(107, 24);
			ultraGridColumn24.RowLayoutColumnInfo.SpanX = 3;
			ultraGridColumn24.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn24.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn25.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance48.TextHAlignAsString = "Left";
			appearance48.TextVAlignAsString = "Middle";
			ultraGridColumn25.CellAppearance = appearance48;
			appearance49.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance49.TextHAlignAsString = "Center";
			appearance49.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn25.Header.Appearance = appearance49;
			ultraGridColumn25.Header.Caption = "Drops";
			ultraGridColumn25.Header.VisiblePosition = 24;
			ultraGridColumn25.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(168, 0);
			ultraGridColumn25.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(164, 24);
			ultraGridColumn25.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn25.RowLayoutColumnInfo.OriginX = 11;
			ultraGridColumn25.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn25.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(167, 16);
			ultraGridColumn25.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(52, 24);
			ultraGridColumn25.RowLayoutColumnInfo.SpanX = 3;
			ultraGridColumn25.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn25.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn26.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance50.TextHAlignAsString = "Left";
			appearance50.TextVAlignAsString = "Middle";
			ultraGridColumn26.CellAppearance = appearance50;
			appearance51.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance51.TextHAlignAsString = "Center";
			appearance51.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn26.Header.Appearance = appearance51;
			ultraGridColumn26.Header.Caption = "Blocking";
			ultraGridColumn26.Header.VisiblePosition = 25;
			ultraGridColumn26.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(168, 0);
			ultraGridColumn26.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(164, 24);
			ultraGridColumn26.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn26.RowLayoutColumnInfo.OriginX = 14;
			ultraGridColumn26.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn26.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(167, 0);
			ultraGridColumn26.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(130, 24);
			ultraGridColumn26.RowLayoutColumnInfo.SpanX = 4;
			ultraGridColumn26.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn26.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn27.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance52.TextHAlignAsString = "Left";
			appearance52.TextVAlignAsString = "Middle";
			ultraGridColumn27.CellAppearance = appearance52;
			appearance53.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance53.TextHAlignAsString = "Center";
			appearance53.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn27.Header.Appearance = appearance53;
			ultraGridColumn27.Header.Caption = "Prepull";
			ultraGridColumn27.Header.VisiblePosition = 26;
			ultraGridColumn27.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(168, 0);
			ultraGridColumn27.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(164, 24);
			ultraGridColumn27.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn27.RowLayoutColumnInfo.OriginX = 18;
			ultraGridColumn27.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn27.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(63, 0);
			ultraGridColumn27.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(63, 24);
			ultraGridColumn27.RowLayoutColumnInfo.SpanX = 3;
			ultraGridColumn27.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn27.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn28.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn28.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			ultraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance54.TextHAlignAsString = "Left";
			appearance54.TextVAlignAsString = "Middle";
			ultraGridColumn28.CellAppearance = appearance54;
			appearance55.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance55.TextHAlignAsString = "Center";
			appearance55.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn28.Header.Appearance = appearance55;
			ultraGridColumn28.Header.Caption = "Cut";
			ultraGridColumn28.Header.Fixed = true;
			ultraGridColumn28.Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button;
			ultraGridColumn28.Header.VisiblePosition = 27;
			ultraGridColumn28.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(121, 0);
			ultraGridColumn28.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(118, 24);
			ultraGridColumn28.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
			ultraGridColumn28.RowLayoutColumnInfo.OriginX = 6;
			ultraGridColumn28.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(121, 16);
			ultraGridColumn28.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(83, 24);
			ultraGridColumn28.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn28.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn28.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
			ultraGridColumn29.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn29.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance56.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance56.TextHAlignAsString = "Left";
			appearance56.TextVAlignAsString = "Middle";
			ultraGridColumn29.CellAppearance = appearance56;
			appearance57.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance57.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn29.Header.Appearance = appearance57;
			ultraGridColumn29.Header.Caption = "Length";
			ultraGridColumn29.Header.VisiblePosition = 28;
			ultraGridColumn29.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn29.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn29.RowLayoutColumnInfo.OriginX = 9;
			ultraGridColumn29.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 16);
			ultraGridColumn29.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(48, 24);
			ultraGridColumn29.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn29.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn30.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance58.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance58.TextHAlignAsString = "Left";
			appearance58.TextVAlignAsString = "Middle";
			ultraGridColumn30.CellAppearance = appearance58;
			appearance59.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance59.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn30.Header.Appearance = appearance59;
			ultraGridColumn30.Header.Caption = "Length";
			ultraGridColumn30.Header.VisiblePosition = 29;
			ultraGridColumn30.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn30.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn30.RowLayoutColumnInfo.OriginX = 12;
			ultraGridColumn30.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 0);
			ultraGridColumn30.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(57, 24);
			ultraGridColumn30.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn30.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn31.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance60.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance60.TextHAlignAsString = "Left";
			appearance60.TextVAlignAsString = "Middle";
			ultraGridColumn31.CellAppearance = appearance60;
			appearance61.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(236)))), ((int)(((byte)(242)))));
			appearance61.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance61.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn31.Header.Appearance = appearance61;
			ultraGridColumn31.Header.Caption = "Length";
			ultraGridColumn31.Header.VisiblePosition = 30;
			ultraGridColumn31.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn31.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn31.RowLayoutColumnInfo.OriginX = 16;
			ultraGridColumn31.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 0);
			ultraGridColumn31.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(54, 24);
			ultraGridColumn31.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn31.RowLayoutColumnInfo.SpanY = 2;
			ultraGridColumn32.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance62.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance62.TextHAlignAsString = "Left";
			appearance62.TextVAlignAsString = "Middle";
			ultraGridColumn32.CellAppearance = appearance62;
			appearance63.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(225)))), ((int)(((byte)(170)))));
			appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance63.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn32.Header.Appearance = appearance63;
			ultraGridColumn32.Header.Caption = "Length";
			ultraGridColumn32.Header.VisiblePosition = 31;
			ultraGridColumn32.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn32.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn32.RowLayoutColumnInfo.OriginX = 19;
			ultraGridColumn32.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn32.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 0);
			ultraGridColumn32.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(46, 24);
			ultraGridColumn32.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn32.RowLayoutColumnInfo.SpanY = 2;
			appearance64.TextHAlignAsString = "Left";
			appearance64.TextVAlignAsString = "Middle";
			ultraGridColumn33.CellAppearance = appearance64;
			ultraGridColumn33.DataType = typeof(bool);
			ultraGridColumn33.DefaultCellValue = true;
			appearance65.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn33.Header.Appearance = appearance65;
			ultraGridColumn33.Header.Caption = "";
			ultraGridColumn33.Header.VisiblePosition = 32;
			ultraGridColumn33.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(29, 18);
			ultraGridColumn33.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(44, 48);
			ultraGridColumn33.RowLayoutColumnInfo.OriginX = 0;
			ultraGridColumn33.RowLayoutColumnInfo.OriginY = 0;
			ultraGridColumn33.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(29, 16);
			ultraGridColumn33.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(0, 48);
			ultraGridColumn33.RowLayoutColumnInfo.SpanX = 2;
			ultraGridColumn33.RowLayoutColumnInfo.SpanY = 4;
			ultraGridColumn34.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			ultraGridColumn34.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance66.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance66.TextHAlignAsString = "Left";
			appearance66.TextVAlignAsString = "Middle";
			ultraGridColumn34.CellAppearance = appearance66;
			appearance67.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(236)))), ((int)(((byte)(215)))), ((int)(((byte)(187)))));
			appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance67.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn34.Header.Appearance = appearance67;
			ultraGridColumn34.Header.Caption = "Length";
			ultraGridColumn34.Header.VisiblePosition = 33;
			ultraGridColumn34.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(61, 18);
			ultraGridColumn34.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(59, 24);
			ultraGridColumn34.RowLayoutColumnInfo.OriginX = 7;
			ultraGridColumn34.RowLayoutColumnInfo.OriginY = 2;
			ultraGridColumn34.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(60, 0);
			ultraGridColumn34.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(33, 24);
			ultraGridColumn34.RowLayoutColumnInfo.SpanX = 1;
			ultraGridColumn34.RowLayoutColumnInfo.SpanY = 2;
			ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9,
            ultraGridColumn10,
            ultraGridColumn11,
            ultraGridColumn12,
            ultraGridColumn13,
            ultraGridColumn14,
            ultraGridColumn15,
            ultraGridColumn16,
            ultraGridColumn17,
            ultraGridColumn18,
            ultraGridColumn19,
            ultraGridColumn20,
            ultraGridColumn21,
            ultraGridColumn22,
            ultraGridColumn23,
            ultraGridColumn24,
            ultraGridColumn25,
            ultraGridColumn26,
            ultraGridColumn27,
            ultraGridColumn28,
            ultraGridColumn29,
            ultraGridColumn30,
            ultraGridColumn31,
            ultraGridColumn32,
            ultraGridColumn33,
            ultraGridColumn34});
			ultraGridBand1.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
			ultraGridBand1.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
			ultraGridBand1.UseRowLayout = true;
			this.GridCuttingScenario.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
			this.GridCuttingScenario.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.GridCuttingScenario.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
			appearance68.BackColor = System.Drawing.SystemColors.ActiveBorder;
			appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance68.BorderColor = System.Drawing.SystemColors.Window;
			this.GridCuttingScenario.DisplayLayout.GroupByBox.Appearance = appearance68;
			appearance69.ForeColor = System.Drawing.SystemColors.GrayText;
			this.GridCuttingScenario.DisplayLayout.GroupByBox.BandLabelAppearance = appearance69;
			this.GridCuttingScenario.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.GridCuttingScenario.DisplayLayout.GroupByBox.Hidden = true;
			appearance70.BackColor = System.Drawing.SystemColors.ControlLightLight;
			appearance70.BackColor2 = System.Drawing.SystemColors.Control;
			appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance70.ForeColor = System.Drawing.SystemColors.GrayText;
			this.GridCuttingScenario.DisplayLayout.GroupByBox.PromptAppearance = appearance70;
			this.GridCuttingScenario.DisplayLayout.MaxColScrollRegions = 1;
			this.GridCuttingScenario.DisplayLayout.MaxRowScrollRegions = 1;
			this.GridCuttingScenario.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.GridCuttingScenario.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
			this.GridCuttingScenario.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
			appearance71.BackColor = System.Drawing.SystemColors.Window;
			this.GridCuttingScenario.DisplayLayout.Override.CardAreaAppearance = appearance71;
			appearance72.BorderColor = System.Drawing.Color.Silver;
			appearance72.TextHAlignAsString = "Right";
			appearance72.TextTrimming = Infragistics.Win.TextTrimming.Word;
			this.GridCuttingScenario.DisplayLayout.Override.CellAppearance = appearance72;
			this.GridCuttingScenario.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
			this.GridCuttingScenario.DisplayLayout.Override.CellPadding = 1;
			this.GridCuttingScenario.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.HeadersOnly;
			appearance73.BackColor = System.Drawing.SystemColors.ButtonHighlight;
			appearance73.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance73.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
			appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance73.BorderColor = System.Drawing.SystemColors.Window;
			appearance73.FontData.BoldAsString = "True";
			this.GridCuttingScenario.DisplayLayout.Override.GroupByRowAppearance = appearance73;
			this.GridCuttingScenario.DisplayLayout.Override.GroupByRowDescriptionMask = "[value] ([count] scenarios)";
			this.GridCuttingScenario.DisplayLayout.Override.GroupByRowInitialExpansionState = Infragistics.Win.UltraWinGrid.GroupByRowInitialExpansionState.Expanded;
			appearance74.TextHAlignAsString = "Left";
			this.GridCuttingScenario.DisplayLayout.Override.HeaderAppearance = appearance74;
			this.GridCuttingScenario.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle;
			this.GridCuttingScenario.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
			appearance75.BackColor = System.Drawing.SystemColors.Window;
			appearance75.BorderColor = System.Drawing.Color.Silver;
			this.GridCuttingScenario.DisplayLayout.Override.RowAppearance = appearance75;
			this.GridCuttingScenario.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ExtendFirstColumn;
			this.GridCuttingScenario.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			this.GridCuttingScenario.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
			this.GridCuttingScenario.DisplayLayout.Override.RowSizingArea = Infragistics.Win.UltraWinGrid.RowSizingArea.EntireRow;
			appearance76.BackColor = System.Drawing.SystemColors.ControlLight;
			this.GridCuttingScenario.DisplayLayout.Override.TemplateAddRowAppearance = appearance76;
			this.GridCuttingScenario.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
			this.GridCuttingScenario.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.GridCuttingScenario.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
			this.GridCuttingScenario.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
			this.GridCuttingScenario.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GridCuttingScenario.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.GridCuttingScenario.Location = new System.Drawing.Point(0, 23);
			this.GridCuttingScenario.Name = "GridCuttingScenario";
			this.GridCuttingScenario.Size = new System.Drawing.Size(957, 285);
			this.GridCuttingScenario.TabIndex = 1;
			this.GridCuttingScenario.Text = "ultraGrid1";
			this.GridCuttingScenario.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.GridCuttingScenario_InitializeRow);
			this.GridCuttingScenario.KeyUp += new System.Windows.Forms.KeyEventHandler(this.GridCuttingScenario_KeyUp);
			this.GridCuttingScenario.MouseUp += new System.Windows.Forms.MouseEventHandler(this.GridCuttingScenario_MouseUp);
			this.GridCuttingScenario.KeyDown += new System.Windows.Forms.KeyEventHandler(this.GridCuttingScenario_KeyDown);
			this.GridCuttingScenario.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.GridCuttingScenario_DoubleClickRow);
			// 
			// scenarioCollectionBindingSource
			// 
			this.scenarioCollectionBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Scenario);
			// 
			// lblCuttingScenarios
			// 
			appearance77.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance77.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance77.TextHAlignAsString = "Left";
			appearance77.TextVAlignAsString = "Middle";
			this.lblCuttingScenarios.Appearance = appearance77;
			this.lblCuttingScenarios.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblCuttingScenarios.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
			this.lblCuttingScenarios.Location = new System.Drawing.Point(0, 0);
			this.lblCuttingScenarios.Name = "lblCuttingScenarios";
			this.lblCuttingScenarios.Size = new System.Drawing.Size(957, 23);
			this.lblCuttingScenarios.TabIndex = 0;
			this.lblCuttingScenarios.Text = "Cutting Scenarios";
			// 
			// splitter1
			// 
			this.splitter1.Dock = System.Windows.Forms.DockStyle.Top;
			this.splitter1.Location = new System.Drawing.Point(0, 333);
			this.splitter1.Name = "splitter1";
			this.splitter1.Size = new System.Drawing.Size(957, 3);
			this.splitter1.TabIndex = 2;
			this.splitter1.TabStop = false;
			// 
			// panel1
			// 
			this.panel1.AutoScroll = true;
			this.panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight;
			this.panel1.Controls.Add(this.grpBxSettings);
			this.panel1.Controls.Add(this.lblScenarioSettingsHeader);
			this.panel1.Controls.Add(this.BtnCancel);
			this.panel1.Controls.Add(this.BtnCommit);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 336);
			this.panel1.Margin = new System.Windows.Forms.Padding(10);
			this.panel1.Name = "panel1";
			this.panel1.Padding = new System.Windows.Forms.Padding(0, 0, 0, 50);
			this.panel1.Size = new System.Drawing.Size(957, 310);
			this.panel1.TabIndex = 3;
			// 
			// grpBxSettings
			// 
			this.grpBxSettings.Controls.Add(this.grpOptimizationOptions);
			this.grpBxSettings.Controls.Add(this.BtnCreateNewScenario);
			this.grpBxSettings.Controls.Add(this.panel2);
			appearance78.ForeColor = System.Drawing.Color.Black;
			appearance78.TextHAlignAsString = "Left";
			this.grpBxSettings.HeaderAppearance = appearance78;
			this.grpBxSettings.Location = new System.Drawing.Point(13, 30);
			this.grpBxSettings.Name = "grpBxSettings";
			this.grpBxSettings.Size = new System.Drawing.Size(924, 238);
			this.grpBxSettings.TabIndex = 2;
			this.grpBxSettings.Text = "Settings";
			// 
			// grpOptimizationOptions
			// 
			this.grpOptimizationOptions.Controls.Add(this.lblLonger);
			this.grpOptimizationOptions.Controls.Add(this.lblShorter);
			this.grpOptimizationOptions.Controls.Add(this.lblBoardPreference);
			this.grpOptimizationOptions.Controls.Add(this.boardPreferenceTrackBar);
			appearance79.ForeColor = System.Drawing.Color.Black;
			this.grpOptimizationOptions.HeaderAppearance = appearance79;
			this.grpOptimizationOptions.Location = new System.Drawing.Point(552, 19);
			this.grpOptimizationOptions.Name = "grpOptimizationOptions";
			this.grpOptimizationOptions.Size = new System.Drawing.Size(217, 203);
			this.grpOptimizationOptions.TabIndex = 2;
			this.grpOptimizationOptions.Text = "Optimization Options";
			// 
			// lblLonger
			// 
			appearance80.TextVAlignAsString = "Middle";
			this.lblLonger.Appearance = appearance80;
			this.lblLonger.Location = new System.Drawing.Point(170, 101);
			this.lblLonger.Name = "lblLonger";
			this.lblLonger.Size = new System.Drawing.Size(41, 23);
			this.lblLonger.TabIndex = 1;
			this.lblLonger.Text = "Longer";
			// 
			// lblShorter
			// 
			appearance81.TextVAlignAsString = "Middle";
			this.lblShorter.Appearance = appearance81;
			this.lblShorter.Location = new System.Drawing.Point(26, 101);
			this.lblShorter.Name = "lblShorter";
			this.lblShorter.Size = new System.Drawing.Size(42, 23);
			this.lblShorter.TabIndex = 1;
			this.lblShorter.Text = "Shorter";
			// 
			// lblBoardPreference
			// 
			appearance82.TextVAlignAsString = "Middle";
			this.lblBoardPreference.Appearance = appearance82;
			this.lblBoardPreference.Location = new System.Drawing.Point(53, 36);
			this.lblBoardPreference.Name = "lblBoardPreference";
			this.lblBoardPreference.Size = new System.Drawing.Size(100, 23);
			this.lblBoardPreference.TabIndex = 1;
			this.lblBoardPreference.Text = "Board Preference";
			// 
			// boardPreferenceTrackBar
			// 
			this.boardPreferenceTrackBar.DataBindings.Add(new System.Windows.Forms.Binding("Value", this.scenarioCollectionBindingSource, "ScenarioSettings.BoardPreference", true));
			this.boardPreferenceTrackBar.Location = new System.Drawing.Point(26, 61);
			this.boardPreferenceTrackBar.Maximum = 4000;
			this.boardPreferenceTrackBar.Name = "boardPreferenceTrackBar";
			this.boardPreferenceTrackBar.Size = new System.Drawing.Size(185, 45);
			this.boardPreferenceTrackBar.TabIndex = 0;
			this.boardPreferenceTrackBar.TickFrequency = 500;
			// 
			// BtnCreateNewScenario
			// 
			this.BtnCreateNewScenario.Location = new System.Drawing.Point(775, 27);
			this.BtnCreateNewScenario.Name = "BtnCreateNewScenario";
			this.BtnCreateNewScenario.Size = new System.Drawing.Size(135, 23);
			this.BtnCreateNewScenario.TabIndex = 1;
			this.BtnCreateNewScenario.Text = "Create New Scenario";
			this.BtnCreateNewScenario.Click += new System.EventHandler(this.BtnCreateNewScenario_Click);
			// 
			// panel2
			// 
			this.panel2.Controls.Add(this.GridInventoryConsiderList);
			this.panel2.Controls.Add(this.lblInventory);
			this.panel2.Location = new System.Drawing.Point(15, 20);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(523, 202);
			this.panel2.TabIndex = 0;
			// 
			// GridInventoryConsiderList
			// 
			this.GridInventoryConsiderList.DataSource = this.inventoryConsiderListBindingSource;
			appearance83.BackColor = System.Drawing.SystemColors.Window;
			appearance83.BorderColor = System.Drawing.SystemColors.InactiveCaption;
			this.GridInventoryConsiderList.DisplayLayout.Appearance = appearance83;
			ultraGridColumn35.AutoEdit = false;
			ultraGridColumn35.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance84.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn35.Header.Appearance = appearance84;
			ultraGridColumn35.Header.VisiblePosition = 0;
			ultraGridColumn35.Hidden = true;
			ultraGridColumn35.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn35.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn35.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 16);
			ultraGridColumn35.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(99, 24);
			ultraGridColumn36.AutoEdit = false;
			ultraGridColumn36.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance85.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn36.Header.Appearance = appearance85;
			ultraGridColumn36.Header.VisiblePosition = 1;
			ultraGridColumn36.Hidden = true;
			ultraGridColumn36.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn36.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn36.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(79, 16);
			ultraGridColumn36.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(78, 24);
			appearance86.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn37.Header.Appearance = appearance86;
			ultraGridColumn37.Header.VisiblePosition = 2;
			ultraGridColumn37.Hidden = true;
			ultraGridColumn38.Header.VisiblePosition = 3;
			ultraGridColumn38.Hidden = true;
			ultraGridColumn39.AutoEdit = false;
			ultraGridColumn39.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance87.TextHAlignAsString = "Right";
			ultraGridColumn39.CellAppearance = appearance87;
			appearance88.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn39.Header.Appearance = appearance88;
			ultraGridColumn39.Header.Caption = "Qty";
			ultraGridColumn39.Header.VisiblePosition = 6;
			ultraGridColumn39.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(85, 20);
			ultraGridColumn39.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(84, 24);
			ultraGridColumn39.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(84, 16);
			ultraGridColumn39.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(78, 24);
			ultraGridColumn39.Width = 76;
			ultraGridColumn40.AutoEdit = false;
			ultraGridColumn40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance89.TextHAlignAsString = "Right";
			ultraGridColumn40.CellAppearance = appearance89;
			appearance90.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn40.Header.Appearance = appearance90;
			ultraGridColumn40.Header.VisiblePosition = 7;
			ultraGridColumn40.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(65, 20);
			ultraGridColumn40.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(64, 24);
			ultraGridColumn40.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(64, 16);
			ultraGridColumn40.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(63, 24);
			ultraGridColumn40.Width = 76;
			ultraGridColumn41.AutoEdit = false;
			ultraGridColumn41.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance91.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn41.Header.Appearance = appearance91;
			ultraGridColumn41.Header.VisiblePosition = 8;
			ultraGridColumn41.Hidden = true;
			ultraGridColumn41.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn41.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn41.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(133, 16);
			ultraGridColumn41.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(132, 24);
			ultraGridColumn42.AutoEdit = false;
			ultraGridColumn42.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance92.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn42.Header.Appearance = appearance92;
			ultraGridColumn42.Header.VisiblePosition = 9;
			ultraGridColumn42.Hidden = true;
			ultraGridColumn42.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn42.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn42.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(75, 16);
			ultraGridColumn42.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(74, 24);
			ultraGridColumn43.AutoEdit = false;
			ultraGridColumn43.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance93.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn43.Header.Appearance = appearance93;
			ultraGridColumn43.Header.VisiblePosition = 10;
			ultraGridColumn43.Hidden = true;
			ultraGridColumn43.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn43.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn43.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(108, 16);
			ultraGridColumn43.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(107, 24);
			ultraGridColumn44.AutoEdit = false;
			ultraGridColumn44.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance94.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn44.Header.Appearance = appearance94;
			ultraGridColumn44.Header.VisiblePosition = 11;
			ultraGridColumn44.Hidden = true;
			ultraGridColumn44.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn44.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn44.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(158, 16);
			ultraGridColumn44.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(157, 24);
			ultraGridColumn45.AutoEdit = false;
			ultraGridColumn45.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance95.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn45.Header.Appearance = appearance95;
			ultraGridColumn45.Header.VisiblePosition = 12;
			ultraGridColumn45.Hidden = true;
			ultraGridColumn45.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn45.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn45.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(84, 16);
			ultraGridColumn45.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(83, 24);
			ultraGridColumn46.AutoEdit = false;
			ultraGridColumn46.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance96.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn46.Header.Appearance = appearance96;
			ultraGridColumn46.Header.VisiblePosition = 13;
			ultraGridColumn46.Hidden = true;
			ultraGridColumn46.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn46.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn46.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 16);
			ultraGridColumn46.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
			ultraGridColumn47.AutoEdit = false;
			ultraGridColumn47.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance97.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn47.Header.Appearance = appearance97;
			ultraGridColumn47.Header.VisiblePosition = 14;
			ultraGridColumn47.Hidden = true;
			ultraGridColumn47.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn47.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn47.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 16);
			ultraGridColumn47.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
			ultraGridColumn48.AutoEdit = false;
			ultraGridColumn48.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance98.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn48.Header.Appearance = appearance98;
			ultraGridColumn48.Header.VisiblePosition = 15;
			ultraGridColumn48.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(125, 20);
			ultraGridColumn48.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(124, 24);
			ultraGridColumn48.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(124, 16);
			ultraGridColumn48.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
			ultraGridColumn48.Width = 122;
			ultraGridColumn49.AutoEdit = false;
			ultraGridColumn49.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance99.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn49.Header.Appearance = appearance99;
			ultraGridColumn49.Header.VisiblePosition = 16;
			ultraGridColumn49.Hidden = true;
			ultraGridColumn49.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn49.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn49.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(113, 16);
			ultraGridColumn49.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(112, 24);
			ultraGridColumn50.AutoEdit = false;
			ultraGridColumn50.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance100.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn50.Header.Appearance = appearance100;
			ultraGridColumn50.Header.VisiblePosition = 17;
			ultraGridColumn50.Hidden = true;
			ultraGridColumn50.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
			ultraGridColumn50.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
			ultraGridColumn50.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(129, 16);
			ultraGridColumn50.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(128, 24);
			ultraGridColumn51.AutoEdit = false;
			ultraGridColumn51.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			appearance101.TextHAlignAsString = "Right";
			ultraGridColumn51.CellAppearance = appearance101;
			appearance102.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn51.Header.Appearance = appearance102;
			ultraGridColumn51.Header.Caption = "Length";
			ultraGridColumn51.Header.VisiblePosition = 5;
			ultraGridColumn51.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(138, 20);
			ultraGridColumn51.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(137, 24);
			ultraGridColumn51.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(137, 16);
			ultraGridColumn51.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(127, 24);
			ultraGridColumn51.Width = 135;
			ultraGridColumn52.DataType = typeof(bool);
			appearance103.TextTrimming = Infragistics.Win.TextTrimming.Word;
			ultraGridColumn52.Header.Appearance = appearance103;
			ultraGridColumn52.Header.Caption = "Considered";
			ultraGridColumn52.Header.VisiblePosition = 4;
			ultraGridColumn52.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(88, 20);
			ultraGridColumn52.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(88, 24);
			ultraGridColumn52.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(88, 16);
			ultraGridColumn52.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(88, 24);
			ultraGridColumn52.Width = 93;
			ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn35,
            ultraGridColumn36,
            ultraGridColumn37,
            ultraGridColumn38,
            ultraGridColumn39,
            ultraGridColumn40,
            ultraGridColumn41,
            ultraGridColumn42,
            ultraGridColumn43,
            ultraGridColumn44,
            ultraGridColumn45,
            ultraGridColumn46,
            ultraGridColumn47,
            ultraGridColumn48,
            ultraGridColumn49,
            ultraGridColumn50,
            ultraGridColumn51,
            ultraGridColumn52});
			ultraGridBand2.Override.CellPadding = 2;
			ultraGridBand2.UseRowLayout = true;
			this.GridInventoryConsiderList.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
			this.GridInventoryConsiderList.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			appearance104.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance104.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance104.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
			appearance104.ForeColor = System.Drawing.Color.Black;
			appearance104.TextHAlignAsString = "Left";
			this.GridInventoryConsiderList.DisplayLayout.CaptionAppearance = appearance104;
			this.GridInventoryConsiderList.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
			appearance105.BackColor = System.Drawing.SystemColors.ActiveBorder;
			appearance105.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance105.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance105.BorderColor = System.Drawing.SystemColors.Window;
			this.GridInventoryConsiderList.DisplayLayout.GroupByBox.Appearance = appearance105;
			appearance106.ForeColor = System.Drawing.SystemColors.GrayText;
			this.GridInventoryConsiderList.DisplayLayout.GroupByBox.BandLabelAppearance = appearance106;
			this.GridInventoryConsiderList.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			appearance107.BackColor = System.Drawing.SystemColors.ControlLightLight;
			appearance107.BackColor2 = System.Drawing.SystemColors.Control;
			appearance107.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance107.ForeColor = System.Drawing.SystemColors.GrayText;
			this.GridInventoryConsiderList.DisplayLayout.GroupByBox.PromptAppearance = appearance107;
			this.GridInventoryConsiderList.DisplayLayout.MaxColScrollRegions = 1;
			this.GridInventoryConsiderList.DisplayLayout.MaxRowScrollRegions = 1;
			appearance108.BackColor = System.Drawing.SystemColors.Window;
			appearance108.ForeColor = System.Drawing.SystemColors.ControlText;
			this.GridInventoryConsiderList.DisplayLayout.Override.ActiveCellAppearance = appearance108;
			appearance109.ForeColor = System.Drawing.SystemColors.ControlText;
			this.GridInventoryConsiderList.DisplayLayout.Override.ActiveRowAppearance = appearance109;
			this.GridInventoryConsiderList.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.GridInventoryConsiderList.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			this.GridInventoryConsiderList.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
			this.GridInventoryConsiderList.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
			appearance110.BackColor = System.Drawing.SystemColors.Window;
			this.GridInventoryConsiderList.DisplayLayout.Override.CardAreaAppearance = appearance110;
			appearance111.BorderColor = System.Drawing.Color.Silver;
			appearance111.TextTrimming = Infragistics.Win.TextTrimming.Word;
			this.GridInventoryConsiderList.DisplayLayout.Override.CellAppearance = appearance111;
			this.GridInventoryConsiderList.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
			this.GridInventoryConsiderList.DisplayLayout.Override.CellPadding = 0;
			appearance112.BackColor = System.Drawing.SystemColors.Control;
			appearance112.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance112.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
			appearance112.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance112.BorderColor = System.Drawing.SystemColors.Window;
			this.GridInventoryConsiderList.DisplayLayout.Override.GroupByRowAppearance = appearance112;
			appearance113.TextHAlignAsString = "Center";
			this.GridInventoryConsiderList.DisplayLayout.Override.HeaderAppearance = appearance113;
			this.GridInventoryConsiderList.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
			this.GridInventoryConsiderList.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
			appearance114.BackColor = System.Drawing.SystemColors.Window;
			appearance114.BorderColor = System.Drawing.Color.Silver;
			this.GridInventoryConsiderList.DisplayLayout.Override.RowAppearance = appearance114;
			this.GridInventoryConsiderList.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			this.GridInventoryConsiderList.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
			appearance115.BackColor = System.Drawing.SystemColors.ControlLight;
			this.GridInventoryConsiderList.DisplayLayout.Override.TemplateAddRowAppearance = appearance115;
			this.GridInventoryConsiderList.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
			this.GridInventoryConsiderList.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.GridInventoryConsiderList.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GridInventoryConsiderList.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.GridInventoryConsiderList.Location = new System.Drawing.Point(0, 23);
			this.GridInventoryConsiderList.Name = "GridInventoryConsiderList";
			this.GridInventoryConsiderList.Size = new System.Drawing.Size(523, 179);
			this.GridInventoryConsiderList.TabIndex = 5;
			this.GridInventoryConsiderList.Text = "Inventory Consider List";
			this.GridInventoryConsiderList.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.GridInventoryConsiderList_InitializeRow);
			this.GridInventoryConsiderList.AfterRowFilterChanged += new Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventHandler(this.GridInventoryConsiderList_AfterRowFilterChanged);
			// 
			// inventoryConsiderListBindingSource
			// 
			this.inventoryConsiderListBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.ProductLengthByLocation);
			this.inventoryConsiderListBindingSource.DataSourceChanged += new System.EventHandler(this.inventoryConsiderListBindingSource_DataSourceChanged);
			// 
			// lblInventory
			// 
			appearance116.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance116.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance116.TextHAlignAsString = "Left";
			appearance116.TextVAlignAsString = "Middle";
			this.lblInventory.Appearance = appearance116;
			this.lblInventory.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblInventory.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
			this.lblInventory.Location = new System.Drawing.Point(0, 0);
			this.lblInventory.Name = "lblInventory";
			this.lblInventory.Size = new System.Drawing.Size(523, 23);
			this.lblInventory.TabIndex = 3;
			this.lblInventory.Text = "Inventory Consider List";
			// 
			// lblScenarioSettingsHeader
			// 
			appearance117.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance117.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
			appearance117.TextHAlignAsString = "Left";
			appearance117.TextVAlignAsString = "Middle";
			this.lblScenarioSettingsHeader.Appearance = appearance117;
			this.lblScenarioSettingsHeader.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.scenarioCollectionBindingSource, "ScenarioSettings.ScenarioSettingsHeader", true));
			this.lblScenarioSettingsHeader.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblScenarioSettingsHeader.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
			this.lblScenarioSettingsHeader.Location = new System.Drawing.Point(0, 0);
			this.lblScenarioSettingsHeader.Name = "lblScenarioSettingsHeader";
			this.lblScenarioSettingsHeader.Size = new System.Drawing.Size(957, 23);
			this.lblScenarioSettingsHeader.TabIndex = 1;
			this.lblScenarioSettingsHeader.Text = "[ProductName][Scenario #]";
			// 
			// BtnCancel
			// 
			this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.BtnCancel.Location = new System.Drawing.Point(852, 277);
			this.BtnCancel.Name = "BtnCancel";
			this.BtnCancel.Size = new System.Drawing.Size(75, 23);
			this.BtnCancel.TabIndex = 1;
			this.BtnCancel.Text = "Cancel";
			this.BtnCancel.Click += new System.EventHandler(this.BtnCancel_Click);
			// 
			// BtnCommit
			// 
			this.BtnCommit.Location = new System.Drawing.Point(771, 277);
			this.BtnCommit.Name = "BtnCommit";
			this.BtnCommit.Size = new System.Drawing.Size(75, 23);
			this.BtnCommit.TabIndex = 1;
			this.BtnCommit.Text = "Commit";
			this.BtnCommit.Click += new System.EventHandler(this.BtnCommit_Click);
			// 
			// CutOptimizationScenariosView
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(957, 646);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.splitter1);
			this.Controls.Add(this.PanelCuttingScenarios);
			this.Controls.Add(this.toolStrip1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MinimumSize = new System.Drawing.Size(965, 680);
			this.Name = "CutOptimizationScenariosView";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Cut Optimization";
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.CutOptimizationScenariosView_FormClosed);
			this.toolStrip1.ResumeLayout(false);
			this.toolStrip1.PerformLayout();
			this.PanelCuttingScenarios.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.GridCuttingScenario)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.scenarioCollectionBindingSource)).EndInit();
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpBxSettings)).EndInit();
			this.grpBxSettings.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpOptimizationOptions)).EndInit();
			this.grpOptimizationOptions.ResumeLayout(false);
			this.grpOptimizationOptions.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.boardPreferenceTrackBar)).EndInit();
			this.panel2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.GridInventoryConsiderList)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.inventoryConsiderListBindingSource)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
		private ToolStrip toolStrip1;

        ///<summary>Required designer variable.</summary>
		private System.ComponentModel.IContainer components = null;

        private Panel PanelCuttingScenarios;
        private UltraLabel lblCuttingScenarios;
        /// <summary>
        /// Shows scenarios as children of product group rows. Its row IsSelected cells record the
        /// choice that is committed.
        /// </summary>
        private UltraGrid GridCuttingScenario;
        private Splitter splitter1;
        private Panel panel1;
        private UltraLabel lblScenarioSettingsHeader;
        private UltraGroupBox grpBxSettings;
        private Panel panel2;
        private UltraLabel lblInventory;
        private UltraGroupBox grpOptimizationOptions;
        private UltraLabel lblLonger;
        private UltraLabel lblShorter;
        private UltraLabel lblBoardPreference;
        /// <summary>
        /// Bound to BoardPreference one way only, per OnLoad. Its value is read when a new scenario
        /// is created.
        /// </summary>
        private TrackBar boardPreferenceTrackBar;
        private UltraButton BtnCreateNewScenario;
        private UltraButton BtnCancel;
        private UltraButton BtnCommit;
        private ToolStripButton openScenarioToolBarButton;
        private ToolStripButton openAllScenariosToolBarButton;
        /// <summary>
        /// Its Position follows the chosen scenario and drives the track bar and the settings
        /// header label.
        /// </summary>
        private BindingSource scenarioCollectionBindingSource;
        private UltraGrid GridInventoryConsiderList;
        /// <summary>
        /// Its DataSource is replaced on each SelectScenario, and the DataSourceChanged handler
        /// reseeds the Considered checkboxes.
        /// </summary>
        private BindingSource inventoryConsiderListBindingSource;
        #endregion
    }
}
