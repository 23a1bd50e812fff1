/*
 * Edits one inventory entry for the presenter's current product. The user picks a location and
 * enters a length, an in-stock count and an allocated count, and the read-only Available box is
 * kept at in-stock minus allocated whenever either count changes. The presenter is injected
 * through the Presenter setter, which also links this control back as its view. Load then resets
 * the boxes, empties the location list and calls OnViewReady. Pressing OK, or Enter in the length,
 * in-stock or allocated box, runs validations. Only when every check passes is an InventoryProduct
 * built from the fields, passed to the presenter's AddProduct, and CloseForm raised.
 */
using System;

using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface;

using MimeRia.Infrastructure.Library;


using MimeRia.Infrastructure.Interface.Constants;

using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.Inventory.Views.User_Controls;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;


namespace MimeRia.Modules.Inventory.Views.User_Control
{
    [SmartPart]
    public partial class EditInventory : UserControl, IEditInventory
    {
        #region members
        /// <summary>
        /// Set only by the Presenter setter. Load and every validation path dereference it, so
        /// injection must happen before the control loads.
        /// </summary>
        private EditInventoryPresenter _presenter;
        /// <summary>
        /// Holds the last added location that equals "Infeed".
        /// </summary>
        private string defaulLocation;
        /// <summary>
        /// Raised directly after a product has been added, so a handler must be attached before OK
        /// or Enter can complete.
        /// </summary>
        public event EventHandler CloseForm;
        #endregion

        #region constructor

        /// <summary>
        /// Default constructor
        /// </summary>
        public EditInventory()
        {
            InitializeComponent();
        }
        #endregion

        ///<summary>
        ///Exposing the presenter to the public
        ///</summary>
        [CreateNew]
        public EditInventoryPresenter Presenter
        {
            set
            {
                _presenter = value;
                // Gives the presenter its IEditInventory view at injection time, before Load calls
                // OnViewReady.
                _presenter.View = this;
            }
        }

        private void EditInventory_Load(object sender, System.EventArgs e)
        {
            
            ResetProperties();
            // The combo is emptied before OnViewReady, so any locations added from then on through
            // AddLocationsToList start from an empty list.
            cbLocation1.Items.Clear();
            _presenter.OnViewReady();
           
        }

        #region OKButtonClickAction
        /// <summary>
        /// This method adds the new product.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // validations stops at the first failing field and moves focus there, so on failure
            // nothing is added and the form stays open.
            if (validations())
            {
                addProduct();//adding the product to the collection

                CloseForm(this, EventArgs.Empty);//close the editinventory form
            }

        }
        #endregion

        #region AddProduct
        /// <summary>
        /// This method adds the new product to the temporary collection
        /// </summary>
        private void addProduct()
        {
            InventoryProduct inventoryProduct = new InventoryProduct();

            inventoryProduct.ProductID = _presenter.CurrentProduct();
            inventoryProduct.Location = cbLocation1.Value.ToString();
            inventoryProduct.InStock = Convert.ToInt32(txtInStock.Value);
            inventoryProduct.Allocated = Convert.ToInt32(txtAllocated.Value);
            // Uses the same work-item converter as validations, so the stored decimal is the value
            // that was checked.
            inventoryProduct.DecimalLength = _presenter.WorkItemInventory.ConvertStringToDecimal(txtLength.Text);

            _presenter.AddProduct(inventoryProduct);

        }
        #endregion

        #region StockAllocationValidations

        /// <summary>
        /// This method is general validation for events when OK is clicked 
        /// </summary>
        private bool validations()
        {
            decimal length = _presenter.WorkItemInventory.ConvertStringToDecimal(txtLength.Text);

            // Order matters here: non-positive lengths are reset to 0' 0", lengths the presenter
            // rejects are blanked, and only then is the upper bound applied. A length of exactly
            // 1000000 still passes the > test.
            if (!LenthZeroCheck(length))
            {
                txtLength.Focus();
                return false;
            }
            if (validateLength(length))
            {
                txtLength.Value = string.Empty;
                txtLength.Focus();
                return false;
            }

            if (length > 1000000)
            {
                _presenter.ShowInvalidLengthMessage();
                txtLength.Value ="0' 0\"";
                txtLength.Focus();
                return false;
            }
            // A non-integer count is reset to 0 and Available is recomputed, so that box never
            // shows a difference based on rejected text.
            if (!_presenter.ValidationService.Validate(txtInStock,ValidationType.Integer, "In Stock"))
            {
                txtInStock.Value = 0.ToString();
                txtInStock.Focus();
                setAvailable();
                return false;
            }
            if (!_presenter.ValidationService.Validate(txtAllocated, ValidationType.Integer, "Allocated"))
            {
                txtAllocated.Value = 0.ToString();
                txtAllocated.Focus();
                setAvailable();
                return false;
            }



            return true;
        }
        /// <summary>
        /// This method validates the length for zero and displays the invalid length message
        /// </summary>
        private bool LenthZeroCheck(decimal length)
        {
            // Zero and negative lengths fail alike. The message is shown before the text is put
            // back to its default.
            if (length <= 0)
            {
                lengthMessage();
                txtLength.Value ="0' 0\"";
                return false;
            }
            return true;
        }
        /// <summary>
        /// This method call Validate Lenght for Length
        /// </summary>
        protected bool validateLength(decimal length)
        {
            // A true result from the presenter means the length is rejected, and validations then
            // empties the box.
            return _presenter.ValidateLength(length);
        }

