using System;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    [SmartPart]
    public partial class EditProduct : bribeLioViewBase
    {
        #region Private Variables

        private IDesignService designService;

        #endregion

        #region Public Properties

        /// <summary>
        /// bribeLio DesignService Property
        /// </summary>
        [ServiceDependency]
        public IDesignService DesignService
        {
            get { return designService; }
            set { designService = value; }
        }

        /// <summary>
        /// Util function to get a handle to the design work item
        /// </summary>
        public DesignWorkItem DesignWorkItem
        {
            // This is looked up by key on every access rather than cached.
            get { return bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem"); }
        }

        #endregion

        #region Constructor & Destructor
        /// <summary>
        ///  Constructor
        /// </summary>
        public EditProduct()
        {
            InitializeComponent();
        }

        #endregion

        #region UI Event Handlers
        /// <summary>
        /// EditProduct_Load event handler
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void EditProduct_Load(object sender, System.EventArgs e)
        {
            // reset selected product
            this.DesignWorkItem.SelectedProdDesc = string.Empty;

            // set current product
            lblCurrentProduct.Text = this.DesignWorkItem.GetSelectedProducts()[0].ProductName;

            // The box is read-only, so it only changes through the editor button, which copies
            // SelectedProdDesc after the available-products dialog.
            txtProduct.Text = string.Empty;
            txtProduct.Select();
        }

        /// <summary>
        /// Method to trigger the available product tree dialog
        /// </summary>
        /// <param name="sender">The event sender</param>
        /// <param name="e">The event arguments</param>
        private void txtProduct_EditorButtonClick(object sender, Infragistics.Win.UltraWinEditors.EditorButtonEventArgs e)
        {
            // show available products dialog
            this.DesignWorkItem.ShowDialog("AvailableProductsView", "ShowAvailableGrid");

            // set text box as selected product
            txtProduct.Text = this.DesignWorkItem.SelectedProdDesc;
        }

        /// <summary>
        /// Available products button click event handler
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAvailableProducts_Click(object sender, System.EventArgs e)
        {
            // get consider list lock
            if (this.DesignWorkItem.GetConsiderListLock())
            {
                // show availble products dialog, specifying considerlist view
                this.DesignWorkItem.ShowDialog("AvailableProductsView", "ShowConsiderList");
                // ensure consider list lock release
                this.DesignWorkItem.ReleaseConsiderListLock();
            }
        }
        /// <summary>
        /// OK button click event handler
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnOK_Click(object sender, System.EventArgs e)
        {
            //Update product
            if (!string.IsNullOrEmpty(this.DesignWorkItem.SelectedProdDesc) )
            {
                // ProductID is converted to int here. A value Convert.ToInt32 cannot convert
                // throws before the product is updated.
                this.DesignWorkItem.UpdateProduct(Convert.ToInt32(this.DesignWorkItem.ProductID),
                        this.DesignWorkItem.SelectedProdDesc);
                // This must be set before Close, because the FormClosing handler copies
                // CurrentProductDesc back into SelectedProdDesc. Otherwise the old product would
                // be restored.
                DesignWorkItem.CurrentProductDesc = this.DesignWorkItem.SelectedProdDesc;
            }
            else
            {    
                // Nothing was picked, so the selection falls back to the current product. The
                // closing handler repeats this.
                this.DesignWorkItem.SelectedProdDesc = this.DesignWorkItem.CurrentProductDesc;                
            }

            this.Close();
        }

        private void EditProduct_FormClosing(object sender, FormClosingEventArgs e)
        {
            // This runs on every close, including OK, Cancel and Esc. A product picked in the
            // available-products dialog but not confirmed with OK therefore does not carry over as
            // SelectedProdDesc.
            this.DesignWorkItem.SelectedProdDesc = this.DesignWorkItem.CurrentProductDesc;
        }


        #endregion
    }
}
