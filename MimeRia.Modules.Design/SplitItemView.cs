/*
 * Runs the dialog that splits one material list item into several rows and lets the user edit each
 * row's label and quantity. Every call goes through the injected presenter: it supplies the
 * original label, quantity and grid rows, validates edits, performs splits and receives the final
 * rows. The form keeps a dirty flag so that closing with unsaved splits or edits asks the user
 * first. OK sends every row only when the grid's quantity total passes the presenter's check; any
 * other close discards the changes.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinGrid;

using MimeRia.Modules.Design;
using MimeRia.Modules;
using MimeRia.Modules.Design.Interface;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Library.UI;


namespace MimeRia.Modules.Design
{
	[SmartPart]
    public partial class SplitItemView : bribeLioViewBase, ISplitItemView
	{
        #region Private Fields

        /// <summary>
        /// Set when plot label or quantity validation fails, so the next cell deactivation is
        /// cancelled and the focus stays on that cell.
        /// </summary>
        private bool isBadCell = false;
        /// <summary>
        /// True once a split or any cell edit has happened; FormClosing then asks before
        /// discarding, and OK clears it so its own Close passes without a prompt.
        /// </summary>
        private bool isDirty = false;
        private SplitItemViewPresenter _presenter;

        #endregion Private Fields

        #region Constructors

        public SplitItemView( ) : base()
		{
			InitializeComponent();
		}

        #endregion Constructors

		#region Properties

        /// <summary>
        /// ObjectBuilder injects a new presenter here, and the setter links it back to this view;
        /// it must run before OnLoad, which calls the presenter.
        /// </summary>
        [CreateNew]
        public SplitItemViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                this._presenter.View = this;
            }
        }

        #endregion Properties

		#region Event Handlers

        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();
            this.InitializeFormFields();

            // Cleared after filling the fields, so opening the dialog and closing it untouched
            // shows no prompt.
            isDirty = false;
        }

        #endregion Event Handlers

		#region Private Methods

        private void InitializeFormFields()
        {
            this.lblItemLabel.Text = this._presenter.OriginalPlotLabel();
            this.lblQty.Text = this._presenter.OriginalQuantity().ToString();
            this.txtSplitCount.Text = "2";
            this.txtSplitCount.Select();

            // Expects the presenter to return at least one row, because RefreshGrid then selects
            // Rows[0].
            this.RefreshGrid();
        }

        private void RefreshGrid()
        {
            this.grdSplits.DataSource = this._presenter.GetProductForGrid();
            this.grdSplits.DataBind();
            //Unselect any additional rows shown as selected due to the grid's data being reloaded
            foreach (UltraGridRow row in this.grdSplits.Selected.Rows)
            {
                row.Selected = false;
                row.Activated = false;
            }
            // Reselects the first row, so the split button has a target after every refresh.
            this.grdSplits.Rows[0].Selected = true;

            //Set the checkbox to match whatever the original MLI had
            if (_presenter.OriginalMLIHasOperations())
            {
                this.chkCopyOperations.Checked = true;
                this.chkCopyOperations.Enabled = true;
            }
            else
            {
                // When the original item has no operations, the box is unchecked and disabled, so
                // a split never asks to copy operations.
                this.chkCopyOperations.Checked = false;
                this.chkCopyOperations.Enabled = false;
            }
        }

        /// <summary>
        /// Iterate through the rows and pass them off on their merry way
        /// </summary>
        private void SendGridUpdates()
        {
            if (this.grdSplits.Rows.Count > 0)
            {
                foreach (UltraGridRow row in this.grdSplits.Rows)
                {
                    SendRowUpdate(row.Index);
                }
            }
        }

        /// <summary>
        /// Reads one row by position: cell 0's text and value, cell 1's text parsed as an int and
        /// cell 2's value parsed as a bool, then passes them to the presenter; a non-numeric
        /// quantity makes int.Parse throw.
        /// </summary>
        private void SendRowUpdate(int rowIndex)
        {
            UltraGridRow row = this.grdSplits.Rows[rowIndex];
            string newQuantity =  row.Cells[0].Text;
            int newQuantityInt = int.Parse(row.Cells[1].Text);
            bool containsOps = bool.Parse((string)row.Cells[2].Value);
            string id = (string)row.Cells[0].Value;
            this._presenter.UpdateMLIData(id, newQuantity, newQuantityInt, containsOps);
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            //Fortunately the total appears to be updated before the grid's validation runs, so the changes there haven't been executed yet
            int total = int.Parse(grdSplits.Rows.SummaryValues[0].Value.ToString());
            // The total is the grid's Qty sum; for example, an original of 5 split into rows of 2
            // and 3 totals 5 and passes. If the check fails, nothing is sent and the dialog stays
            // open.
            if (this._presenter.VerifyNewQtyMatchesOldQty(total))
            {
                this.SendGridUpdates();
                this._presenter.UpdateMLIList();
                isDirty = false;
                this.Close();
            }
        }

        private void SplitItemView_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (isDirty)
            {
                if (DialogResult.OK != this._presenter.DesignWorkItem.MessageBoxService.ShowDialogForMessageId("CancelMLI", DisplayOption.OKCancel, "Cancel Changes"))
                {
                    e.Cancel = true;
                    return;
                }
            }

            // The presenter is told only once the close goes ahead, so a dialog kept open keeps
            // its splits.
            this._presenter.OnCloseView();
        }

        private void btnSplitSelectedLineItem_Click(object sender, EventArgs e)
        {
            if (this.grdSplits.Selected.Rows.Count > 0)
            {
                // Set before validation, so even a rejected split makes a later close ask for
                // confirmation.
                isDirty = true;
                UltraGridRow row = this.grdSplits.Selected.Rows[0];
                string id = (string)row.Cells[0].Value;
                int quantity = int.Parse((string)row.Cells[1].Value);
                bool copyOps = chkCopyOperations.Checked;
                // The && short-circuits, so int.Parse on the count text runs only after
                // VerifySplitValue has accepted it.
                if (this._presenter.VerifySplitValue(this.txtSplitCount.Text) && 
                    this._presenter.VerifySplitQuantities(quantity, int.Parse(this.txtSplitCount.Text)))
                {
                    this._presenter.SplitSelectedMLI(id, int.Parse(this.txtSplitCount.Text), copyOps);
                }

                // Rebinds whether or not the split went ahead, which also resets the row selection
                // and the checkbox.
                this.RefreshGrid();
            }
        }

        private void grdSplits_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
        {
            isBadCell = false;
            isDirty = true; //Flag whenever there was a change, even to the now stale total column, so refresh will work properly

            if (this.grdSplits.ActiveCell != null)
            {
                // Only the label and quantity columns are validated; the operations column is
                // disabled and the hidden column is left unchecked.
                switch (this.grdSplits.ActiveCell.Column.Index)
                {
                    case 0:
                        isBadCell = !this._presenter.ValidatePlotLabel(this.grdSplits.ActiveCell.Text.ToString());
                        if (isBadCell)
                        {
                            // Cancelling keeps the old value, and isBadCell then holds the focus
                            // on the cell.
                            e.Cancel = true;
                        }
                        else
                        {
                            // A valid edit is sent at once for this row only; OK later sends all
                            // rows again.
                            this.SendRowUpdate(this.grdSplits.ActiveCell.Row.Index);
                        }
                        break;
                    case 1:
                        isBadCell = !this._presenter.ValidateQuantity(this.grdSplits.ActiveCell.Text.ToString());
                        if (isBadCell)
                        {
                            e.Cancel = true;
                        }
                        else
                        {
                            this.SendRowUpdate(this.grdSplits.ActiveCell.Row.Index);
                        }
                        break;
                    default:
                        break;
                }
            }

        }
        private void grdSplits_BeforeCellDeactivate(object sender, CancelEventArgs e)
        {
            //Keep the focus on a cell that failed validation
            if (isBadCell)
            {
                e.Cancel = true;
                // Cleared after one cancel, so only the deactivation that follows a failed
                // validation is blocked.
                isBadCell = false;
            }
        }

        #endregion Private Methods
	}
}
