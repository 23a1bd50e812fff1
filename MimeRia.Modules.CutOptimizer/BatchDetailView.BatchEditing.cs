/*
 * Handles editing a cut-optimization batch: ticking jobs and products in the available grids,
 * rebinding every grid after a batch change, setting the scheduled run date, and renaming the
 * batch. Tick state lives in two presenter lists: SelectedJobIds holds job IDs, and
 * SelectedProductIds holds "ProductID,JobID" strings. Grid events update those lists, rebind the
 * binding sources from presenter collections, then write the ticks back onto the rows. Where
 * product ticks must survive a rebind, the save method runs before the set method; the set method
 * also switches the product command state.
 */
using System;
using System.Collections;
using System.Text;
using System.Windows.Forms;
using System.Collections.Generic;
using System.ComponentModel;
using Infragistics.Win;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.UIElements;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Infragistics.Win.Misc;
using MimeRia.Infrastructure.Interface;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutOptimizer.Constants;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;


namespace MimeRia.Modules.CutOptimizer
{
    public partial class BatchDetailView : bribeLioUserControlBase, IBatchDetailView
    {       

        /// <summary>
        /// Runs on the UI thread when the broker topic fires, and is also called directly with null
        /// arguments. The order matters: rebind first, then tick jobs, then rebuild
        /// SelectedProductIds from whatever IsSelected values the rebound product rows carry, then
        /// write that list back to the rows.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/BatchAltered", ThreadOption.UserInterface)]
        public void OnBatchAltered(object sender, System.EventArgs eventArgs)
        {
            
            this.ResetAllDataBindings();
            this.setSelectedJobsForAvailableJobsGrid();
            this.saveSelectedProductsForAvailableProductsGrid();
            this.setSelectedProductsForAvailableProductsGrid();
        }

        /// <summary>
        /// Each binding source is pointed at the presenter's current collection, because the
        /// presenter may have replaced the instance. ResetBindings(false) refreshes the list
        /// without re-reading its schema.
        /// </summary>
        private void ResetAllDataBindings()
        {
            availableJobsBindingSource.DataSource = _presenter.AvailableJobs;
            availableJobsBindingSource.ResetBindings(false);
            availableProductsBindingSource.DataSource = _presenter.AvailableProducts;
            availableProductsBindingSource.ResetBindings(false);
            batchBindingSource.DataSource = _presenter.Batch;
            batchBindingSource.ResetBindings(false);
            productsInBatchBindingSource.DataSource = _presenter.ProductsInBatchDisplayOnlyCollection;
            productsInBatchBindingSource.ResetBindings(false);
            // The products-in-batch display columns are filled only in InitializeRow, so they are
            // recomputed here after the rebind.
            this.ReinitializeProductsInBatchRows();
        }



        private void ReinitializeProductsInBatchRows()
        {
            foreach (UltraGridRow row in productsInBatchUltraGrid.DisplayLayout.Rows)
            {
                // Calls the handler directly with the reinitialize flag set, giving every row,
                // existing ones included, fresh LengthInFeet and bundle-count text.
                this.productsInBatchUltraGrid_InitializeRow(this, new InitializeRowEventArgs(row, true));
            }
        }

        /// <summary>
        /// Opens a saved batch read-only. Disabling the available jobs grid also makes
        /// setSelectedJobsForAvailableJobsGrid skip that grid. The dirty flag is cleared last, so
        /// change events raised while loading don't leave the batch marked dirty.
        /// </summary>
        private void LoadBatchDetails(int key) 
        {
            this.availableJobsUltraGrid.Enabled = false;
            this.availableProductsUltraGrid.Enabled = false;
            Batch batch = null;
            try
            {
                batch = this._presenter.GetBatch(key);
                Header.Text = batch.BatchName;
                txtBatchName.Enabled = false;
                
                _presenter.ProductsInBatchDisplayOnlyCollection = batch.ProductsInBatch;
                productsInBatchBindingSource.DataSource = _presenter.ProductsInBatchDisplayOnlyCollection;
                
                _presenter.Batch = batch;
                batchBindingSource.DataSource = _presenter.Batch;
                _presenter.ToggleCommandState(CommandState.BatchSelected);
                // ClearBatch is fired before the rebind, so subscribers reset before the loaded
                // batch is displayed.
                _presenter.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/ClearBatch", new System.EventArgs() );
                OnBatchAltered(null, null);
                _presenter.BatchIsDirty = false;
            }
            catch (bribeLioException e)
            {
                _presenter.bribeLioWorkItem.ExceptionService.HandleException(e);
            }
        }

