/*
 * Lets the user pick a product, narrow its batches either to a most-recent count or to a from/to
 * date range, and choose batches whose keys are handed to the presenter as report parameters.
 * OnLoad sets up the date pickers, enables the controls for the checked filter mode, fills the
 * product combo and then the batch list. Every filter change re-queries the presenter through
 * PopulateProdRuns, which reads the current mode from the controls' Enabled flags. The products
 * table is shared state: GetSelectedProductID looks up the combo's description in it, so it must
 * be loaded before any batch query.
 */
using System;
using System.Collections;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;

using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.Constants;

using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using System.Data;

namespace MimeRia.Modules.Reports
{
    [SmartPart]
    public partial class HistoryReportsSelector : ReportsSelectorBase
    {
        #region Variables

        /// <summary>
        /// Set through the Presenter property; only OnLoad checks it for null, and PopulateProducts
        /// and the handlers use it directly, so it must be injected before the control loads.
        /// </summary>
        private HistoryReportsSelectorPresenter _presenter;

        private RenvoRaConfigService _cutConfigService;

        /// <summary>
        /// A collection of products from the site database
        /// </summary>
        private DataTable products;

        #endregion Variables

        /// <summary>
        /// Default Constructor
        /// </summary>
        public HistoryReportsSelector()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Presenter for the HistoryReportsSelector View
        /// </summary>
        [CreateNew]
        public HistoryReportsSelectorPresenter Presenter
        {
            set
            {
                _presenter = value;
                // Gives the presenter its back-reference to this view, so it can call the view.
                _presenter.View = this;
            }
        }

        [EventSubscription("topic://bribeLioEventBroker/ReportTabChanging")]
        public void ClearSelectedList(object sender, EventArgs e)
        {
            // With no batch selected, GetReportParameters returns an empty table until a batch is
            // chosen again.
            this.lstProductionRuns.SelectedItems.Clear();
        }

        #region Service Dependency

        /// <summary>
        /// A service dependency for CutConfigService in the HistoryReportsSelctor.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get { return _cutConfigService; }
            set
            {
                _cutConfigService = value;
            }
        }
        #endregion  // Service Dependency

        /// <summary>
        /// Retrieves a set of named parameters for the report being selected
        /// </summary>
        /// <returns>A HashTable of <string, object> tuples representing the report parameters</returns>
        public Hashtable GetReportParameters()
        {
            // Builds a comma-separated list of quoted batch keys; keys 12 and 15 give "'12','15'".
            string strPR = "";
            bool bFirst = true;
            double cutoffThreshold;

            Hashtable options = new Hashtable();
            //Get selected production runs
            if (lstProductionRuns.SelectedItems.Count > 0)
            {
                foreach (UltraListViewItem prRun in lstProductionRuns.SelectedItems)
                {
                    if (!bFirst)
                    {
                        strPR += ",";
                    }
                    else
                    {
                        bFirst = false;
                    }

                    strPR += "'" + prRun.Key + "'";
                }
                // Options only gain entries when a batch is selected; otherwise the returned table
                // is empty.
                options.Add("ProductionRunIDs", strPR);

                /* Defect#00002236 - 03/06/2013
                * Changes to form to allow the Production Differences report to be run overlaying the same Production Run 
                * at various Cutoff Thresholds.
                */
                // Add the value of the selected cutoff threshold, converted to mm, to the report params list.
                cutoffThreshold = double.Parse(StringDimenConvert.GetInstance()
                    .ParseFootInchSixteenthsToInches(
                    _cutConfigService.GetConfigValue(Configs.ProductionHistoryCutoff.Name).NewValue, 
                    UOM.feet.Name));

                // The configured cutoff is read as feet-inch-sixteenths, parsed to inches, and
                // then converted to millimetres; double.Parse throws if the parsed text is not
                // numeric.
                options.Add("CutoffThreshold", UnitConversion.GetInstance().Convert(cutoffThreshold, UOM.inch.Name, UOM.millimeter.Name));
                // Quoted like the run IDs; if no product row matches the combo text, this becomes
                // "''".
                options.Add("ProductID", "'" + GetSelectedProductID() + "'");
            }

            return options;
        }

        /// <summary>
        /// Event Handler for the form OnLoad Event
        /// </summary>
        /// <param name="e">Parent argument list for the OnLoad event</param>
        protected override void OnLoad(EventArgs e)
        {
            // Enabled flags must be set before PopulateProducts, because GetMinDate, GetMaxDate
            // and GetMaxRecordCount choose their values from them.
            SetDateParameters(ref dtpFromDate, ref dtpToDate);
            EnableDateRanges();

            PopulateProducts();

            if (_presenter != null)
            {
                _presenter.OnViewReady();
            }
        }

        /// <summary>
        /// Fills the product combobox with the products from the database, keeping the previous
        /// selection where there was one, and refreshes the production runs.
        /// </summary>
        protected void PopulateProducts()
        {
            string prevSelected = "";

            // Loaded before any selection is set, since selecting a product leads to
            // GetSelectedProductID reading this table.
            products = _presenter.GetProductList();

            // Remembers the description now, because Items.Clear drops the selection.
            if (cboProductList.SelectedIndex > -1)
            {
                prevSelected = cboProductList.SelectedItem.ToString();
            }

            cboProductList.Items.Clear();

            for (int index = 0; index < products.Rows.Count; index++)
            {
                DataRow prod = products.Rows[index];
                cboProductList.Items.Add(prod["description"]);
            }

            if (cboProductList.Items.Count > 0)
            {
                if (prevSelected.Length > 0)
                {
                    cboProductList.SelectedItem = prevSelected;
                }
                else
                {
                    // With no earlier selection, the first product listed is selected.
                    cboProductList.SelectedItem = cboProductList.Items[0].ToString();
                }

                // Setting SelectedItem can already fire cboProductList_SelectedIndexChanged, so
                // the runs may be fetched more than once here.
                PopulateProdRuns();
            }
        }

