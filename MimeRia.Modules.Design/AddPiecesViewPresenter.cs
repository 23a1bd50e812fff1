/*
 * Presenter for the add-pieces view: it checks rows from a grid's DataTable, turns each row into a
 * Product and adds it to the material list held by the DesignWorkItem. The validators rewrite each
 * accepted Length cell in place as lineal feet, and AddMaterialListItems later reads that
 * rewritten text, so validation has to run before adding. GetLock and ReleaseLock pass the
 * consider-list lock calls straight through to the same work item. Services come in through
 * properties marked ServiceDependency.
 */
using System;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Data;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

namespace MimeRia.Modules.Design
{
    public class AddPiecesViewPresenter : bribeLioPresenterBase<IAddPiecesView>
    {
       /// <summary>
       /// Backing fields for the DesignService and MessageBoxService properties, which are set
       /// through ServiceDependency injection.
       /// </summary>
       IDesignService designService;
       IiLevelMessageBoxService messageBoxService;

       /// <summary>
        /// Method to close the View.
        /// </summary>
        public void OnCloseView()
        {
            CloseView();
        }

        #region Services

        /// <summary>
        /// Dependant Service to Design Service
        /// </summary> 
        [ServiceDependency]
        public IDesignService DesignService
        {
            get { return designService; }
            set { designService = value; }
        }

        /// <summary>
        /// Dependant Service to Message Box
        /// </summary> 
        [ServiceDependency]
        public IiLevelMessageBoxService MessageBoxService
        {
            get { return messageBoxService; }
            set { messageBoxService = value; }
        }

        #endregion



        #region Helper Methods

