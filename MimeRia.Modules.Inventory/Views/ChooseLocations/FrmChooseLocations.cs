/*
 * A modal dialog that lets the user pick which stock locations the inventory work item filters on.
 * Each time the form becomes visible, it rebuilds the checked list from the service's locations
 * plus the work item's current choice. OK and Clear All both write the result back through
 * ChooseLocations. ObjectBuilder injects the presenter, which must be set before the form is
 * shown.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Inventory.Views.ChooseLocations
{
    /// <summary>
    /// Dialog that chooses the locations whose stock the grid shows: the inventory's locations and
    /// the ones chosen now, these checked. Clear All (or OK with none checked) drops the filter:
    /// every location is shown and the work item's state "ClearAll" is "true".
    /// </summary>
    [SmartPart]
    public class FrmChooseLocations : bribeLioViewBase, IChooseLocations
    {
        private ChooseLocationsPresenter _presenter;
        private readonly CheckedListBox lstLocations = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
        private readonly Button btnOK = new Button { Text = "OK" };
        private readonly Button btnClearAll = new Button { Text = "Clear All" };
        /// <summary>
        /// Cancel closes the dialog through its DialogResult alone, leaving the work item's
        /// locations and state unchanged.
        /// </summary>
        private readonly Button btnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };

        public FrmChooseLocations()
        {
            Text = "Choose Locations";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
            ClientSize = new System.Drawing.Size(260, 300);
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34, FlowDirection = FlowDirection.RightToLeft };
            buttons.Controls.AddRange(new Control[] { btnCancel, btnOK, btnClearAll });
            Controls.Add(lstLocations);
            Controls.Add(buttons);
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            // OK with nothing checked is treated as Clear All, so OK stores an empty list only
            // when the list itself is empty.
            btnOK.Click += delegate { ChooseLocations(lstLocations.CheckedItems.Count == 0); };
            btnClearAll.Click += delegate { ChooseLocations(true); };
        }

        [CreateNew]
        public ChooseLocationsPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            // This handler also runs when the form is hidden; the early return limits the reload
            // to showing.
            if (!Visible)
                return;
            _presenter.OnViewReady();
            List<string> chosen = _presenter.WorkItemInventory.Locations;
            lstLocations.Items.Clear();
            // Locations from the service come first, checked if they are already chosen. Example:
            // service A, B with chosen B, C gives A unchecked, B checked, then C appended below.
            foreach (string location in _presenter.IInventoryService.GetLocations())
                lstLocations.Items.Add(location, chosen.Contains(location));
            // Chosen locations the service did not return are appended as checked, so a current
            // choice never disappears from the list.
            foreach (string location in chosen)
                if (!lstLocations.Items.Contains(location))
                    lstLocations.Items.Add(location, true);
        }

        private void ChooseLocations(bool clearAll)
        {
            List<string> locations = new List<string>();
            // Clear All takes every item in the list, checked or not, so the stored list covers
            // every location shown.
            foreach (string location in clearAll ? (IEnumerable)lstLocations.Items : lstLocations.CheckedItems)
                locations.Add(location);
            InventoryWorkItem workItem = _presenter.WorkItemInventory;
            // Stored as the string "true" or "false", not a bool.
            workItem.State["ClearAll"] = clearAll ? "true" : "false";
            DialogResult = DialogResult.OK;
            _presenter.OnCloseView();
            // Locations is assigned last, so the ClearAll state is already set when the list
            // changes.
            workItem.Locations = locations;
        }
    }
}