        /// <summary>
        /// Populates the list of Production Runs from which to select, and updates the form.
        /// </summary>
        protected void PopulateProdRuns()
        {
            lstProductionRuns.Items.Clear();

            // Each entry is cast as an int ID followed by a display string; the ID becomes the
            // item key later used in ProductionRunIDs, and other element types throw
            // InvalidCastException.
            foreach (ArrayList batchItem in _presenter.GetProdRunList(GetSelectedProductID(), GetMinDate(), GetMaxDate(), GetMaxRecordCount()))
            {
                lstProductionRuns.Items.Add(((Int32)batchItem[0]).ToString(), (String)batchItem[1]);
            }
            // The batch list was rebuilt with no selection, so the report list is cleared to
            // match.
            _presenter.ClearReportList("");
        }

        private DateTime GetMinDate()
        {
            if (this.dtpFromDate.Enabled)
            {
                return this.dtpFromDate.DateTime;
            }
            else // Get first record - 100 years ago
            {
                // 24 * 365 * 100 = 876000 hours, about a century ignoring leap days, so in count
                // mode the lower bound excludes almost nothing.
                return DateTime.Now - new TimeSpan(24 * 365 * 100, 0, 0);
            }
        }

        private DateTime GetMaxDate()
        {
            if (this.dtpToDate.Enabled)
            {
                // Adds 86399 seconds so a To date at midnight reaches 23:59:59 of that day and
                // includes the whole day.
                return this.dtpToDate.DateTime.AddSeconds(((24 * 60 * 60) - 1));
            }
            else
            {
                return DateTime.Now;
            }
        }

        private int GetMaxRecordCount()
        {
            int count;
            if (this.txtProdRuns.Enabled && Int32.TryParse(Convert.ToString(this.txtProdRuns.Value), out count))
            {
                // The count text is only used when it reads as an integer; txtProdRuns_ValueChanged
                // rejects counts that are not positive.
                return count;
            }
            else
            {
                // -1 is what GetProdRunList receives in date mode or when the text is not an
                // integer.
                return -1;
            }

        }
        private void EnableDateRanges()
        {
            // "Date" is the second option's DataValue; the designer checks index 0 ("Runs"), so
            // count mode is the starting state.
            if (this.rdoBatchDate.CheckedItem.DataValue.Equals("Date"))
            {
                this.dtpFromDate.Enabled = true;
                this.dtpToDate.Enabled = true;
                this.txtProdRuns.Enabled = false;
            }
            else
            {
                this.dtpFromDate.Enabled = false;
                this.dtpToDate.Enabled = false;
                this.txtProdRuns.Enabled = true;
            }
        }

        private string GetSelectedProductID()
        {
            // Linear match on description: with duplicate descriptions the first row wins, and ""
            // is returned when none match.
            foreach (DataRow prod in products.Rows)
            {
                if (prod["description"].Equals(cboProductList.SelectedItem.ToString()))
                {
                    return (string)prod["productID"];
                }
            }
            return "";
        }

        private void rdoBatchDate_ValueChanged(object sender, EventArgs e)
        {
            // Enabled flags must change before the re-query, since the query bounds depend on
            // them.
            this.EnableDateRanges();
            this.PopulateProdRuns();
        }

        private void dtpFromDate_ValueChanged(object sender, EventArgs e)
        {
            // Reapplies the base date handling before re-querying with the new bounds.
            this.SetDateParameters(ref dtpFromDate, ref dtpToDate);
            this.PopulateProdRuns();
        }

        private void dtpToDate_ValueChanged(object sender, EventArgs e)
        {
            this.SetDateParameters(ref dtpFromDate, ref dtpToDate);
            this.PopulateProdRuns();
        }

        private void lstProductionRuns_ItemSelectionChanged(object sender, EventArgs e)
        {
            if (this.lstProductionRuns.SelectedItems.Count > 0)
            {
                // Only the first selected key drives the report list, while GetReportParameters
                // includes every selected batch.
                _presenter.LoadReportList(this.lstProductionRuns.SelectedItems[0].Key);
                _presenter.UpdateReportData(GetReportParameters());
            }
        }

        private void txtProdRuns_ValueChanged(object sender, EventArgs e)
        {
            // Empty text is ignored, so the user can clear the box and retype without a prompt.
            if (txtProdRuns.Text.Length > 0)
            {
                try
                {
                    // Non-numeric or overflowing text such as "abc" or "99999999999" throws and is
                    // caught below, just as zero or a negative count goes to PromptAndReset.
                    int val = Int32.Parse(txtProdRuns.Text);
                    if (val > 0)
                    {
                        this.PopulateProdRuns();
                    }
                    else
                    {
                        this.PromptAndReset();
                    }
                }
                catch
                {
                    this.PromptAndReset();
                }

            }
        }

        private void PromptAndReset()
        {
            _presenter.PromptUser("Please Enter A Positive Integer For Number of Runs.");
            // Restores the text held before the bad edit.
            this.txtProdRuns.Undo();
        }
        private void cboProductList_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A new product means a new batch list under the current filter.
            this.PopulateProdRuns();
        }
    }
}
