/*
 * A fixed-size dialog that hosts the inventory work item's EditInventory view. It adds the view
 * the first time the form becomes visible and disposes of it when the form closes. ObjectBuilder
 * injects the presenter before the form is shown. When the view raises CloseForm, the dialog sets
 * its result to OK and lets the presenter close it.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.Inventory.Views.User_Control;
using UIExtensionSiteNames = MimeRia.Modules.Inventory.Constants.UIExtensionSiteNames;

namespace MimeRia.Modules.Inventory.Views.AddInventoryLength
{
    /// <summary>
    /// Dialog that adds a stock length to the chosen product: it shows the work item's
    /// "EditInventory" view, which adds or merges the length and asks to close. Each opening shows
    /// a fresh view, so its fields and location list start anew.
    /// </summary>
    [SmartPart]
    public class FrmAddInventoryLength : bribeLioViewBase, IAddInventoryLength
    {
        private AddInventoryLengthPresenter _presenter;
        private EditInventory editInventory;

        public FrmAddInventoryLength()
        {
            Text = "Add Length";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
        }

        [CreateNew]
        public AddInventoryLengthPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnVisibleChanged(EventArgs e)
        {
            // The null check stops the view from being added twice when visibility changes while
            // the form is open. OnFormClosed resets the field, so the next opening builds the view
            // again.
            if (Visible && editInventory == null)
            {
                _presenter.OnViewReady();
                // Takes the view registered under that name, or creates and registers one if the
                // work item holds none.
                editInventory = _presenter.WorkItemInventory.SmartParts.Get<EditInventory>(UIExtensionSiteNames.EditInventory)
                    ?? _presenter.WorkItemInventory.SmartParts.AddNew<EditInventory>(UIExtensionSiteNames.EditInventory);
                editInventory.CloseForm += EditInventory_CloseForm;
                // Sizes the dialog to fit the view exactly.
                ClientSize = editInventory.Size;
                Controls.Add(editInventory);
            }
            base.OnVisibleChanged(e);
        }

        private void EditInventory_CloseForm(object sender, EventArgs e)
        {
            // DialogResult is set before OnCloseView so that ShowDialog reports OK to its caller.
            DialogResult = DialogResult.OK;
            _presenter.OnCloseView();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            base.OnFormClosed(e);
            Controls.Remove(editInventory);
            editInventory.Dispose();
            editInventory = null;
        }
    }
}
