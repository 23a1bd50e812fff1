/*
 * Validates application settings as the user leaves each editor, keeps the panel-to-bundle mapping
 * grid in step with the `bundleMapping` object, and exports or imports whole configurations. The
 * numeric and text Leave handlers share one pattern. A presenter check writes the form-level
 * `result` field through its out parameter, and the handler then reads that field. On a failed
 * check, OK puts focus back on the editor; any other answer puts back the config entry's NewValue.
 * The mapping grid handlers rebuild `bundleMapping.Hashtable` from the rows, then check the edited
 * cell for duplicates and for the panel-number rule, and they call SyncHashtableData only after
 * those checks. Import asks the presenter to load a file and reads
 * `_presenter.Importer.ErrorCode`; on success it re-reads every control, the sub-views and the
 * product-grouping data from the imported set.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.ObjectBuilder;

using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.CutConfig.Properties;
using MimeRia.Modules.CutConfig.Helper;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using System.Configuration;

namespace MimeRia.Modules.CutConfig
{
	public partial class frmApplicationSettingsView : Form,IApplicationSettingsView
	{
	    /// <summary>
	    /// Builds one string of "bundle:panels" pairs joined by "-" from the grid's displayed text
	    /// and parses it back into the mapping. For example, rows (1, "A,B") and (2, "C") give
	    /// "1:A,B-2:C". It then validates only the active cell. An empty grid yields an empty
	    /// string for ParseMapping.
	    /// </summary>
	    private void grdPanelBundleMapping_Leave(object sender, EventArgs e)
		{
			// conver the string into a hash table
            string mapping = string.Empty;
            int i = 0;
            // The counter `i` finds the last row, which must not get a trailing "-" separator;
            // every earlier row gets one.
            foreach (UltraGridRow row in grdPanelBundleMapping.Rows)
            {
                i++;
                if (i == grdPanelBundleMapping.Rows.Count)
                {
                    mapping = mapping + row.Cells[0].Text + ":" + row.Cells[1].Text;
                }
                else
                {
                    mapping = mapping + row.Cells[0].Text + ":" + row.Cells[1].Text + "-";
                }
            }

            // The hashtable is replaced before the active-cell checks, so HasDuplicatePorCID
            // compares against what the grid shows now and not against an older mapping.
            bundleMapping.Hashtable = bundleMapping.ParseMapping(mapping);



            // With no active cell, only the rebuild above happens; no validation runs and
            // SyncHashtableData is not called.
            if (grdPanelBundleMapping.ActiveCell != null)
            {
                // A blank or whitespace-only cell leaves without validating or syncing.
                if (string.IsNullOrEmpty(grdPanelBundleMapping.ActiveCell.Text.Trim().ToString()))
                {
                    return;
                }

                // checkt the for duplicate values in panels assigned to bundle
                if (bundleMapping.HasDuplicatePorCID(grdPanelBundleMapping.ActiveRow.Cells[0].Text.ToString(), grdPanelBundleMapping.ActiveCell.Text.ToUpper().ToString()))
                {
                    // The duplicate check is keyed on the row's first cell and the upper-cased
                    // cell text. On a duplicate, CancelUpdate reverts the cell's edit and the
                    // return skips the per-panel checks and the sync.
                    _presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The Panel Numbers has to be Unique", DisplayOption.ShowOnce, "Configuration Error");
                    grdPanelBundleMapping.ActiveCell.CancelUpdate();
                    return;

                }

                // validate the content of the panel assigned to bundle
                ArrayList panelValues;
                // Normalises the entry before splitting. "a, b ,c" becomes "a,b,c", then "A,B,C",
                // then the pieces "A", "B" and "C". A trailing comma as in "A," also yields an
                // empty piece, and that piece is validated too.
                string panelValue = grdPanelBundleMapping.ActiveCell.Text.ToString();
                panelValue = panelValue.Replace(" ", "");
                panelValue = panelValue.ToUpper();
                Hashtable hash = bundleMapping.Hashtable;
                panelValues = bribeLioUtility.ConvertToArrayList(panelValue.Trim().Split(",".ToCharArray()));

                foreach (String p in panelValues)
                {

                    // Each piece is checked against rule "VD_0012". The first failing piece
                    // reverts the edit and returns, so later pieces are not checked and no sync
                    // happens.
                    if (!_presenter.ValidationService.Validate(p, "VD_0012", "Panel Number"))
                    {
                        grdPanelBundleMapping.ActiveCell.CancelUpdate();
                        return;
                    }

                }

                // Reached only when the cell is non-blank, unique and every piece passed the rule.
                SyncHashtableData(false);
            }
        }

	    /// <summary>
	    /// Runs before the grid commits a cell value. Unlike the Leave handler, it syncs first and
	    /// then validates. Setting e.Cancel keeps the new value from being committed.
	    /// </summary>
	    private void grdPanelBundleMapping_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
		{
			SyncHashtableData(false);

            // IsNullOrEmpty does not trim here. A whitespace-only entry such as "  " goes on to
            // the checks, becomes "" after the spaces are removed, and is validated as one empty
            // piece.
            if (string.IsNullOrEmpty(e.Cell.Text))
            { return; }



            // checkt the for duplicate values in panels assigned to bundle
            if (bundleMapping.HasDuplicatePorCID(e.Cell.Row.Cells[0].Text.ToString(), e.Cell.Text.ToUpper().ToString()))
            {
                // On a duplicate the update is cancelled and the per-panel checks are skipped.
                _presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The Panel Numbers has to be Unique", DisplayOption.ShowOnce, "Configuration Error");
                e.Cancel = true;
                return;

            }

            // validate the content of the panel assigned to bundle
            ArrayList panelValues;
            // The same normalisation as in the Leave handler: spaces removed, upper-cased, split
            // on commas.
            string panelValue = e.Cell.Text.ToString();
            panelValue = panelValue.Replace(" ", "");
            panelValue = panelValue.ToUpper();
            panelValues = bribeLioUtility.ConvertToArrayList(panelValue.Trim().Split(",".ToCharArray()));

            foreach (String p in panelValues)
            {
                // This loop does not stop at the first failure. Validate is still called for each
                // remaining piece, and e.Cancel stays true once any piece has set it.
                if (!_presenter.ValidationService.Validate(p, "VD_0012", "Panel Number") )
                {
                    e.Cancel = true;
                }

            }


        }
		
		
		
		/// <summary>
		/// Both this method and lengthMessage pass the message straight to the presenter's
		/// ShowInvalidLengthMessage; they differ only in access level.
		/// </summary>
		protected void ShowInvalidLengthMessage(string message)
            {
			_presenter.ShowInvalidLengthMessage(message);
            }
			
			
			
			 private void lengthMessage(string message)
            {
                _presenter.ShowInvalidLengthMessage(message);
                
            }
			
			
			  /// <summary>
			  /// Returns false and shows the "WorkDayNotSelected" message only when all seven day
			  /// check boxes are unchecked. One checked day is enough to pass.
			  /// </summary>
			  private bool ValidateWorkingDays()
        {
            
            //if none of the days are selected, show a message
            if (!ckbxEnableSun.Checked && !ckbxEnableSat.Checked && !ckbxEnableMon.Checked && !ckbxEnableTue.Checked && !ckbxEnableWed.Checked && !ckbxEnableThu.Checked && !ckbxEnableFri.Checked)
            {
                
                _presenter.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("WorkDayNotSelected", DisplayOption.ShowOnce);
                return false;
            }
               
            
            return true;
        }
			
			
			
		 #region Blocking Panel
        /// <summary>
        /// Empty text is accepted as is. Non-empty text is converted to decimal and passed to
        /// LenthZeroCheck, which writes `result`. When the check fails, OK leaves the text and
        /// refocuses the box; any other dialog answer replaces the text with the stored NewValue.
        /// Most numeric handlers below follow this same pattern with their own config key.
        /// </summary>
        private void txtBlockingPanelSize_Leave(object sender, EventArgs e)
        {
            
            string parameter = "Blocking Panel Size";
            if (!string.IsNullOrEmpty(txtBlockingPanelSize.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtBlockingPanelSize.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    // `result` holds the value that the LenthZeroCheck call just above wrote
                    // through its out parameter; it is only meaningful right after that call.
                    if (result == DialogResult.OK)
                    {
                        txtBlockingPanelSize.Focus();
                        return;
                    }
                    // The reverted text comes from the config entry's NewValue, so a rejected
                    // entry never reaches the stored setting here.
                    txtBlockingPanelSize.Text = _presenter.CutConfigService.GetConfigValue(Configs.BlockingPanelSize.Name).NewValue;
                }
            }
        }

       

        /// <summary>
        /// Uses the combined conversion and sign check below instead of LenthZeroCheck, then makes
        /// the same choice between refocusing and reverting.
        /// </summary>
        private void txtPartialPyramidCutoff_Leave(object sender, EventArgs e)
        {
            if (thereIsTextButItIsInvalid(txtPartialPyramidCutoff.Text, "Partial Pyramid Cutoff"))
            {
                if (result == DialogResult.OK)
                {
                    txtPartialPyramidCutoff.Focus();
                    return;
                }
                txtPartialPyramidCutoff.Text = _presenter.CutConfigService.GetConfigValue(Configs.PartialPyramidCutoff.Name).NewValue;
            }
        }

        /// <summary>
        /// Short-circuits from left to right. Empty text returns false without touching `result`.
        /// "abc" fails the conversion, so IsLengthPositive is never called and `result` comes from
        /// CanConvertStringToDecimal. "-2" converts, so IsLengthPositive decides and sets `result`.
        /// </summary>
        private bool thereIsTextButItIsInvalid(string text, string message)
        {
            return (!string.IsNullOrEmpty(text)) && ((!_presenter.CanConvertStringToDecimal(text, message, out result) || (!_presenter.IsLengthPositive(_presenter.CutConfigWorkItem.ConvertStringToDecimal(text), message, out result))));
        }

        /// <summary>
        /// Same pattern as the blocking panel size handler, restoring the blocking panel
        /// high-water-mark entry.
        /// </summary>
        private void txtBlockingPanelHighWater_Leave(object sender, EventArgs e)
        {
            string parameter = "Blocking Panel High Water Mark";
            if (!string.IsNullOrEmpty(txtBlockingPanelHighWater.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtBlockingPanelHighWater.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtBlockingPanelHighWater.Focus();
                        return;
                    }
                    txtBlockingPanelHighWater.Text = _presenter.CutConfigService.GetConfigValue(Configs.BlockingPanelHighWaterMark.Name).NewValue;
                }
            }
        }

        /// <summary>
        /// Same pattern, restoring the blocking panel hole-size entry.
        /// </summary>
        private void txtBlockingPanelHoleSize_Leave(object sender, EventArgs e)
        {

            string parameter = "Blocking Panel Hole Size";
            if (!string.IsNullOrEmpty(txtBlockingPanelHoleSize.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtBlockingPanelHoleSize.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtBlockingPanelHoleSize.Focus();
                        return;
                    }
                    txtBlockingPanelHoleSize.Text = _presenter.CutConfigService.GetConfigValue(Configs.BlockingPanelHoleSize.Name).NewValue;
                }
            }
        }

        #endregion

        /// <summary>
        /// Same pattern, restoring the prepulling high-water-mark entry.
        /// </summary>
        private void txtPrepullHighWaterMark_Leave(object sender, EventArgs e)
        {
            string parameter = "Prepull High Water Mark";
            if (!string.IsNullOrEmpty(txtPrepullHighWaterMark.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtPrepullHighWaterMark.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtPrepullHighWaterMark.Focus();
                        return;
                    }
                    txtPrepullHighWaterMark.Text = _presenter.CutConfigService.GetConfigValue(Configs.PrepullingHighWaterMark.Name).NewValue;
                }
            }
        }

        #region setting Optimizer Configurations
        
        private void txtGuaranteedMinimumLength_Leave(object sender, EventArgs e)
        {
           

            // With &&, an empty box skips validation. Otherwise the text must pass rule "VD_0009",
            // which also sets `result` for the choice below.
            if (!string.IsNullOrEmpty(txtGuaranteedMinimumLength.Text) && !_presenter.ValidationService.Validate(txtGuaranteedMinimumLength.Text, "VD_0009", "Guaranteed Minimum Length", out result))
            {
                if (result == DialogResult.OK)
                {
                    txtGuaranteedMinimumLength.Focus();
                    return;
                }
                txtGuaranteedMinimumLength.Text = _presenter.CutConfigService.GetConfigValue(Configs.GuaranteedMinimumLengthInches.Name).NewValue;
            }
        }

        #endregion


        #region Tool Options

        private void txtToolID_Leave(object sender, EventArgs e)
        {

            // The same "VD_0009" rule as the guaranteed minimum length, restoring the tool ID
            // entry on any answer other than OK.
            if (!string.IsNullOrEmpty(txtToolID.Text) && !_presenter.ValidationService.Validate(txtToolID.Text, "VD_0009", "Tool ID", out result))
            {
                if (result == DialogResult.OK)
                {
                    txtToolID.Focus();
                    return;
                }
                txtToolID.Text = _presenter.CutConfigService.GetConfigValue(Configs.HundeggerToolID.Name).NewValue;
            }
        }

        #endregion

        #region Inventory Options
        /// <summary>
        /// Same numeric pattern, restoring the maximum stacking height entry.
        /// </summary>
        private void txtMaxStackingHeight_Leave(object sender, EventArgs e)
        {
            string parameter = "Maximum Stacking Height";
            if (!string.IsNullOrEmpty(txtMaxStackingHeight.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtMaxStackingHeight.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtMaxStackingHeight.Focus();
                        return;
                    }
                    txtMaxStackingHeight.Text = _presenter.CutConfigService.GetConfigValue(Configs.MaxStackingHeight.Name).NewValue;
                }
            }
        }

        /// <summary>
        /// Same numeric pattern, restoring the maximum stacking length entry.
        /// </summary>
        private void txtMaxStackingLength_Leave(object sender, EventArgs e)
        {
            string parameter = "Maximum Stacking Length";
            if (!string.IsNullOrEmpty(txtMaxStackingLength.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtMaxStackingLength.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtMaxStackingLength.Focus();
                        return;
                    }
                    txtMaxStackingLength.Text = _presenter.CutConfigService.GetConfigValue(Configs.MaxStackingLength.Name).NewValue;
                }
            }
        }

        /// <summary>
        /// Same numeric pattern, restoring the production history cutoff entry.
        /// </summary>
        private void txtLengthofSortsProduction_Leave(object sender, EventArgs e)
        {
            string parameter = "Length of Shorts for Production History Report";
            if (!string.IsNullOrEmpty(txtLengthofSortsProduction.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtLengthofSortsProduction.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtLengthofSortsProduction.Focus();
                        return;
                    }
                    txtLengthofSortsProduction.Text = _presenter.CutConfigService.GetConfigValue(Configs.ProductionHistoryCutoff.Name).NewValue;
                }
            }
        }

        /// <summary>
        /// Same numeric pattern, restoring the inventory cart length entry.
        /// </summary>
        private void txtMaxProdLengthCart_Leave(object sender, EventArgs e)
        {
            string parameter = "Maximum Product Length on Cart";
            if (!string.IsNullOrEmpty(txtMaxProdLengthCart.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtMaxProdLengthCart.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtMaxProdLengthCart.Focus();
                        return;
                    }
                    txtMaxProdLengthCart.Text = _presenter.CutConfigService.GetConfigValue(Configs.InventoryCartLength.Name).NewValue;
                }
            }
        }

        #endregion

        #region Bundle Panel Mapping

        /* Purpose : populate the grid with items selected in spinner box
       * Output : Datatable of 2 columns
       */
        private void spnMaxBundleNumber_ValueChanged(object sender, EventArgs e)
        {
            
                // The grid's current rows are copied into a hashtable first, so edits made in the
                // grid survive the rebuild. Hashtable.Add throws an ArgumentException if two rows
                // share a BundleNumber.
                DataTable ds = (DataTable)grdPanelBundleMapping.DataSource;
                Hashtable hash = new Hashtable();

                // get the values that should be synced to avoid lost of edits done in the grid
                foreach (DataRow dr in ds.Rows)
                {
                    hash.Add(dr["BundleNumber"].ToString(), dr["PanelNumber"].ToString());
                }

                bundleMapping.Hashtable = hash;
                // Both the copied rows and the new maximum are set on `bundleMapping` before
                // CreateInitMapping produces the mapping that the grid will show.
                bundleMapping.MaxNumber = populateUtil();

                Hashtable resultHash = new Hashtable();
                resultHash = bundleMapping.CreateInitMapping(false);
                DataTable dataTableHash = new DataTable();
                dataTableHash.Columns.Add(new DataColumn("BundleNumber"));
                dataTableHash.Columns.Add(new DataColumn("PanelNumber"));
                // A Hashtable has no defined enumeration order, so the new rows come out in the
                // table's internal order and not sorted by bundle number.
                IDictionaryEnumerator myEnumerator = resultHash.GetEnumerator();
                while (myEnumerator.MoveNext())
                {

                    DataRow newrow = dataTableHash.NewRow();
                    newrow["BundleNumber"] = myEnumerator.Key.ToString();
                    newrow["PanelNumber"] = myEnumerator.Value.ToString();
                    dataTableHash.Rows.Add(newrow);
                }
                // Assigning a new DataTable rebinds the grid to it, and the old table is no longer
                // its source.
                grdPanelBundleMapping.DataSource = dataTableHash;
            
        }

        

        /* Purpose : keeps the bundle number and bundle panel mapping before editing
       */
        private void spnMaxBundleNumber_BeforeEnterEditMode(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Records the spinner value and the stored mapping NewValue in fields before the user
            // changes the spinner.
            bundleNumberBeforeChange = (int)spnMaxBundleNumber.Value;

            // getting bundle panel mapping
            bundlePanelMapping = _presenter.CutConfigService.GetConfigValue(Configs.SetBundlePanelMapping.Name).NewValue;
        }

        #endregion

        #region Job Trim Plot Label
        private void txtJTPETMark_Leave(object sender, EventArgs e)
        {
            string parameter = "PET Mark";
            if (!string.IsNullOrEmpty(txtJTPETMark.Text))
            {
                // Text settings check length instead of value: this one allows at most 1
                // character, and `result` drives the same refocus-or-revert choice.
                if (!_presenter.StringLengthCheckNoMinimum(txtJTPETMark.Text.Length, 1, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtJTPETMark.Focus();
                        return;
                    }
                    txtJTPETMark.Text = _presenter.CutConfigService.GetConfigValue(Configs.JobTrimPETMark.Name).NewValue;
                }
            }
            else
            {
                // An emptied box is written straight into the config entry as string.Empty, so
                // clearing a text setting is kept. The numeric boxes above do nothing on empty.
                _presenter.CutConfigService.GetConfigValue(Configs.JobTrimPETMark.Name).NewValue = string.Empty;
            }
        }

        /// <summary>
        /// The numeric pattern, restoring the job trim default length entry.
        /// </summary>
        private void txtJTDefaultLen_Leave(object sender, EventArgs e)
        {
            string parameter = "Job Trim Default Length";
            if (!string.IsNullOrEmpty(txtJTDefaultLen.Text))
            {
                decimal decVal = _presenter.CutConfigWorkItem.ConvertStringToDecimal(txtJTDefaultLen.Text);
                if (!_presenter.LenthZeroCheck(decVal, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtJTDefaultLen.Focus();
                        return;
                    }
                    txtJTDefaultLen.Text = _presenter.CutConfigService.GetConfigValue(Configs.JobTrimDefaultLength.Name).NewValue;
                }
            }
        }

        private void txtJTSuffix_Leave(object sender, EventArgs e)
        {
            string parameter = "Job Trim Plot Label Suffix";
            if (!string.IsNullOrEmpty(txtJTSuffix.Text))
            {
                // The same text pattern with a limit of 10 characters; an empty box stores
                // string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtJTSuffix.Text.Length, 10, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtJTSuffix.Focus();
                        return;
                    }
                    txtJTSuffix.Text = _presenter.CutConfigService.GetConfigValue(Configs.JobTrimSuffix.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.JobTrimSuffix.Name).NewValue = string.Empty;
            }
        }

        private void txtJTSubDelimiter_Leave(object sender, EventArgs e)
        {
            string parameter = "Job Trim (-) Plot Label Delimiter";
            if (!string.IsNullOrEmpty(txtJTSubDelimiter.Text))
            {
                // Limit of 1 character for this delimiter; an empty box stores string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtJTSubDelimiter.Text.Length, 1, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtJTSubDelimiter.Focus();
                        return;
                    }
                    txtJTSubDelimiter.Text = _presenter.CutConfigService.GetConfigValue(Configs.JobTrimSubDelimiter.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.JobTrimSubDelimiter.Name).NewValue = string.Empty;
            }
        }

        private void txtJTAddDelimiter_Leave(object sender, EventArgs e)
        {
            string parameter = "Job Trim (+) Plot Label Delimiter";
            if (!string.IsNullOrEmpty(txtJTAddDelimiter.Text))
            {
                // Limit of 1 character; an empty box stores string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtJTAddDelimiter.Text.Length, 1, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtJTAddDelimiter.Focus();
                        return;
                    }
                    txtJTAddDelimiter.Text = _presenter.CutConfigService.GetConfigValue(Configs.JobTrimAddDelimiter.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.JobTrimAddDelimiter.Name).NewValue = string.Empty;
            }
        }

        private void txtItemSplitDelimiter_Leave(object sender, EventArgs e)
        {
            string parameter = "Item Split Plot Label Delimiter";
            if (!string.IsNullOrEmpty(txtItemSplitDelimiter.Text))
            {
                // Limit of 1 character; an empty box stores string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtItemSplitDelimiter.Text.Length, 1, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtItemSplitDelimiter.Focus();
                        return;
                    }
                    txtItemSplitDelimiter.Text = _presenter.CutConfigService.GetConfigValue(Configs.ItemSplitDelimiter.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.ItemSplitDelimiter.Name).NewValue = string.Empty;
            }
        }

        private void txtAutoRoundSuffix_Leave(object sender, EventArgs e)
        {
            string parameter = "Auto Rounding Plot Label Suffix";
            if (!string.IsNullOrEmpty(txtAutoRoundSuffix.Text))
            {
                // Limit of 10 characters; an empty box stores string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtAutoRoundSuffix.Text.Length, 10, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtAutoRoundSuffix.Focus();
                        return;
                    }
                    txtAutoRoundSuffix.Text = _presenter.CutConfigService.GetConfigValue(Configs.AutoRoundingSuffix.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.AutoRoundingSuffix.Name).NewValue = string.Empty;
            }
        }

        private void txtAutoRoundDelimiter_Leave(object sender, EventArgs e)
        {
            string parameter = "Auto Rounding Plot Label Delimiter";
            if (!string.IsNullOrEmpty(txtAutoRoundDelimiter.Text))
            {
                // Limit of 1 character; an empty box stores string.Empty.
                if (!_presenter.StringLengthCheckNoMinimum(txtAutoRoundDelimiter.Text.Length, 1, parameter, out result))
                {
                    if (result == DialogResult.OK)
                    {
                        txtAutoRoundDelimiter.Focus();
                        return;
                    }
                    txtAutoRoundDelimiter.Text = _presenter.CutConfigService.GetConfigValue(Configs.AutoRoundingDelimiter.Name).NewValue;
                }
            }
            else
            {
                _presenter.CutConfigService.GetConfigValue(Configs.AutoRoundingDelimiter.Name).NewValue = string.Empty;
            }
        }
        #endregion

        ///Method       : OnExport
        ///Description  : This method will be called when the Export button is clicked. A save file dialog will open up and will allow the user to select where he wants to store the configuration settings file.
        ///Input        : None
        ///Output       : None
        private void btnExport_Click(object sender, EventArgs e)
        {
            // The presenter runs the save dialog and reports an ImportCode. Each error code has
            // its own message. ABORT and every other code, success included, end without a
            // message.
            ImportCode returnCode = _presenter.ExportConfigs(saveFileDialog1);
            if (returnCode == ImportCode.INSUFFICIENTPERMISSION)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("You don't have the write permission to save the configuration settings", DisplayOption.ShowAlways, "bribeLio Stellar");
            else if (returnCode == ImportCode.IOERROR)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("You couldn't be able to save the configuration settings due to an IO error", DisplayOption.ShowAlways, "bribeLio Stellar");
            else if (returnCode == ImportCode.ABORT)
                return;
            else if (returnCode == ImportCode.FAIL)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("You couldn't be able to save the configuration settings due to system errors", DisplayOption.ShowAlways, "bribeLio Stellar");
            else//Success
                return;
        }

        private void btnImport_Click(object sender, EventArgs e)
        {
            // Passes the DataSet that owns the unit-size grid's table. The outcome is read
            // afterwards from the importer's ErrorCode and not from a return value.
            _presenter.ImportConfigs(openFileDialog1, ((DataTable)grdUnitSize.DataSource).DataSet);
            if (_presenter.Importer.ErrorCode == ImportCode.INCOMPATIBLE)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The Program Settings file you chose was exported from a different version of Stellar, and is incompatible with this version of Stellar. Please select a new file of this type.", DisplayOption.ShowAlways, "bribeLio Stellar");
            else if (_presenter.Importer.ErrorCode == ImportCode.ABORT || _presenter.Importer.ErrorCode == ImportCode.FAIL)
                return;
            else if (_presenter.Importer.ErrorCode == ImportCode.INVALIDFORMAT)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The file you chose is not a valid Stellar Program Settings file. Please select a new file of this type.", DisplayOption.ShowAlways, "bribeLio Stellar");
            else if (_presenter.Importer.ErrorCode == ImportCode.INSUFFICIENTPERMISSION)
                this._presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("You don't have the read permission to import the configuration settings", DisplayOption.ShowAlways, "bribeLio Stellar");
            else
            {
                // Any code not handled above counts as success. The presenter step runs first, and
                // only then are the form's controls reloaded.
                this._presenter.SetCurrentConfiguration();
                this.LoadNewConfigSettings();
            }
        }

        /// <summary>
        /// Refreshes every part of the form after an import. The drop-downs, bundle grid and loaded
        /// values are refreshed first, then the sub-views, then the product settings.
        /// </summary>
        private void LoadNewConfigSettings()
        {
            this.DropDownListManipulation();
            this.BundlePanelGridPopulation();
            this.LoadActualValues();
            // The sub-dialogs take the imported values too, as Restore Defaults loads them, so that OK does not save their old ones.
            foreach (string subView in new string[] { "AlpineSettingsSawView", "HundeggerSettingsSawView", "OptimizerSettingsView", "AlpineSettingsMarkingView",
                "HundeggerSettingsMarkingView", "AlpineSettingsLabelView", "HundeggerSettingsLabelView", "LabelDetailView", "FontView" })
                CutConfigHelper.LoadConfigValues(_presenter.CutConfigWorkItem.SmartParts.Get<Control>(subView), "NewValue");
            // Product dimensions and blocking-panel options are read from the importer's
            // product-grouping table, not through the config service.
            this.ReLoadProductDimension();
            this.ReLoadProductBlockingPanelOption();
            this.Refresh();
        }

        /// <summary>
        /// Handles each of six combo boxes the same way. It gets the grouping ID for a fixed
        /// product code, looks up that grouping's Dimension in the imported table, and finds the
        /// value-list item with that data value. It then selects the combo entry found by that
        /// item's display text.
        /// </summary>
        private void ReLoadProductDimension()
        {
            string productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("1074");
            ValueListItem val = cbMicrollamLVL.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbMicrollamLVL.SelectedIndex = cbMicrollamLVL.FindString(val.DisplayText.ToString());

            productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("1011");
            val = cbTJIJoists.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbTJIJoists.SelectedIndex = cbTJIJoists.FindString(val.DisplayText.ToString());

            productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("1715");
            val = cbTJStrand.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbTJStrand.SelectedIndex = cbTJStrand.FindString(val.DisplayText.ToString());

            productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("1371");
            val = cbTimberstrandLSL.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbTimberstrandLSL.SelectedIndex = cbTimberstrandLSL.FindString(val.DisplayText.ToString());

            productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("1385");
            val = cbParallamPSL.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbParallamPSL.SelectedIndex = cbParallamPSL.FindString(val.DisplayText.ToString());

            productGroupingID = _presenter.CutConfigService.GetProductGroupingIDForProduct("4001");
            val = cbOther.Items.ValueList.FindByDataValue(GetProductDimension(productGroupingID));
            cbOther.SelectedIndex = cbOther.FindString(val.DisplayText.ToString());
        }

        /// <summary>
        /// Sets each check box from the imported BlockingPanelOptions of a fixed grouping ID; "0"
        /// is used for the Other box.
        /// </summary>
        private void ReLoadProductBlockingPanelOption()
        {
            ckbxMicrollam.CheckedValue = GetProductBlockingPanelOption("200");
            ckbxTJIJoist.CheckedValue = GetProductBlockingPanelOption("100");
            ckbxTJRim.CheckedValue = GetProductBlockingPanelOption("500");
            ckbxTimberstrand.CheckedValue = GetProductBlockingPanelOption("400");
            ckbxParallam.CheckedValue = GetProductBlockingPanelOption("300");
            ckbxOther.CheckedValue = GetProductBlockingPanelOption("0");


        }

        /// <summary>
        /// The filter is built without quotes, as in "ProductGroupingID=1074", so the ID is
        /// compared as a number. If no row matches, dr[0] throws an IndexOutOfRangeException; if
        /// several rows match, the first is used.
        /// </summary>
        private string GetProductDimension(string productGroupingID)
        {
            DataTable dt = _presenter.Importer.ProductGroupings.Tables[0]; //get the productGrouping table
            DataRow[] dr = dt.Select("ProductGroupingID=" + productGroupingID); //get the row with this Product Grouping ID
            return dr[0]["Dimension"].ToString(); //return the Dimension value
        }

        /// <summary>
        /// Boolean.Parse accepts "True" or "False" in any letter case and throws a FormatException
        /// on anything else, such as "1" or an empty cell.
        /// </summary>
        private Boolean GetProductBlockingPanelOption(string productGroupingID)
        {
            DataTable dt = _presenter.Importer.ProductGroupings.Tables[0]; //get the productGrouping table
            DataRow[] dr = dt.Select("ProductGroupingID=" + productGroupingID);  //get the row with this Product Grouping ID
            return Boolean.Parse(dr[0]["BlockingPanelOptions"].ToString()); //return the Blocking Panel Options value
        }

        /// <summary>
        /// Starts with the same three steps as LoadNewConfigSettings. It then reloads unit sizes,
        /// product dimensions and blocking-panel options through the Load methods instead of from
        /// the importer's table, and does not reload the sub-views.
        /// </summary>
        private void RestoreConfigSettings()
        {
            this.DropDownListManipulation();
            this.BundlePanelGridPopulation();
            this.LoadActualValues();
            this.LoadUnitSizes();
            this.LoadProductDimensions();
            this.LoadBlockingPanelOptions();
            this.Refresh();
        }
	}
}
