/*
 * Shows the current locks in a grid and lets the user refresh the list, delete the selected locks
 * or close the window. The Refresh and Delete clicks are raised as the RefreshData and DeleteData
 * events, which the Presenter setter subscribes to the presenter's handlers. BindDataSource
 * receives the table to show, and OnLoad tells the presenter that the view is ready, so the
 * presenter must be set before the form loads.
 */
using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.LockManager.Services;

namespace MimeRia.Modules.LockManager
{
    /// <summary>Lists the current locks; the selected ones are deleted through the presenter.</summary>
    [SmartPart]
    public partial class LockManagerView : bribeLioViewBase, ILockManagerView
    {
        private LockManagerViewPresenter _presenter;

        public event EventHandler RefreshData;
        public event EventHandler<LockIDEventArgs> DeleteData;

        public LockManagerView()
        {
            InitializeComponent();
        }

        [CreateNew]
        public LockManagerViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
                RefreshData += _presenter.RefreshData;
                DeleteData += _presenter.DeleteData;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            _presenter.OnViewReady();
        }

        /// <summary>The service refills the same table, so the grid is bound to it once.</summary>
        public void BindDataSource(DataTable dt)
        {
            // Rebinding the same table returns early, so the column setup below runs only when a
            // different table arrives.
            if (grdLocks.DataSource == dt)
                return;
            grdLocks.DataSource = dt;
            ColumnsCollection columns = grdLocks.DisplayLayout.Bands[0].Columns;
            // LockID is hidden from the user, but btnDelete_Click still reads it from each
            // selected row.
            columns["LockID"].Hidden = true;
            columns["TableName"].Header.Caption = "Resource";
            columns["ParameterKey"].Header.Caption = "Item ID";
            columns["UserName"].Header.Caption = "User";
            columns["SessionID"].Header.Caption = "Session ID";
            columns["ComputerName"].Header.Caption = "Host";
            columns["Time"].Header.Caption = "Lock Time";
            columns["IsInBatch"].Header.Caption = "In Batch";
        }

        private void btnRefresh_Click(object sender, EventArgs e)
        {
            // The check covers clicks before the Presenter setter has subscribed a handler.
            if (RefreshData != null)
                RefreshData(this, EventArgs.Empty);
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            // IDs are collected in selection order; two selected rows give a two-item list, and no
            // selection still sends an empty list.
            ArrayList lockIDs = new ArrayList();
            foreach (UltraGridRow row in grdLocks.Selected.Rows)
                lockIDs.Add(row.Cells["LockID"].Value);
            if (DeleteData != null)
                DeleteData(this, new LockIDEventArgs(lockIDs));
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            // Close goes through the presenter; the designer also sets this button as
            // CancelButton, so Esc triggers it too.
            _presenter.OnCloseView();
        }
    }
}