        public DesignWorkItem DesignWorkItem
        {
            // The work item is looked up by the key "DesignWorkItem" on every access rather than
            // being kept, so each call goes back to the parent work item's collection.
            get { return bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem"); }
        }

        /// <summary>
        /// Returns whatever the work item reports for the consider-list lock request; ReleaseLock
        /// below hands the release back to the same work item.
        /// </summary>
        public bool GetLock()
       {
           return DesignWorkItem.GetConsiderListLock();
       }

        public void ReleaseLock()
        {
            DesignWorkItem.ReleaseConsiderListLock();
        }

       /// <summary>
       /// Each row becomes one Product marked for insert. An empty table returns false because
       /// success is only set inside the loop. Convert.ToInt32 throws on a non-numeric Quantity, so
       /// rows are expected to be validated first.
       /// </summary>
       public bool AddMaterialListItems(DataTable table)
       {
           bool success = false;
           foreach (DataRow row in table.Rows) 
           {
                   Product newProd = new Product();
                   newProd.ProductID = row["ProductID"].ToString();
                   newProd.ProductQuantity = Convert.ToInt32(row["Quantity"]);
                   // The DB-formatted length has to be set before the label and DecimalLength
                   // lines, because both are derived from LengthDescription rather than from the
                   // raw cell.
                   newProd.LengthDescription = DesignWorkItem.FormatLengthForDB(row["Length"].ToString());
                   newProd.PlotLabel = CheckForAutoLabel(row["Label"].ToString(), newProd.LengthDescription); 
                   newProd.ProductName = row["Product"].ToString();
                   newProd.IsCuttable = true;
                   newProd.EntityAction = EntityAction.Insert;
                   newProd.DecimalLength = DesignWorkItem.ConvertStringToDecimal(newProd.LengthDescription);
                   DesignWorkItem.AddMaterialListItem(newProd);
                   success = true;
           }
           return success;
       }      


        /// <summary>
        /// Checks run in this order for each row: ProductID, empty Quantity, Quantity below 1,
        /// empty Length, then the length range. The first failure shows one dialog and returns
        /// false. Rows checked before it have already had their Length rewritten.
        /// </summary>
        public bool ValidateEmptyString(DataTable table)
        {
            foreach (DataRow row in table.Rows)
            {
                if (string.IsNullOrEmpty(row["ProductID"].ToString()))
                {
                    MessageBoxService.ShowDialogForMessageId("NameEmpty", "Product", DisplayOption.OK, "Invalid Input");
                    return false;
                }

                if (string.IsNullOrEmpty(row["Quantity"].ToString()))
                {
                    MessageBoxService.ShowDialogForMessageId("NameEmpty", "Quantity", DisplayOption.OK, "Invalid Input");
                    return false;
                }

                // A Quantity that is present but not an integer makes Convert.ToInt32 throw
                // instead of showing a dialog.
                if (Convert.ToInt32(row["Quantity"]) <1)
                {
                    MessageBoxService.ShowDialogForMessageId("ValidPrdQty", "Quantity", DisplayOption.OK, "Invalid Input");
                    return false;
                }

                if (string.IsNullOrEmpty(row["Length"].ToString()))
                {
                    MessageBoxService.ShowDialogForMessageId("NameEmpty", "Length", DisplayOption.OK, "Invalid Input");
                    return false;
                }
                // The accepted range is above 0 and at most 1,000,000. For example, 1000000
                // passes, 1000000.5 fails the upper check, and 0 or a negative value falls to the
                // else branch. Both failures use the same ValidLength message.
                decimal length = DesignWorkItem.ConvertStringToDecimal(row["Length"].ToString());
                if (length > 0)
                {
                    if (length > 1000000)
                    {
                        MessageBoxService.ShowDialogForMessageId("ValidLength", DisplayOption.OK, "Invalid Length");
                        return false;
                    }

                    // The cell now holds the lineal-feet text instead of the user's entry, and
                    // that text is what AddMaterialListItems formats for the DB.
                    row["Length"] = StringDimenConvert.GetInstance().GetLinealFeet(Convert.ToDouble(length));
                }
                else
                {
                    MessageBoxService.ShowDialogForMessageId("ValidLength", DisplayOption.OK, "Invalid Length");
                    return false;
                }
            }

            return true;
        }


        /// <summary>
        /// An empty cell always reports the Length field, whatever ValidationFor says. When the
        /// pattern fails, a dialog appears only for "Length" or "Quantity". Any other ValidationFor
        /// value returns false without a message.
        /// </summary>
        public bool ValidatateRegEx(string regEx, string cellvalue, string ValidationFor)
        {
            if (string.IsNullOrEmpty(cellvalue))
            {
                MessageBoxService.ShowDialogForMessageId("NameEmpty", "Length", DisplayOption.OK, "Invalid Input");
                return false;
            }
            bool validate = bribeLioUtility.ValidateRegEx(regEx, cellvalue);
            if (!validate)
            {
                if (ValidationFor == "Length")
                {
                    MessageBoxService.ShowDialogForMessageId("ValidLength", ValidationFor, DisplayOption.OK, "Invalid Input");
                }
                else if (ValidationFor == "Quantity")
                {
                    MessageBoxService.ShowDialogForMessageId("ValidPrdQty", ValidationFor, DisplayOption.OK, "Invalid Input");
                }
                return false;
            }
            return true;
        }

        /// <summary>
        /// Runs the same length checks and in-place lineal-feet rewrite as ValidateEmptyString,
        /// without the product and quantity checks.
        /// </summary>
        public bool ValidateGridLength(DataTable table)
        {
            foreach (DataRow row in table.Rows)
            {                

                if (string.IsNullOrEmpty(row["Length"].ToString()))
                {
                    MessageBoxService.ShowDialogForMessageId("NameEmpty", "Length", DisplayOption.OK, "Invalid Input");
                    return false;
                }
                decimal length = DesignWorkItem.ConvertStringToDecimal(row["Length"].ToString());
                if (length > 0)
                {
                    if (length > 1000000)
                    {
                        MessageBoxService.ShowDialogForMessageId("ValidLength", DisplayOption.OK, "Invalid Length");
                        return false;
                    }

                    row["Length"] = StringDimenConvert.GetInstance().GetLinealFeet(Convert.ToDouble(length));
                }
                else
                {
                    MessageBoxService.ShowDialogForMessageId("ValidLength", DisplayOption.OK, "Invalid Length");
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Only a label exactly equal to AUTO_GEN_PLOT is replaced, with a unique label built from
        /// the length after trimming leading spaces. Any other label is returned unchanged.
        /// </summary>
        private string CheckForAutoLabel(string plotLabel, string lengthDescription)
        {
            if(plotLabel.Equals(DesignWorkItem.AUTO_GEN_PLOT))
            {
                return DesignWorkItem.GetUniquePlotLabel(plotLabel, lengthDescription.TrimStart(' '));
            }

            return plotLabel;
        }

        #endregion
    }
}
