/*
 * The main settings form loads the cut configuration into its controls and turns control values
 * back into configuration entries. Once the presenter is injected, the form reads its starting
 * values from the presenter's configuration service. On load it attaches event handlers once,
 * reloads the configuration if an earlier session was canceled, and normalizes the casing of
 * stored drop-down values before any control is filled. It then fills the bundle-to-panel grid,
 * the generic controls, the unit size grid, the product dimension combos and the blocking panel
 * check boxes. The sync and save helpers write grid, combo and check box values back, either to
 * the bundle mapping singleton or through the service.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Text;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Modules.CutConfig.Views;

using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.PersistenceManager;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutConfig.Constants;
using MimeRia.Modules.CutConfig.Helper;
using System.Collections;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// This is the view which is actual GUI window for the smart part application settings
    /// </summary>
    public partial class frmApplicationSettingsView : Form , IApplicationSettingsView
    {
        #region Variable Decelerations

        /// <summary>
        /// Shared bundle-to-panel mapping object; the presenter setter gives it the configuration
        /// service, which it needs before CreateInitMapping is called during load.
        /// </summary>
        private BundlePanelMappingUtil bundleMapping = BundlePanelMappingUtil.GetInstance();
        /// <summary>
        /// Raw mapping string read from configuration in the presenter setter. The local Hashtables
        /// named bundlePanelMapping in the grid methods hide this field, so those methods never
        /// read it.
        /// </summary>
        private string bundlePanelMapping = string.Empty;        

        #region static methods

        /// <summary>
        /// Creates a fresh form on every call; no instance is cached or reused.
        /// </summary>
        public static frmApplicationSettingsView GetInstance()
        {
            return new frmApplicationSettingsView();
        }

        #endregion

        #endregion

        #region Constructor Decelerations

        public frmApplicationSettingsView()
        {
            // Designer setup must run first, because every control used by the load methods is
            // created here.
            InitializeComponent();
        }

        /// <summary>
        /// Specify the presenter to use with the injection
        /// </summary>
        [CreateNew]
        public ApplicationSettingsViewPresenter Presenter
        {
            set
            {
                // The view reference is set before any service call, so the presenter can reach
                // this form from then on.
                _presenter = value;
                _presenter.View = this;
                // The bundle mapping needs the service before BundlePanelGridPopulation calls
                // CreateInitMapping in OnLoad.
                bundleMapping.ConfigServive = _presenter.CutConfigService;
                // The maximum bundle number as it was when the form opened. int.Parse throws if
                // the stored text isn't a whole number, e.g. "12" gives 12 but "" or "12a" throws
                // FormatException.
                bundleNumberBeforeChange = int.Parse(_presenter.CutConfigService.GetConfigValue(Configs.MaxBundleNumber.Name).NewValue);
                bundlePanelMapping = _presenter.CutConfigService.GetConfigValue(Configs.SetBundlePanelMapping.Name).NewValue;

                
            }
        }
        #endregion

        #region SmarPart Methods

        /// <summary>
        /// When the form is loading, reload the configuration if it was canceled and populate the controls
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            // The presenter is told the view is ready before handlers are attached or values
            // loaded, so anything it prepares is in place for the steps below.
            _presenter.OnViewReady();

            // Attached before values are loaded, so ValueChanged on the bundle spinner can already
            // fire while controls are filled.
            SetEventsHandlers();

            // The work item state holds the flag as text; only the exact lowercase string "true"
            // causes a reload, and a missing key skips it.
            if (null != _presenter.CutConfigWorkItem.State["Canceled"]
                 && _presenter.CutConfigWorkItem.State["Canceled"].ToString() == "true")
            {
                // Reloads the configuration from storage so values edited and then canceled in an
                // earlier session are not shown again.
                _presenter.CutConfigService.Load();
            }
            
           // Casing must be normalized before LoadActualValues binds the values, so each stored
           // value matches an existing list item.
           DropDownListManipulation();
           BundlePanelGridPopulation();
           LoadActualValues();
           // The tab is picked by its key, so renaming that tab's key breaks this line.
           tbCntrlConfig.Tabs["JobManager"].Selected = true;

           // These three run last and read product data straight from the service instead of the
           // generic config values.
           LoadUnitSizes();
           LoadProductDimensions();
           LoadBlockingPanelOptions();

        }

        #endregion

        #region Protected Methods

        protected void SetEventsHandlers()
        {
            // The flag lets subscription happen once per form instance. Without it, each later
            // OnLoad would add the same handlers again and every click would run its handler
            // several times.
            if (!EventHandelersSet)
            {
                EventHandelersSet = true;

                #region Set the event handlers on the cut locations
                // Each list control's OK and Cancel buttons get separate handlers, so the control
                // itself holds no save logic.
                this.cntrlCutListView.BtnOK.Click += new System.EventHandler(this.BtnOKcutLocations_Click);
                this.cntrlCutListView.BtnCancel.Click += new System.EventHandler(this.BtnCancelcutLocations_Click);
                this.cntrlShipListView.BtnOK.Click += new System.EventHandler(this.btnOKAlternateShippingLocation_Click);
                this.cntrlShipListView.BtnCancel.Click += new System.EventHandler(this.btnCanelAlternateShippingLocation_Click);
                #endregion

                #region Set the event Handlers on Collision Detection

                this.cntrlCollisionStepsPlotLabel.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionPlot_Click);
                this.cntrlCollisionStepsPlotLabel.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionPlot_Click);

                this.cntrlCollisionStepsUserLabel.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionUserMember_Click);
                this.cntrlCollisionStepsUserLabel.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionUserMember_Click);

                this.cntrlCollisionStepsIntersectionLabel.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionIntersectionLabel_Click);

                this.cntrlCollisionStepsIntersectionLabel.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionIntersectionLabel_Click);

                this.cntrlCollisionStepsAccessoryLabel.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionAccessoryLabel_Click);

                this.cntrlCollisionStepsAccessoryLabel.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionAccessoryLabel_Click);

                this.cntrlCollisionStepsHoleLabel.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionHoleLabel_Click);

                this.cntrlCollisionStepsHoleLabel.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionHoleLabel_Click);

                this.cntrlCollisionStepsEndofCarts.BtnOKCollision.Click += new System.EventHandler(this.BtnOKCollisionEndofCartLabel_Click);

                this.cntrlCollisionStepsEndofCarts.BtnCancelCollision.Click += new System.EventHandler(this.BtnCancelCollisionEndofCartLabel_Click);
                #endregion

                #region Set the event Handlers on Input and output locations
                this.cntrlInputLocationCutStation.BtnOK.Click += new System.EventHandler(this.BtnOKInputLocationCutStation_Click);
                this.cntrlInputLocationCutStation.BtnCancel.Click += new System.EventHandler(this.BtnCancelInputLocationCutStation_Click);
                //This method is created because, Shipping is typed as Shipping_MainOpti, 
                //and Field Shipping from the optiinterface does not allow to pass values to the cahvec 
                this.cntrlInputLocationShipping.BtnOK.Click += new System.EventHandler(this.BtnOKInputLocationShipping_Click);
                this.cntrlInputLocationShipping.BtnCancel.Click += new System.EventHandler(this.BtnCancelInputLocationShipping_Click);

                this.cntrlOutputLocationCutStation.BtnOK.Click += new System.EventHandler(this.BtnOKOutputLocationCutStation_Click);
                this.cntrlOutputLocationCutStation.BtnCancel.Click += new System.EventHandler(this.BtnCancelOutputLocationCutStation_Click);
                //This method is created because, Shipping is typed as Shipping_MainOpti, 
                //and Field Shipping from the optiinterface does not allow to pass values to the cahvec 
                this.cntrlOutputLocationShippingInventory.BtnOK.Click += new System.EventHandler(this.BtnOKOutputLocationShipping_Click);
                this.cntrlOutputLocationShippingInventory.BtnCancel.Click += new System.EventHandler(this.BtnCancelOutputLocationShipping_Click);
                #endregion

                #region Set the event Hnadlers on Inventory Locations
                this.cntrlLocationsInventoryReport.BtnOK.Click += new System.EventHandler(this.BtnOKInventoryReport_Click);
                this.cntrlLocationsInventoryReport.BtnCancel.Click += new System.EventHandler(this.BtnCancelInventoryReport_Click);

                this.cntrlLocationsInventorySummary.BtnOK.Click += new System.EventHandler(this.BtnOKInventorySummary_Click);
                this.cntrlLocationsInventorySummary.BtnCancel.Click += new System.EventHandler(this.BtnCancelInventorySummary_Click);
                #endregion

                #region Set thhe event handlers on Label Priority
                this.cntrlLabelPriority.BtnOKLabelPriority.Click += new System.EventHandler(this.BtnOKLabelPriority_Click);
                this.cntrlLabelPriority.BtnCancelPriority.Click += new System.EventHandler(this.BtnCancelLabelPriority_Click);
                #endregion

                #region Set the event Handler on the Panel Bundle Mapping

                // BeforeCellUpdate lets the form inspect or cancel a grid edit before it reaches
                // the bound DataTable.
                this.grdPanelBundleMapping.BeforeCellUpdate += new BeforeCellUpdateEventHandler(grdPanelBundleMapping_BeforeCellUpdate);
               
                #endregion

                #region Set the event Handler on the Presbeamed

                // BeforeEnterEditMode gets a CancelEventArgs, so its handler can stop the spinner
                // from being edited.
                this.spnMaxBundleNumber.ValueChanged += new EventHandler(spnMaxBundleNumber_ValueChanged);
                this.spnMaxBundleNumber.BeforeEnterEditMode += new CancelEventHandler(spnMaxBundleNumber_BeforeEnterEditMode);

                #endregion

                #region Unit size grid
                // With validation off, moving focus out of the grid doesn't wait on grid
                // validation; CellValidating and Leave handle checks instead.
                grdUnitSize.CausesValidation = false;
                // DataError receives errors the grid raises while converting or committing a cell
                // value.
                grdUnitSize.DataError += new DataGridViewDataErrorEventHandler(grdUnitSize_DataError);
                grdUnitSize.Leave += new EventHandler(grdUnitSize_Leave);
                grdPanelBundleMapping.Leave += new EventHandler(grdPanelBundleMapping_Leave);
                grdUnitSize.CellValidating += new DataGridViewCellValidatingEventHandler(grdUnitSize_CellValidating);
                #endregion

                // Export and import are attached here, together with the other handlers, behind
                // the same once-only flag.
                btnExport.Click += new EventHandler(this.btnExport_Click);
                btnImport.Click += new EventHandler(this.btnImport_Click);
            }
        }

        /// <summary>
        /// When the drop down list is in, still the value is the default value.  The configuration value is being read from the database
        /// one level up, when the load method is called.  Need to have a directing for the list.
        /// </summary>
        private void DropDownListManipulation()
        {
            // Each loop compares item text with the stored value ignoring case and, on a match,
            // writes back the item's own casing. For example, a stored "cut station" becomes "Cut
            // Station" if that is the list text. With no match the value is left as it was.
            foreach (ValueListItem item in cbPrepullOutfeedLocation.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.PrepullingOutfeed.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.PrepullingOutfeed.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the blocking panel location combo.
            foreach (ValueListItem item in cbBlockingPanelLocation.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.BlockingPanelLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.BlockingPanelLocation.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the cut output location combo.
            foreach (ValueListItem item in cbOutputlocationCut.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.CutOutputLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.CutOutputLocation.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the ship output location combo.
            foreach (ValueListItem item in cbOutputLocationShip.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.ShipOutputLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.ShipOutputLocation.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the alternate cut output location combo.
            foreach (ValueListItem item in cbAlternateOutputLocationCut.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.CutAlternateOutputLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.CutAlternateOutputLocation.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the alternate ship output location combo.
            foreach (ValueListItem item in cbAlternateOutputLocationShip.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.ShipAlternateOutputLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.ShipAlternateOutputLocation.Name).NewValue = item.ToString();
                }
            }

            // Same normalization for the raw cut location combo.
            foreach (ValueListItem item in cbRawLocationCut.Items)
            {
                if (item.ToString().ToUpper() == _presenter.CutConfigService.GetConfigValue(Configs.CutRawLocation.Name).NewValue.ToUpper())
                {
                    _presenter.CutConfigService.GetConfigValue(Configs.CutRawLocation.Name).NewValue = item.ToString();
                }
            }

        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Load Actual Values on all the controls
        /// </summary>
        private void LoadActualValues()
        {
            // The helper gets the service before LoadConfigValues below reads values through it.
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigService);

            //Drop Down List Manipulation

            SetUpComboBox(cbFirstDayofWeek, typeof(FirstDayOfWeekList), Configs.FirstDayOfWeek.Name);
            // Both enum-based combos are filled before the generic load, so their item lists exist
            // when values are applied to the controls.
            SetUpComboBox(cbAutomaticallyCloseJobs, typeof(AutomaticallyCloseJobsList), Configs.AutomaticallyCloseJobs.Name);
            
            // Passes the property name "NewValue", the same property this form edits elsewhere, so
            // the controls show the pending values rather than another property of the config
            // entry.
            CutConfigHelper.LoadConfigValues(this, "NewValue");
        }

        /// <summary>
        /// Replaces the combo's items with those the presenter builds from an enum type, then
        /// selects the entry matching the configured key. Clearing first keeps a second load from
        /// doubling the list.
        /// </summary>
        private void SetUpComboBox(UltraComboEditor comboBox, Type enumType, string configKey)
        {

            ValueListItem[] items = _presenter.GetValueListItemCollection(enumType);
            comboBox.Items.Clear();
            comboBox.Items.AddRange(items);
            String defaultValueKey = _presenter.CutConfigService.GetConfigValue(configKey).NewValue;
            // The presenter works out the index from the item collection and the stored key.
            comboBox.SelectedIndex = _presenter.GetSelectedIndexForCombinationBox(comboBox.Items, defaultValueKey);            
        }

        /// <summary>
        /// This mets the use case description of showing the presbeam and bundle number during the load of the PreBeamLoader
        /// Clicking on the paramter will let the system to re-represent the BundleLocationPlot.
        /// </summary>
        private void BundlePanelGridPopulation()
        {
            // This local Hashtable hides the field of the same name; the mapping comes from
            // CreateInitMapping(false), not from the field.
            Hashtable bundlePanelMapping = new Hashtable();
            bundlePanelMapping = bundleMapping.CreateInitMapping(false);

            DataTable dtBundlePanelMapping = new DataTable();
            // Columns are created without a type, so both hold strings, and bundle numbers sort as
            // text in the grid.
            dtBundlePanelMapping.Columns.Add(new DataColumn("BundleNumber"));
            dtBundlePanelMapping.Columns.Add(new DataColumn("PanelNumber"));

            // populate the data table being used on the grid
            IDictionaryEnumerator enumerator = bundlePanelMapping.GetEnumerator();
            // Hashtable enumeration order is not defined, so rows are not guaranteed to appear in
            // bundle number order.
            while (enumerator.MoveNext())
            {
                DataRow row = dtBundlePanelMapping.NewRow();
                row["BundleNumber"] = enumerator.Key.ToString();
                // Panel values are upper-cased so they match the upper-case form used when the
                // grid is synced back.
                row["PanelNumber"] = enumerator.Value.ToString().ToUpper();

                dtBundlePanelMapping.Rows.Add(row);
            }

            // bind the data table to the data grid
            this.grdPanelBundleMapping.DataSource = dtBundlePanelMapping;
        }

        /// <summary>
        /// Fills the unit size grid with active product series, with each name followed by its size
        /// in inches. Any exception is caught and ignored, so on failure the grid keeps whatever
        /// was loaded up to that point.
        /// </summary>
        private void LoadUnitSizes()
        {
            try
            {
                grdUnitSize.AutoGenerateColumns = false;
                grdUnitSize.AllowUserToAddRows = false;
                grdUnitSize.AllowUserToDeleteRows = false;
                // The Value column is named, so it must already exist in the designer;
                // AutoGenerateColumns is off, and columns from the DataTable are not added.
                grdUnitSize.Columns["Value"].Visible = true;

                // When a table is already bound from an earlier load, its rows are removed before
                // the new table is bound.
                if (grdUnitSize.DataSource is DataTable)
                {
                    ((DataTable)grdUnitSize.DataSource).Rows.Clear();
                }

                DataTable dt = _presenter.CutConfigService.GetProductSeriesValue().Tables[0];
                // A DataTable bound to a DataGridView is shown through its DefaultView, so this
                // filter limits the grid to rows whose SeriesStatusID is 1.
                dt.DefaultView.RowFilter = "SeriesStatusID = 1";
                grdUnitSize.DataSource = dt;

                // Adding inches on series
                foreach (DataGridViewRow row in grdUnitSize.Rows)
                {
                    // Appends the third cell's value in inches to the first cell. For example,
                    // "Series A" with 3.5 in cell 2 becomes "Series A (3.5")". This needs cells 0
                    // and 2 to be non-null; otherwise ToString throws and the catch below ends the
                    // loop.
                    row.Cells[0].Value = row.Cells[0].Value.ToString() + " (" + row.Cells[2].Value.ToString() + "\")";
                }
            }
            catch (Exception)
            {

            }
        }

        /// <summary>
        /// For each product key, finds the list item whose data value equals the stored dimension,
        /// then selects that item by its display text. The stored value must be in the list:
        /// FindByDataValue returns null otherwise, and DisplayText then throws.
        /// </summary>
        private void LoadProductDimensions()
        {
            ValueListItem vli = cbMicrollamLVL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("1074"));
            cbMicrollamLVL.SelectedIndex = cbMicrollamLVL.FindString(vli.DisplayText.ToString());

            vli = cbTJIJoists.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("1011"));
            cbTJIJoists.SelectedIndex = cbTJIJoists.FindString(vli.DisplayText.ToString());

            vli = cbTJStrand.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("1715"));
            cbTJStrand.SelectedIndex = cbTJStrand.FindString(vli.DisplayText.ToString());

            vli = cbTimberstrandLSL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("1371"));
            cbTimberstrandLSL.SelectedIndex = cbTimberstrandLSL.FindString(vli.DisplayText.ToString());

            vli = cbParallamPSL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("1385"));
            cbParallamPSL.SelectedIndex = cbParallamPSL.FindString(vli.DisplayText.ToString());

            vli = cbOther.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetProductDimension("4001"));
            cbOther.SelectedIndex = cbOther.FindString(vli.DisplayText.ToString());
        }

        private void LoadBlockingPanelOptions()
        {
            // Each check box is bound to a numeric code; SaveBlockingPanel writes back with the
            // same codes, so the pairs must stay in step.
            ckbxMicrollam.CheckedValue = _presenter.CutConfigService.GetProductBlockingPanelOption(200);
            ckbxTJIJoist.CheckedValue  = _presenter.CutConfigService.GetProductBlockingPanelOption(100);
            ckbxTJRim.CheckedValue = _presenter.CutConfigService.GetProductBlockingPanelOption(500);
            ckbxTimberstrand.CheckedValue = _presenter.CutConfigService.GetProductBlockingPanelOption(400);
            ckbxParallam.CheckedValue = _presenter.CutConfigService.GetProductBlockingPanelOption(300);
            ckbxOther.CheckedValue = _presenter.CutConfigService.GetProductBlockingPanelOption(0);
        }

        /// <summary>
        /// Same as LoadBlockingPanelOptions, but takes the service's default options instead of the
        /// saved ones.
        /// </summary>
        private void LoadDefaultBlockingPanelOptions()
        {
            ckbxMicrollam.CheckedValue   = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(200);
            ckbxTJIJoist.CheckedValue    = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(100);
            ckbxTJRim.CheckedValue       = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(500);
            ckbxTimberstrand.CheckedValue = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(400);
            ckbxParallam.CheckedValue    = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(300);
            ckbxOther.CheckedValue       = _presenter.CutConfigService.GetProductDefaultBlockingPanelOption(0);
        }

        /// <summary>
        /// Same as LoadProductDimensions, but with the service's default dimensions, under the same
        /// rule that each default must exist in its combo's list.
        /// </summary>
        private void LoadDefaultProductDimensions()
        {
            ValueListItem vli = cbMicrollamLVL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("1074"));
            cbMicrollamLVL.SelectedIndex = cbMicrollamLVL.FindString(vli.DisplayText.ToString());

            vli = cbTJIJoists.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("1011"));
            cbTJIJoists.SelectedIndex = cbTJIJoists.FindString(vli.DisplayText.ToString());

            vli = cbTJStrand.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("1715"));
            cbTJStrand.SelectedIndex = cbTJStrand.FindString(vli.DisplayText.ToString());

            vli = cbTimberstrandLSL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("1371"));
            cbTimberstrandLSL.SelectedIndex = cbTimberstrandLSL.FindString(vli.DisplayText.ToString());

            vli = cbParallamPSL.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("1385"));
            cbParallamPSL.SelectedIndex = cbParallamPSL.FindString(vli.DisplayText.ToString());

            vli = cbOther.Items.ValueList.FindByDataValue(_presenter.CutConfigService.GetDefaultProductDimension("4001"));
            cbOther.SelectedIndex = cbOther.FindString(vli.DisplayText.ToString());
        }

        /// <summary>
        /// Brings the grid and the shared bundle mapping into agreement. On cancel, grid rows not
        /// in a freshly built mapping are dropped. Otherwise the grid rows become the mapping.
        /// </summary>
        private void SyncHashtableData(bool isCancel)
        {
            Hashtable bundlePanelMapping = null;

            DataTable dt = (DataTable)grdPanelBundleMapping.DataSource;
            ArrayList removedRows = new ArrayList();

            if (isCancel)
            {                
                // A fresh mapping is built, so the grid is checked against the initial state and
                // not against edits.
                bundlePanelMapping = bundleMapping.CreateInitMapping(false);

                foreach (DataRow row in dt.Rows)
                {
                    if (!bundlePanelMapping.Contains(row["BundleNumber"].ToString()))
                    {
                        // Rows are collected first and deleted afterwards, because deleting inside
                        // the foreach over dt.Rows would change the collection while it is being
                        // enumerated.
                        removedRows.Add(row);
                    }
                }

                foreach(DataRow removedRow in removedRows)
                {
                    removedRow.Delete();
                }

                // AcceptChanges commits the deletions, so the removed rows leave the table and no
                // pending changes stay on it.
                dt.AcceptChanges();
            }
            else
            {
                bundlePanelMapping = new Hashtable();

                foreach (DataRow row in dt.Rows)
                {
                    // "PanelNumber".ToUpper() yields "PANELNUMBER"; the DataTable column lookup
                    // falls back to a case-insensitive match, so it still finds PanelNumber. Two
                    // rows with the same bundle number make Hashtable.Add throw ArgumentException.
                    bundlePanelMapping.Add(row["BundleNumber"].ToString(), row["PanelNumber".ToUpper()].ToString());
                }
                // The shared mapping object is given the new table only after every row is read,
                // so a failed Add leaves the old mapping in place.
                bundleMapping.Hashtable = bundlePanelMapping;
            }
        }

        /// <summary>
        /// Saved the product dimension info
        /// </summary>
        private void SaveProductDimensionInformation()
        {
            // Keys match those in LoadProductDimensions. Only cbTJIJoists is skipped when nothing
            // is selected; each other combo must have a selection, or SelectedItem is null and the
            // call throws.
            _presenter.CutConfigService.SaveProductDimension("1074", cbMicrollamLVL.SelectedItem.DataValue.ToString());
            if (cbTJIJoists.SelectedItem != null)
            {
                _presenter.CutConfigService.SaveProductDimension("1011", cbTJIJoists.SelectedItem.DataValue.ToString());
            }
            _presenter.CutConfigService.SaveProductDimension("1715", cbTJStrand.SelectedItem.DataValue.ToString());
            _presenter.CutConfigService.SaveProductDimension("1371", cbTimberstrandLSL.SelectedItem.DataValue.ToString());
            _presenter.CutConfigService.SaveProductDimension("1385", cbParallamPSL.SelectedItem.DataValue.ToString());
            _presenter.CutConfigService.SaveProductDimension("4001", cbOther.SelectedItem.DataValue.ToString());
        }

        private void SaveBlockingPanel()
        {
            // The casts unbox CheckedValue, so each check box must hold a boolean; a null or other
            // type throws InvalidCastException or NullReferenceException.
            _presenter.CutConfigService.SaveProductBlockingPanelOption(200, (bool)ckbxMicrollam.CheckedValue);
            _presenter.CutConfigService.SaveProductBlockingPanelOption(100, (bool)ckbxTJIJoist.CheckedValue);
            _presenter.CutConfigService.SaveProductBlockingPanelOption(500, (bool)ckbxTJRim.CheckedValue);
            _presenter.CutConfigService.SaveProductBlockingPanelOption(400, (bool)ckbxTimberstrand.CheckedValue);
            _presenter.CutConfigService.SaveProductBlockingPanelOption(300, (bool)ckbxParallam.CheckedValue);
            _presenter.CutConfigService.SaveProductBlockingPanelOption(0, (bool)ckbxOther.CheckedValue);
        }

        /// <summary>
        /// Creates the appended strings in readable format from the checked items.
        /// </summary>
        /// <param name="listViews"></param>
        /// <returns></returns>
        private string createStringAppend(ListView listViews)
        {
            StringBuilder appendString = new StringBuilder();
            int totalChecked = 0;
            ListView temList = new ListView();
            ListView remaingList = new ListView();
            foreach (ListViewItem ls in listViews.CheckedItems)
            {
                totalChecked++;
                appendString.Append(ls.Text);
                // A comma goes after every checked item except the last, so there is no trailing
                // comma; with nothing checked the result is an empty string.
                if (totalChecked < listViews.CheckedItems.Count)
                {
                    appendString.Append(",");
                }
                // Only the text is copied into the temporary lists, so image keys and other item
                // properties are not carried into the rebuilt list.
                temList.Items.Add(ls.Text);
            }

            foreach (ListViewItem lstView in listViews.Items)
            {
                if (!lstView.Checked)
                {
                    remaingList.Items.Add(lstView.Text);
                }
            }

            // ListView.Clear removes columns as well as items, so the list is rebuilt from text
            // only.
            listViews.Clear();
            foreach (ListViewItem ls in temList.Items)
            {
                listViews.Items.Add(ls.Text);
                // This sets Checked on the temporary item, not on the new list item; the next loop
                // is the one that checks the rebuilt items.
                ls.Checked = true;
            }
            // At this point the list holds only the previously checked texts, so checking every
            // item restores their state.
            foreach (ListViewItem ls in listViews.Items)
            {
                ls.Checked = true;
            }
            foreach (ListViewItem ls in remaingList.Items)
            {
                // Unchecked texts are appended after the checked ones. New items start unchecked,
                // so they keep that state.
                listViews.Items.Add(ls.Text);
                ls.Checked = false;
            }



            return appendString.ToString();
        }

        /// <summary>
        /// Create the Appended strings for the location values
        /// </summary>
        /// <param name="listViews"></param>
        /// <returns></returns>
        private string createStringAppendValue(ListView listViews)
        {
            StringBuilder appendString = new StringBuilder();
            int totalChecked = 0;

            foreach (ListViewItem ls in listViews.CheckedItems)
            {
                totalChecked++;
                appendString.Append(ls.ImageKey);
                if (totalChecked < listViews.CheckedItems.Count)
                {
                    appendString.Append(",");
                }
            }

            return appendString.ToString();
        }

        #endregion

        #region Util Methods

        /// <summary>
        /// This method is written to get the BundleNumber after Validating the bundle
        /// On changes in the Text field.
        /// </summary>
        public int populateUtil()
        {
            int bundleNumber = 0;

            bundleNumber = (int)spnMaxBundleNumber.Value;

            // Only the pending NewValue is changed here; nothing is persisted by this method.
            _presenter.CutConfigService.GetConfigValue(Configs.MaxBundleNumber.Name).NewValue = bundleNumber.ToString();

            return bundleNumber;
        }

        #endregion

        #region Event Handlers

        private void btnAlpineSettings_Click(object sender, EventArgs e)
        {
            // Each settings button opens its dialog modally through the work item, so this form
            // waits until that dialog closes.
            _presenter.CutConfigWorkItem.ShowDialog<frmAlpineSettingsSawsView>();
        }

        private void btnHundeggerSettings_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmHundeggerSettingsSawsView>();
        }

        private void btnAdvanced_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmOptimizerSettingsView>();
        }

        private void btnAlpineSettingsMarking_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmAlpineSettingsMarkingView>();
        }

        private void btnHundeggerSettingsMarking_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmHundeggerSettingsMarkingView>();
        }

        private void btnAlphineLabelSettings_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmAlpineSettingsLabelView>();
        }

        private void btnHundLabelSettings_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmHundeggerSettingsLabelView>();
        }

        private void btnFont_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmFontsView>();
        }

        private void btnMoreLabel_Click(object sender, EventArgs e)
        {
            _presenter.CutConfigWorkItem.ShowDialog<frmLabelDetailView>();
        }

        /// <summary>
        /// Puts the form back in its normal mode for its next opening: the DefaultValue column is
        /// hidden, the restore-default flag is cleared and the track bar is back at zero.
        /// </summary>
        private void frmApplicationSettingsView_FormClosing(object sender, FormClosingEventArgs e)
        {
           
           grdUnitSize.Columns["DefaultValue"].Visible = false;
           // The flag is stored as text, in the same style as the "Canceled" flag checked in
           // OnLoad.
           _presenter.CutConfigWorkItem.State["RestoreDefault"] = "false";
           trackBar1.Value = 0;
        }

        /// <summary>
        /// The dialog result isn't checked. The text box is filled whenever SelectedPath is
        /// non-empty after the dialog closes; otherwise focus returns to the text box.
        /// </summary>
        private void btnBrowseOptimizer_Click(object sender, EventArgs e)
        {
            // folderBrowserDialog1 is shared by every browse button, and SelectedPath keeps the
            // last chosen folder between uses because this handler doesn't clear it.
            folderBrowserDialog1.ShowDialog();
            if (!string.IsNullOrEmpty(folderBrowserDialog1.SelectedPath))
            {
                txtLogDirectoryOptimizer.Text = folderBrowserDialog1.SelectedPath;
            }
            else
            {
                txtLogDirectoryOptimizer.Focus();
            }
        }

        private void btnLogCollision_Click(object sender, EventArgs e)
        {
            // Same pattern as the optimizer browse, for the collision log directory; SelectedPath
            // is left as chosen.
            folderBrowserDialog1.ShowDialog();
            if (!string.IsNullOrEmpty(folderBrowserDialog1.SelectedPath))
            {
                txtLogDirectoryLabelCollision.Text = folderBrowserDialog1.SelectedPath;
            }
            else
            {
                txtLogDirectoryLabelCollision.Focus();
            }
        }

        private void btnCurrentDirectory_Click(object sender, EventArgs e)
        {
            folderBrowserDialog1.ShowDialog();
            // The path is cleared after copying, so the next browse from any button starts without
            // this folder preselected.
            if (!string.IsNullOrEmpty(folderBrowserDialog1.SelectedPath))
            {
                txtCurrentDirectory.Text = folderBrowserDialog1.SelectedPath;
                folderBrowserDialog1.SelectedPath = string.Empty;
            }
            else
            {
                txtCurrentDirectory.Focus();
            }
        }

        private void btnInitialDirectory_Click(object sender, EventArgs e)
        {
            folderBrowserDialog1.ShowDialog();
            // Same as the current directory browse: the chosen path is copied and then cleared
            // from the shared dialog.
            if (!string.IsNullOrEmpty(folderBrowserDialog1.SelectedPath))
            {
                txtInitialDirectory.Text = folderBrowserDialog1.SelectedPath;
                folderBrowserDialog1.SelectedPath = string.Empty;
            }
            else
            {
                txtInitialDirectory.Focus();
            }
        }

        private void btnProductionReportDirectory_Click(object sender, EventArgs e)
        {
            // Same pattern as the optimizer browse, for the production reports directory; the
            // chosen path stays in the shared dialog.
            folderBrowserDialog1.ShowDialog();
            if (!string.IsNullOrEmpty(folderBrowserDialog1.SelectedPath))
            {
                txtProductionReportsDirectory.Text = folderBrowserDialog1.SelectedPath;
            }
            else
            {
                txtProductionReportsDirectory.Focus();
            }
        }
        #endregion
    }
}
