/*
 * Dialog that lets the user either set one new quantity or add a signed amount to the quantities
 * of the products selected in the design work item. On load it shows the current quantity from
 * DesignWorkItem and enables only the text box that belongs to the checked option. OK validates
 * the text through the shared validation service and an integer parse. For the +/- option it also
 * checks every selected product's resulting quantity. It then calls UpdateQuantity, with true for
 * an absolute value or false for a delta, and closes; rejected input clears and refocuses its box.
 */
using System;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;

using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure.Interface.BusinessEntities;

using MimeRia.Infrastructure.Library.UI;

using DisplayOption = MimeRia.Infrastructure.Interface.Constants.DisplayOption;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    /// <summary>
    /// Class for injection this view in Layout. Inherits from MimeRia.Infrastructure.Library.UI.bribeLioViewBase class.
    /// </summary>
    [SmartPart]
    public partial class EditQuantity : bribeLioViewBase
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public EditQuantity()
        {
            InitializeComponent();
        }

        public DesignWorkItem DesignWorkItem
        {
            get
            {
                // The work item is looked up by the key "DesignWorkItem" in the child collection
                // on every access, so this throws or returns null if that child was never added.
                return this.bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem");
            }
        }

        /// <summary>
        /// Handels the event of Form Load
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        /**************************************************************/
        private void EditQuantity_Load(object sender, EventArgs e)
        {
            // Place the cursor on Add new quantity radio button
            this.rdoQuantity.CheckedIndex = 0;

            // Selecting the first option before clearAll and setActiveControl means
            // setActiveControl always finds a checked item when it reads CheckedItem.
            this.rdoQuantity.Select();

            // Show Current Qty selected from Grid
            this.lblCurrentQuantity.Text = this.DesignWorkItem.GetCurrentSelectedQty();

            // clearAll must run before setActiveControl: it disables both boxes, so only the box
            // for the checked option ends up enabled.
            clearAll();

            setActiveControl();
        }

        /// <summary>
        /// Handels the event of button OK click
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        /**************************************************************/
        private void BtnOK_Click(object sender, EventArgs e)
        {

            int tempQuantity = 0;

            // The option is identified by its display text, including the leading space, so it
            // must match the text set on the first item in InitializeComponent.
            if (this.rdoQuantity.CheckedItem.DisplayText == " New Quantity")
            {
                // The first Validate call only accepts values of 1 or more for a new quantity, so
                // "0" or "-2" is rejected with a message before parsing.
                if (Validate(this.txtNewQuantity.Text, Constants.EditTypes.New) == true)
                {
                    if (int.TryParse(this.txtNewQuantity.Text, out tempQuantity) == true)
                    {
                        // true marks the value as an absolute quantity rather than a delta.
                        DesignWorkItem.UpdateQuantity(tempQuantity, true);

                        this.Close();
                    }

                    // In case of invalid quantity
                    this.txtNewQuantity.Clear();
                    this.txtNewQuantity.Focus();
                }
                else
                {
                    // In case of invalid quantity
                    this.txtNewQuantity.Clear();
                    this.txtNewQuantity.Focus();
                }
            }
            else
            {
                if (Validate(this.txtManipulateQty.Text, Constants.EditTypes.Manipulate) == true)
                {
                    if (int.TryParse(this.txtManipulateQty.Text, out tempQuantity) == true)
                    {
                        // A delta that passes the first check can still be refused here. For a
                        // product holding 3, "-3" gives 0 and is rejected, while "-2" gives 1 and
                        // passes.
                        if (Validate(Constants.EditTypes.Manipulate, this.txtManipulateQty.Text, "+/-Quantity") == true)
                        {
                            // false tells UpdateQuantity to treat the value as an amount added to
                            // each product's quantity.
                            DesignWorkItem.UpdateQuantity(tempQuantity, false);
                            this.Close();
                        }
                    }

                    // In case invalid quantity
                    this.txtManipulateQty.Clear();
                    this.txtManipulateQty.Focus();
                }
                else
                {
                    // In case invalid quantity
                    this.txtManipulateQty.Clear();
                    this.txtManipulateQty.Focus();
                }
            }

        }

        /// <summary>
        /// Switches between entering a new quantity and a +/- quantity
        /// </summary>
        /// <param name="sender">sender</param>
        /// <param name="e">e</param>
        /**************************************************************/
        private void rdoQuantity_TextChanged(object sender, EventArgs e)
        {
            // Runs when the checked option changes: both boxes are emptied and disabled, and then
            // only the box for the newly checked option is enabled.
            clearAll();

            // Enable the text box of the selected option
            setActiveControl();
        }

        /// <summary>
        ///  Method used to place the cuser on proper Control depanding onradio button
        /// </summary>
        /**************************************************************/
        private void setActiveControl()
        {
            // DataValue is compared by string with the enum member's name, so the items'
            // DataValues "New" and "Manipulate" must match the EditTypes names exactly.
            if (this.rdoQuantity.CheckedItem.DataValue.ToString() ==
                Constants.EditTypes.New.ToString() == true)
            {
                txtNewQuantity.Enabled = true;
            }

            if (this.rdoQuantity.CheckedItem.DataValue.ToString() ==
                Constants.EditTypes.Manipulate.ToString() == true)
            {
                txtManipulateQty.Enabled = true;
            }
        }

        /// <summary>
        /// Clear all the Txtes to empty string.
        /// </summary>
        /**************************************************************/
        private void clearAll()
        {
            this.txtNewQuantity.Clear();
            this.txtNewQuantity.Enabled = false;

            this.txtManipulateQty.Clear();
            this.txtManipulateQty.Enabled = false;

        }

        /// <summary>
        /// Validate the entered Qty and other Qty related conditions.
        /// </summary>
        /// <param name="Quantity">Quantity</param>
        /// <param name="QuantityType">Quantity Type</param>
        /// <returns>
        /// Return bool value.
        /// </returns>
        /**************************************************************/
        private bool Validate(string Quantity, Constants.EditTypes QuantityType)
        {
            string msgOb = string.Empty;
            string controlName = string.Empty;
            int tempQty = 0;

            // controlName feeds both the validation service and the message, and msgOb picks the
            // message id shown for this mode.
            switch (QuantityType)
            {
                case Constants.EditTypes.New:
                    controlName = "New Quantity";
                    msgOb = "ValidPrdQtyNew";
                    break;

                case Constants.EditTypes.Manipulate:
                    controlName = "+- Quantity";
                    msgOb = "ValidPrdQtys";
                    break;
            }

            // Text rejected by the validation rule "VD_00111" falls straight through to return
            // false; no message is raised here.
            if (this.bribeLioWorkItem.ValidationService.Validate(Quantity,
              "VD_00111", controlName) == true)
            {
                if (int.TryParse(Quantity, out tempQty) == true)
                {
                    // Only the New mode enforces a minimum of 1. A Manipulate value such as "-5"
                    // passes here and is bounded per product by the second Validate.
                    if (Convert.ToInt32(Quantity) < 1 && Constants.EditTypes.Manipulate != QuantityType)
                    {
                        this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(msgOb,
                            controlName, DisplayOption.OK, "Invalid Input");

                        return false;
                    }
                    else
                    {
                        return true;
                    }
                }
                else
                {
                    this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(msgOb,
                           controlName, DisplayOption.OK, "Invalid Input");
                }
            }

            // Reached when the validation service rejects the text, or after the parse-failure
            // message.
            return false;
        }

        /// <summary>
        /// An overload with the enum first, used as a second stage: it checks each product returned
        /// by GetSelectedProducts and stops at the first one that would drop below 1.
        /// </summary>
        private bool Validate(Constants.EditTypes qtyTypes, string newQty, string controlName)
        {
            foreach (Product product in this.DesignWorkItem.GetSelectedProducts())
            {
                switch (qtyTypes)
                {

                    case Constants.EditTypes.Manipulate:
                        // The sum is computed in int. newQty was already parsed by the caller, so
                        // Convert.ToInt32 does not throw here.
                        if (product.ProductQuantity + Convert.ToInt32(newQty) < 1)
                        {
                            this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(
                                "Msg_InValidQuantity", controlName, DisplayOption.OK,
                                "Invalid Input");

                            return false;
                        }
                        break;
                    // New quantities need no per-product check, because the first Validate already
                    // required a value of at least 1.
                    case Constants.EditTypes.New:
                        break;
                    default:
                        break;
                }
            }

            // Also returned when no products are selected, since the loop then never runs.
            return true;
        }
    }
}
