/*
 * A dialog that lists products from the design service in one grid and works in two modes, chosen
 * by whichever Show method runs before it is shown. In pick mode the grid is read-only, and OK or
 * a double-click copies the active row's product ID and name onto the DesignWorkItem. In
 * consider-list mode only the tick column can be edited, and OK passes the IDs of the ticked rows
 * to SaveConsiderList. Both modes fill the grid through Bind, and both close the form once OK has
 * done its work.
 */
using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.Design.Interface.Services;

namespace MimeRia.Modules.Design.Views.AddPiecesView
{
    /// <summary>
    /// Lists products in one of two ways: ShowAvailableGrid offers the consider list to pick one
    /// product from (ProductID and SelectedProdDesc on DesignWorkItem); ShowConsiderList offers all
    /// products and saves the ticked ones as the consider list.
    /// </summary>
    [SmartPart]
    public class AvailableProductsView : bribeLioViewBase
    {
        private UltraGrid grdProducts = new UltraGrid();
        private UltraButton btnOK = new UltraButton(), btnCancel = new UltraButton();
        /// <summary>
        /// Holds the table built by the last Show call. btnOK_Click reads it back, so a Show method
        /// must run before OK is pressed.
        /// </summary>
        private DataTable products;
        /// <summary>
        /// Decides three things: which columns Bind makes editable, whether a double-click commits,
        /// and which branch OK takes.
        /// </summary>
        private bool considerList;

        [ServiceDependency]
        public IDesignService DesignService { get; set; }

        public DesignWorkItem DesignWorkItem
        {
            get { return bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem"); }
        }

        public AvailableProductsView()
        {
            Text = "Available Products";
            Size = new System.Drawing.Size(420, 400);
            StartPosition = FormStartPosition.CenterParent;
            grdProducts.Dock = DockStyle.Fill;
            Panel buttons = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            btnOK.Text = "OK"; btnOK.Location = new System.Drawing.Point(240, 6);
            btnCancel.Text = "Cancel"; btnCancel.Location = new System.Drawing.Point(325, 6);
            btnOK.Click += btnOK_Click;
            btnCancel.Click += delegate { Close(); };
            // In consider-list mode a double-click does nothing, so ticks are saved only through
            // OK.
            grdProducts.DoubleClickRow += delegate { if (!considerList) btnOK_Click(this, EventArgs.Empty); };
            buttons.Controls.Add(btnOK);
            buttons.Controls.Add(btnCancel);
            Controls.Add(grdProducts);
            Controls.Add(buttons);
            AcceptButton = btnOK;
            CancelButton = btnCancel;
        }

        public void ShowAvailableGrid()
        {
            considerList = false;
            Text = "Available Products";
            products = DesignService.GetProducts().Tables[0];
            Bind();
        }

        public void ShowConsiderList()
        {
            considerList = true;
            Text = "Product Consider List";
            DataTable all = DesignService.GetAvailableProducts().Tables[0];
            // Clone copies the columns but no rows, so IsSelected can still be retyped to bool
            // before any row is added.
            products = all.Clone();
            products.Columns["IsSelected"].DataType = typeof(bool);
            foreach (DataRow row in all.Rows)
                products.Rows.Add(row["ProductID"], row["ProductName"], row["Series"], row["ProductSKU"], Convert.ToInt32(row["IsSelected"]) != 0);
            Bind();
        }

        private void Bind()
        {
            grdProducts.DataSource = products;
            UltraGridBand band = grdProducts.DisplayLayout.Bands[0];
            // ProductID stays in the table for OK to read, but the user never sees it.
            band.Columns["ProductID"].Hidden = true;
            foreach (UltraGridColumn column in band.Columns)
                column.CellActivation = considerList && column.Key == "IsSelected" ? Activation.AllowEdit : Activation.NoEdit;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // Pushes a pending cell edit, such as a tick box just clicked, into the DataTable
            // before its rows are read.
            grdProducts.UpdateData();
            if (considerList)
            {
                ArrayList ids = new ArrayList();
                foreach (DataRow row in products.Rows)
                    if ((bool)row["IsSelected"]) ids.Add(Convert.ToInt32(row["ProductID"]));
                DesignService.SaveConsiderList(ids);
            }
            else
            {
                // With no active row, OK returns before Close, so the dialog stays open.
                if (grdProducts.ActiveRow == null) return;
                // The grid is bound to a DataTable, so each row's ListObject is a DataRowView.
                DataRowView row = (DataRowView)grdProducts.ActiveRow.ListObject;
                DesignWorkItem.ProductID = Convert.ToInt32(row["ProductID"]);
                DesignWorkItem.SelectedProdDesc = row["ProductName"].ToString();
            }
            Close();
        }
    }
}