        /// <summary>
        /// True when there is nothing to lose: no current batch, no unsaved change, or the batch is
        /// already optimized.
        /// </summary>
        private bool UserIsNotWorkingOnBatch()
        {
            return batchBindingSource.Current == null || !_presenter.BatchIsDirty || _presenter.BatchIsOptimized();
        }

        private bool UserOkWithLosingCurrentBatch()
        {
            // OK returns true; Cancel or closing the dialog returns false.
            DialogResult result = _presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The current batch is not optimized and its contents will be cleared. Do you wish to continue?", DisplayOption.OkCancel, "Clear New Batch");
            return (result == DialogResult.OK);
        }

        /// <summary>
        /// Adds each selected job with all its products, then rebinds. If that leaves no available
        /// products, the context menus switch to NoProductsSelected.
        /// </summary>
        [CommandHandler("AddJobsToBatch")]
        public void AddSelectedJobToBatch_Click(object sender, System.EventArgs e)
        {
                foreach (int selectedJobId in _presenter.SelectedJobIds)
                {
                    _presenter.AddEntireJobToBatch(selectedJobId);
                }

                this.OnBatchAltered(null, null);

                // set appropriate context menu
                if (_presenter.AvailableProducts.Count == 0)
                {
                    ToggleContextMenus(CommandState.NoProductsSelected);
                }
            
        }

        [CommandHandler("OptimizeBatch")]
        public void OptimizeBatch(object sender, System.EventArgs e)
        {
            _presenter.OptimizeBatch();
        }

        /// <summary>
        /// Acts only while the "Cut Optimizer" shell group is active and the batch is new.
        /// Presenter data is reloaded before the rebind. SelectedProductIds is not rebuilt here, so
        /// the existing list is written back to the rows.
        /// </summary>
        [CommandHandler("Refresh")]
        public void Refresh(object sender, System.EventArgs e)
        {
            if ((_presenter.bribeLioWorkItem.ShellService.ActiveGroupText.Equals("Cut Optimizer")) && _presenter.BatchIsNew())
            {
                _presenter.RefreshAvailableJobs();
                _presenter.RefreshAvailableProducts();
                _presenter.RefreshBatch();
                _presenter.CheckForClearBatch();
                this.ResetAllDataBindings();
                setSelectedJobsForAvailableJobsGrid();
                setSelectedProductsForAvailableProductsGrid();
            }
        }

        private void availableJobsUltraGrid_CellChange(object sender, CellEventArgs e)
        {
            // CellChange fires during editing, before the value is committed. UpdateData commits
            // the checkbox so e.Cell.Value holds its new state.
            availableJobsUltraGrid.UpdateData();

            // This stays 0 when a box is unticked, which skips the automatic product selection
            // further down.
            int selectedJobId = 0;
            if ((e.Cell.Column).Key.Equals ("IsSelected")) 
            {
                // The cast needs JobID to hold a boxed int.
                selectedJobId = (int)e.Cell.Row.Cells["JobID"].Value;
                if ((bool)e.Cell.Value) // check the box
                {
                    ArrayList selectedJobs = new ArrayList();
                    selectedJobs.Add(selectedJobId);

                    // The available products for the ticked job are loaded before its ID joins
                    // SelectedJobIds.
                    _presenter.GetAvailableProductsForSelectedJobIds(selectedJobs);
                    
                    _presenter.SelectedJobIds.Add(selectedJobId);

                    // The ID was added just above, so the count test is true here and JobsSelected
                    // is applied.
                    if (_presenter.AreAnySelectedJobsAvailable() || _presenter.SelectedJobIds.Count > 0)
                    {
                        ToggleContextMenus(CommandState.JobsSelected);
                    }
                    else
                    {
                        this.ToggleContextMenus(CommandState.NoProductsSelected);
                    }
                }
                else // uncheck the box
                {
                    _presenter.DeselectJob(int.Parse(e.Cell.Row.Cells["JobID"].Value.ToString()));

                    if (_presenter.SelectedJobIds.Count == 0)
                    {
                        this.ToggleContextMenus(CommandState.NoJobsSelected);
                    }
                }


                _presenter.ToggleCommandsForSelectedJobs();


                // The product grid is rebound to the presenter's updated product list. The current
                // row ticks are then saved, the ticked job's cuttable products are added, and the
                // combined list is written back.
                availableProductsBindingSource.DataSource = _presenter.AvailableProducts;
                availableProductsBindingSource.ResetBindings(false);

                // save user selections
                this.saveSelectedProductsForAvailableProductsGrid();

                if (selectedJobId != 0)
                {
                    this.selectNewProductsForAvailableProductsGrid(selectedJobId);
                }

                setSelectedProductsForAvailableProductsGrid();
            }



        }