        /// <summary>
        /// This method fires the invalid length message
        /// </summary>
        protected void lengthMessage()
        {
            _presenter.ShowInvalidLengthMessage();
        }

        #endregion

        private void txtInStock_ValueChanged(object sender, EventArgs e)
        {
            // Blank or non-integer text is ignored, so partial typing does not trigger a reset. A
            // valid integer that fails the PositiveInteger check is replaced by 0, and Available
            // is recomputed in either case.
            if (txtInStock.Text.ToString().Trim().Length > 0
                && _presenter.ValidationService.Validate(txtInStock,ValidationType.Integer, "In Stock"))
            {
                if (!string.IsNullOrEmpty(txtInStock.Text)
                    && !_presenter.ValidationService.Validate(txtInStock, ValidationType.PositiveInteger, "In Stock"))
                {
                    txtInStock.Value = 0.ToString();
                }
                setAvailable();
            }
        }

        private void txtLength_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter in this box runs the same validate, add and close sequence as the OK button.
            if (e.KeyCode == Keys.Return)
            {
                if (validations())
                {
                    addProduct();
                    CloseForm(this, EventArgs.Empty);
                }
            }
        }

        private void txtAllocated_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                if (validations())
                {
                    addProduct();
                    CloseForm(this, EventArgs.Empty);
                }
            }
        }

        private void txtInStock_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                if (validations())
                {
                    addProduct();
                    CloseForm(this, EventArgs.Empty);
                }

            }
        }

        private void txtAllocated_ValueChanged(object sender, EventArgs e)
        {
            // Uses the same checks as In Stock, except that a non-positive value is replaced by 0
            // and the method returns without recomputing Available.
            if (txtAllocated.Text.ToString().Trim().Length>0
                 && _presenter.ValidationService.Validate(txtAllocated, ValidationType.Integer, "Allocated"))
            {
                if (!string.IsNullOrEmpty(txtAllocated.Text)
                         && !_presenter.ValidationService.Validate(txtAllocated, ValidationType.PositiveInteger, "Allocated"))
                {
                    txtAllocated.Value = 0;
                    return;
                }
                setAvailable();
            }
        }

        protected void setAvailable()
        {
            // Blank boxes are first written back as 0, so both Convert.ToInt32 calls receive
            // digits.
            if (string.IsNullOrEmpty(txtInStock.Text) || txtInStock.Text.Trim().Length < 1)
            {
                txtInStock.Value = 0.ToString();
            }
            if (string.IsNullOrEmpty(txtAllocated.Text)|| txtAllocated.Text.Trim().Length<1)
            {
                txtAllocated.Value = 0.ToString();
            }
            int Instok = Convert.ToInt32(txtInStock.Text.ToString().Trim());
            int Allo = Convert.ToInt32(txtAllocated.Text.ToString().Trim());
            // Nothing clamps the result: In Stock 10 and Allocated 3 give 7, while 2 and 5 give
            // -3.
            txtAvailable.Value = Instok - Allo;
        }
        #region Add Locations
        /// <summary>
        /// This method adds location to the location list
        /// </summary>
        /// <param name="location">location to add</param>
        public void AddLocationsToList(string location)
        {

            Infragistics.Win.ValueListItem valueListItemColor = cbLocation1.Items.Add(location);

            // The match is exact and case-sensitive. If several "Infeed" items are added, the last
            // one ends up selected.
            if (location.Equals("Infeed"))
            {
                (cbLocation1).SelectedItem = valueListItemColor;
                defaulLocation = location;
            }
        }
        #endregion

        #region Reset Properties
        /// <summary>
        /// This method resets the properties
        /// </summary>
        private void ResetProperties()
        {
            // Puts every box back to its zero default and moves focus to Length, the first input
            // below Location.
            txtInStock.Text = 0.ToString();
            txtLength.Text = "0' 0\"";
            txtAvailable.Text = 0.ToString();
            txtAllocated.Text = 0.ToString();
            txtLength.Focus();
        }
        #endregion
    }
}