        private void availableProductsUltraGrid_CellChange(object sender, CellEventArgs e)
        {
            // Commits the checkbox edit first; the key is then added to or removed from
            // SelectedProductIds, and the ticks and command state are reapplied.
            availableProductsUltraGrid.UpdateData();

            this.updateSelectedProductsCollection(e);
			this.setSelectedProductsForAvailableProductsGrid();
        }

        private void availableProductsUltraGrid_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // LinearFootage is read as millimetres and converted to inches, then formatted as
            // feet, inches and sixteenths. For example, 304.8 mm converts to 12 inches before
            // formatting.
            e.Row.Cells["LengthInFeet"].Value = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells["LinearFootage"].Value), UOM.millimeter.Name, UOM.inch.Name).ToString());
        }

        private void productsInBatchUltraGrid_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            e.Row.Cells["LengthInFeet"].Value = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(UnitConversion.GetInstance().Convert(Convert.ToDouble(e.Row.Cells["LinearFootage"].Value), UOM.millimeter.Name, UOM.inch.Name).ToString());

            // set 0 tally counts to blank
            if (Convert.ToInt32(e.Row.Cells["CalculatedBundleCount"].Value) == 0)
            {
                e.Row.Cells["CalculatedBundleCountDisplay"].Value = "";
            }
            else
            {
                e.Row.Cells["CalculatedBundleCountDisplay"].Value = e.Row.Cells["CalculatedBundleCount"].Value.ToString();
            }

        }

        /// <summary>
        /// Products hidden by the filter are dropped from SelectedProductIds, so hidden rows cannot
        /// stay selected. Removing a key that is not in the list does nothing.
        /// </summary>
        private void availableProductsUltraGrid_AfterRowFilterChanged(object sender, AfterRowFilterChangedEventArgs e)
        {
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if (row.IsFilteredOut)
                {
                    _presenter.SelectedProductIds.Remove(row.Cells["ProductID"].Value + "," + row.Cells["JobID"].Value);
                }
            }
            this.setSelectedProductsForAvailableProductsGrid();
        }

        /// <summary>
        /// Hidden jobs are deselected. A full rebind follows because deselecting changes the
        /// available products, and then job ticks and command states are refreshed.
        /// </summary>
        private void availableJobsUltraGrid_AfterRowFilterChanged(object sender, AfterRowFilterChangedEventArgs e)
        {
            foreach (UltraGridRow row in this.availableJobsUltraGrid.Rows)
            {
                if (row.IsFilteredOut)
                {
                    _presenter.DeselectJob(Convert.ToInt32(row.Cells["JobID"].Value));
                }
                
            }
            this.ResetAllDataBindings();
            this.setSelectedJobsForAvailableJobsGrid();
            _presenter.ToggleCommandsForSelectedJobs();
        }

        private void setSelectedJobsForAvailableJobsGrid()
        {
            if (this.availableJobsUltraGrid.Enabled)
            {
                foreach (UltraGridRow row in this.availableJobsUltraGrid.Rows)
                {
                    // Contains compares the boxed cell value with the stored IDs, so a row matches
                    // only when JobID holds an int with the same value.
                    if (_presenter.SelectedJobIds.Contains(row.Cells["JobID"].Value))
                    {
                        row.Cells["IsSelected"].Value = true;
                    }
                    else
                    {
                        row.Cells["IsSelected"].Value = false;
                    }
                }
            }
        }

        /// <summary>
        /// Keys combine ProductID and JobID. For example, product 42 on job 7 gives "42,7", so the
        /// same product on two jobs gets two separate entries.
        /// </summary>
        private void updateSelectedProductsCollection(CellEventArgs e)
        {
            if ((bool)e.Cell.Value)
            {
                _presenter.SelectedProductIds.Add(e.Cell.Row.Cells["ProductID"].Value + "," + e.Cell.Row.Cells["JobID"].Value);
            }
            else
            {
                _presenter.SelectedProductIds.Remove(e.Cell.Row.Cells["ProductID"].Value + "," + e.Cell.Row.Cells["JobID"].Value);
            }
        }

        private void saveSelectedProductsForAvailableProductsGrid()
        {
            // Replaces the list rather than appending to it, so the result reflects only the rows'
            // current IsSelected values.
            _presenter.SelectedProductIds = new ArrayList();
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if ((bool)row.Cells["IsSelected"].Value)
                {
                    _presenter.SelectedProductIds.Add(row.Cells["ProductID"].Value + "," + row.Cells["JobID"].Value);
                }
            }
        }

        /// <summary>
        /// Sets every row's tick from the list. For example, with {"42,7"} and rows 42/7 and 43/7,
        /// the first row is ticked, the second unticked, and ProductsSelected is applied.
        /// NoProductsSelected is applied only when no row matches.
        /// </summary>
        private void setSelectedProductsForAvailableProductsGrid()
        {
            bool selectionCleared = true ;
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if (_presenter.SelectedProductIds.Contains(row.Cells["ProductID"].Value + "," + row.Cells["JobID"].Value))
                {
                    row.Cells["IsSelected"].Value = true;
                    selectionCleared = false;
                }
                else
                {
                    row.Cells["IsSelected"].Value = false;
                }
            }
            
            if (selectionCleared)
                _presenter.ToggleCommandState(CommandState.NoProductsSelected);
            else
                _presenter.ToggleCommandState(CommandState.ProductsSelected);
            
        }

        /// <summary>
        /// Ticks only rows the filter shows. It changes neither SelectedProductIds nor the command
        /// state.
        /// </summary>
        private void SelectAllProductsForAvailableProductsGrid()
        {
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    row.Cells["IsSelected"].Value = true;
                }
            }
        }

        /// <summary>
        /// Unticks only rows the filter shows and leaves SelectedProductIds unchanged; afterwards
        /// the NoProductsSelected command state is applied.
        /// </summary>
        private void DeSelectAllProductsForAvailableProductsGrid()
        {
            bool deselected = true;
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if (!row.IsFilteredOut)
                {
                    row.Cells["IsSelected"].Value = false;
                    deselected = true;
                }
            }
            if (deselected)
                _presenter.ToggleCommandState(CommandState.NoProductsSelected);
            else
                _presenter.ToggleCommandState(CommandState.ProductsSelected);
        }

        /// <summary>
        /// Adds the keys of this job's products whose IsCuttable cell is true. The Equals test
        /// needs JobID to hold a boxed int.
        /// </summary>
        private void selectNewProductsForAvailableProductsGrid(int selectedJobId)
        {
            foreach (UltraGridRow row in this.availableProductsUltraGrid.Rows)
            {
                if (row.Cells["JobID"].Value.Equals(selectedJobId) && ((bool)row.Cells["IsCuttable"].Value))
                {
                    _presenter.SelectedProductIds.Add(row.Cells["ProductID"].Value + "," + row.Cells["JobID"].Value);
                }
            }
        }

        private void txtBatchName_ValueChanged(object sender, System.EventArgs e)
        {
            // batch is dirty
            _presenter.BatchIsDirty = true;
        }

        #region bribelio7.2
        /// <summary>
        /// Handles the run-date calendar closing. OriginalSchedRunDate is the value restored on
        /// failure: the creation date, or the scheduled date for an optimized batch. A new batch
        /// changes only in memory. An optimized batch is saved and the navigation view refreshed,
        /// but only when the date actually changed. Any other status does nothing.
        /// </summary>
        private void CalenderSchedRunDate_AfterCloseUp(object sender, EventArgs e)
        {
            if (_presenter.Batch == null)
            {
                return;
            }
            string batchStatus = _presenter.Batch.BatchStatus.SelectedItem.Description;
            OriginalSchedRunDate = _presenter.Batch.CreationDate;
            if (batchStatus == "Optimized")
            {
                OriginalSchedRunDate = _presenter.Batch.BatchScheduleDate;
            }
            try
            {
                // Throws if the calendar holds no value, which sends control to the catch block
                // below.
                DateTime newScheduleRunDate = (DateTime)(CalenderSchedRunDate.Value);
                switch (batchStatus)
                {
                    case "New":

                        ChangeScheduledRunDate(newScheduleRunDate);
                        break;
                    case "Optimized":
                        if (_presenter.Batch.BatchScheduleDate != newScheduleRunDate)
                        {
                            OriginalSchedRunDate = _presenter.Batch.BatchScheduleDate;
                            ChangeScheduledRunDate(newScheduleRunDate);
                            _presenter.CutOptimizerService.UpdateBatch(_presenter.Batch);
                            BatchNavigationView batchView = _presenter.CutOptimizerWorkItem.GetSmartPart<BatchNavigationView>();
                            // refresh only if there is change in batch schedule date
                            batchView.Refresh(null, null);
                        }

                        break;
                }
                

                
            }

            catch (Exception)
            {

                // Every failure shows an error dialog and puts the date back.
                if (batchStatus == "Optimized")
                {
                    // Only an optimized batch has its schedule date restored here, because only
                    // that case writes the batch before saving it.
                    _presenter.Batch.BatchScheduleDate = OriginalSchedRunDate;
                }
                _presenter.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("InvalidScheduledRunDate", DisplayOption.Error);
                CalenderSchedRunDate.Value = OriginalSchedRunDate;
                scheduleRunDateState = true;
            }

           
        }

         #endregion


        private void ChangeScheduledRunDate(DateTime ScheduleRunDate)
        {

            // When the presenter rejects the date, the calendar is reset to OriginalSchedRunDate
            // and the batch is left unchanged.
            if (!_presenter.IsScheduleProdRunDateValid(ScheduleRunDate))
            {
                CalenderSchedRunDate.Value = OriginalSchedRunDate;
                return;
            }
            _presenter.Batch.BatchScheduleDate = ScheduleRunDate;
        }

        /// <summary>
        /// The working-day check runs first, and its warning returns early. The second check
        /// compares dates only, so an earlier time on the creation day still passes.
        /// </summary>
        private bool IsScheduleRunDateValid(DateTime ScheduleRunDate)
        {
            if (!_presenter.WorkflowService.IsWorkingDay(ScheduleRunDate))
            {
                bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialogForMessageId("NonWorkingDay", DisplayOption.Warning, "Cut Optimizer");
                return false;

            }
            if (ScheduleRunDate.Date < _presenter.Batch.CreationDate.Date)
            {                
                bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialogForMessageId("ScheduleRunDateInPast", DisplayOption.Warning, "Cut Optimizer");
                return false;
            }

            return true;
        }

        #region bribelio7.0
        private void CalenderSchedRunDate_KeyDown(object sender, KeyEventArgs e)
        {
            // Every key is suppressed, so a date can only be chosen from the calendar drop-down.
            e.SuppressKeyPress = true;
        }

        private bool RenameBatchIsAllowed()
        {
            if (_presenter.AuthzService.IsOperationAuthorized("RenameBatch"))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// If the rename fails, a saved batch gets back the name shown in the header and its text
        /// box is locked again. A new batch instead gets the default name. On success the
        /// navigation list is refreshed and, for a saved batch, the header shows the new name.
        /// </summary>
        private void SaveRenamedBatch(object sender, EventArgs e)
        {
            UpdateResult updateResult = _presenter.RenameBatch(this.txtBatchName.Text);
            // If the batch already exists then return 
            if (!updateResult.Result)
            {
                if (!_presenter.BatchIsNew())
                {
                    _presenter.Batch.BatchName = this.Header.Text;
                    this.txtBatchName.Text = this.Header.Text;
                    this.txtBatchName.Enabled = false;
                }
                else
                {
                    this.txtBatchName.Text = "Stellar Batch";
                }
               
                return;

            }
            RefreshBatchNavigationView();
            if (!_presenter.BatchIsNew())
            {
                this.txtBatchName.Enabled = false;
                this.Header.Text = _presenter.Batch.BatchName;
            }
        }

        private void RefreshBatchNavigationView()
        {
            // Refresh is called with null arguments, as the command handler accepts them.
            BatchNavigationView batchView = _presenter.CutOptimizerWorkItem.GetSmartPart<BatchNavigationView>();
            batchView.Refresh(null, null);
        }
        #endregion
        #region bribelio7.2

        private void TrapEnterKey(object sender, KeyPressEventArgs e)
        {
            // Enter saves the rename; other keys pass through to the text box unchanged.
            if (e.KeyChar.Equals((char)Keys.Enter))
            {
                SaveRenamedBatch(sender, e);
            }
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            // The presenter and the designer components are disposed only on an explicit Dispose,
            // not during finalization.
            if (disposing)
            {
                if (_presenter != null) _presenter.Dispose();
                if (components != null) { components.Dispose(); }
            }
            base.Dispose(disposing);
        }
    }


}
