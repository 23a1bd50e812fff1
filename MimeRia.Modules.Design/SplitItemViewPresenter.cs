using System;
using System.Collections.Generic;
using System.Data;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs;
using System.Collections;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.Jobs.Helper;
using JobImporting = MimeRia.Modules.Jobs.Helper.JobImporting;

namespace MimeRia.Modules.Design {

    /// <summary>
    /// This class handles all the UI and interaction logic pertaining to the Splitting of the MLI Selection in the Design Module
    /// </summary>
    public class SplitItemViewPresenter : bribeLioPresenterBase<ISplitItemView> {

        private string originalPlotLabel = "";
        private int originalQuantity;
        private Hashtable splits = new Hashtable();
        private int splitCount;
        private int namingCount;


        /// <summary>
        /// SplitItemViewPresenter View when the view is loaded
        /// </summary>
        public override void OnViewReady() {
            base.OnViewReady();
            // Resetting here restarts the suffix numbering each time the view loads.
            namingCount = 0;
            GetMLIDetails();
        }
        /// <summary>
        /// Method to close the view
        /// </summary>
        public void OnCloseView() {
            splits.Clear();
            this.CloseView();
        }

        /// <summary>
        /// Returns a reference to the current DesignWorkitem
        /// </summary>
        public DesignWorkItem DesignWorkItem {
            get {
                if (WorkItem is DesignWorkItem)
                    return WorkItem as DesignWorkItem;

                // Falls back to the child work item registered under "DesignWorkItem" when the
                // current one is not a DesignWorkItem.
                return WorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem");
            }
        }
        /// <summary>
        /// Returns a string version of the inital plot label value
        /// </summary>
        /// <returns></returns>
        public string OriginalPlotLabel() {
            return originalPlotLabel;
        }
        /// <summary>
        /// Returns an int version of the inital quantity value
        /// </summary>
        /// <returns></returns>
        public int OriginalQuantity() {
            return originalQuantity;
        }
        /// <summary>
        /// Returns an int version of the original value of the number of times to split the selected product
        /// </summary>
        /// <returns></returns>
        public int SplitCount() {
            return splitCount;
        }
        /// <summary>
        /// Returns the contents of the hashtable that contains the split information (for data binding on a grid)
        /// </summary>
        /// <returns></returns>
        public Hashtable Splits() {
            return splits;
        }
        /// <summary>
        /// Returns a data table with the primary product information to be used when populating a grid
        /// </summary>
        /// <returns></returns>
        public DataTable GetProductForGrid() {
            DataTable productDT = new DataTable();
            productDT.Columns.Add("Label");
            productDT.Columns.Add("Qty");
            productDT.Columns.Add( "CopyOperations" );
            // The DataTable rejects string values longer than these lengths.
            productDT.Columns["Label"].MaxLength = 100;
            productDT.Columns["Qty"].MaxLength = 9;

            // Hashtable enumeration order is not insertion order, so grid rows do not follow split
            // order. Row values must match the column order above.
            foreach (SplitMLIData mliData in splits.Values) {
                DataRow dr = productDT.NewRow();
                dr.ItemArray = new Object[3] { mliData.plotLabel, mliData.quantity, mliData.copyOperations };
                productDT.Rows.Add(dr);
            }
            return productDT;
        }
        /// <summary>
        /// Updates the MLI hash table with the values of the selected element from the grid
        /// </summary>
        /// <param name="plotLabel">The original plot label</param>
        /// <param name="newPlotLabel">The new plot label</param>
        /// <param name="quantity">The new quantity</param>
        public void UpdateMLIData(string plotLabel, string newPlotLabel, int quantity, bool copyOperations) {
            // Removing first lets an unchanged label be added back. Add throws ArgumentException
            // if newPlotLabel already belongs to another entry.
            splits.Remove(plotLabel);
            SplitMLIData mliData = new SplitMLIData();
            mliData.plotLabel = newPlotLabel;
            mliData.quantity = quantity;
            mliData.copyOperations = copyOperations;
            splits.Add(newPlotLabel, mliData);
        }
        /// <summary>
        /// Splits the selected MLI row into the chosen number of rows
        /// </summary>
        /// <param name="plotLabel">The plot label.</param>
        /// <param name="SplitCount">The split count.</param>
        public void SplitSelectedMLI(string plotLabel, int SplitCount, bool copyOperations) {
            // plotLabel must be a current key. SplitCount must be at least 1, and
            // VerifySplitQuantities keeps it between 2 and the quantity, so every line gets at
            // least 1.
            SplitMLIData mliData = (SplitMLIData)splits[plotLabel];

            // The remainder goes to the last new lines and never to the original, so the total is
            // kept. For example, 10 split 3 gives 3 (original), 3, 4, and 11 split 3 gives 3, 4,
            // 4.
            int newqty = mliData.quantity / SplitCount;
            int remainder = mliData.quantity % SplitCount;
            mliData.quantity = newqty;
            // Copying stays on only when the entry already had it on and the caller also asks for
            // it.
            mliData.copyOperations = mliData.copyOperations ? copyOperations : false;
            for (int i = 1; i < SplitCount; i++) {
                SplitMLIData newMliData = new SplitMLIData();
                newMliData.plotLabel = GetUniquePlotLabel(plotLabel);
                newMliData.quantity = newqty;
                if (SplitCount - i <= remainder) {
                    newMliData.quantity++;
                }
                newMliData.copyOperations = mliData.copyOperations ? copyOperations : false;
                splits.Add(newMliData.plotLabel, newMliData);
            }
        }

        /// <summary>
        /// Verifies the split quantities.
        /// </summary>
        /// <param name="quantity">The quantity.</param>
        /// <param name="SplitCount">The split count.</param>
        /// <returns></returns>
        public bool VerifySplitQuantities(int quantity, int SplitCount) {
            // There must be at least two lines and no more lines than units, so each line gets a
            // quantity of at least 1.
            if (SplitCount < 2) {
                DesignWorkItem.MessageBoxService.ShowDialogForMessageId("SplitQtyError", DisplayOption.OK, "Error Splitting Item");
                return false;
            }
            if (SplitCount > quantity) {
                DesignWorkItem.MessageBoxService.ShowDialogForMessageId("SplitItemQtyError", DisplayOption.OK, "Error Splitting Item");
                return false;
            }
            return true;
        }

		public bool VerifySplitValue(string splitValue)
		{
			int x = -1;
			// Only checks that the text parses as an integer; the range is left to
			// VerifySplitQuantities.
			if (!int.TryParse(splitValue, out x)) {
				DesignWorkItem.MessageBoxService.ShowDialogForMessageId( "SplitQtyError", DisplayOption.OK, "Error Splitting Item" );
				return false;
			}

			return true;
		}

        /// <summary>
        /// Verifies the new total equal the original quantity.
        /// </summary>
        /// <param name="newQuantity">The new quantity.</param>
        /// <returns></returns>
        public bool VerifyNewQtyMatchesOldQty(int newQuantity) {
            // A mismatch is still accepted if the user confirms with OK; Cancel returns false.
            if (newQuantity != originalQuantity) {

                DialogResult dialogResult = DesignWorkItem.MessageBoxService.ShowDialogForMessageId("SplitQtyMismatch", DisplayOption.OKCancel, "Quantity Mismatch");
                if (DialogResult.OK == dialogResult) {
                    return true;
                }
                return false;
            }
            return true;
        }
        /// <summary>
        /// Checks to see if plot label contains illegal characters or if it only contains whitespace.
        /// Also displays error message if plot label is already in use, either in current list or
        /// in entire product structure.
        /// </summary>
        /// <param name="plotLabel"></param>
        /// <returns></returns>
        public bool ValidatePlotLabel(string plotLabel) {
            // Checked in order: label text, labels already in the product structure, then labels
            // in this split list. Only the first failure is shown.
            if (!DesignWorkItem.ValidateLabelText(plotLabel)) {
                SendInvalidEntryMsg("SplitBadPlot");
                return false;
            }
            if (DesignWorkItem.IsPlotLabelExists(plotLabel)) {
                SendInvalidEntryMsg("SplitDuplicatePlot");
                return false;
            }
            if (splits.Contains(plotLabel)) {
                SendInvalidEntryMsg("SplitDuplicatePlotInSplit");
                return false;
            }
            return true;
        }
        /// <summary>
        /// Checks to see if quantity can be parsed into an integer and isn't less than 0
        /// </summary>
        /// <param name="quantity"></param>
        /// <returns></returns>
        public bool ValidateQuantity(string quantity) {
            int quantityInteger = 0;
            if (!int.TryParse(quantity, out quantityInteger)) {
                SendInvalidEntryMsg("SplitBadQty");
                return false;
            }
            // Zero passes; only negative or unparsable values are rejected.
            if (quantityInteger < 0) {
                SendInvalidEntryMsg("SplitBadQty");
                return false;
            }
            return true;
        }
        /// <summary>
        /// Updates the MLI list with the removed MLIs and any new MLIs created from the split
        /// </summary>
        public void UpdateMLIList() {
            // Stays true when the original label was renamed away in the list. In that case the
            // original line is deleted, after the loop, because every clone takes
            // originalPlotLabel as its source.
            bool original = true;
            foreach (SplitMLIData mliData in splits.Values) {
                if (mliData.plotLabel != originalPlotLabel) {
                    DesignWorkItem.CloneMLI(originalPlotLabel, mliData.plotLabel, mliData.quantity, mliData.copyOperations);
                }
                else {
                    DesignWorkItem.UpdateSplitOriginal(mliData.plotLabel, mliData.quantity, mliData.copyOperations);
                    original = false;
                }
            }
            if (original) {
                DesignWorkItem.DeleteMLIByPlotLabel(originalPlotLabel);
            }
        }

        public bool OriginalMLIHasOperations() {
            ProductCollection prodCollection = DesignWorkItem.GetSelectedProducts();

            // Only the first selected product is inspected, so at least one must be selected.
            if (prodCollection[0].CutOperations != null && prodCollection[0].CutOperations.Count > 0) {
                foreach (Cutoperation cutOp in prodCollection[0].CutOperations) {
                    if (cutOp.EntityAction != EntityAction.DELETE) {
                        if (cutOp.CutType == JobImporting.ARCHICAD_CUT_OPERATIONS.leftEndCut.Description ||
                            cutOp.CutType == JobImporting.ARCHICAD_CUT_OPERATIONS.rightEndCut.Description) {
                            // An end cut counts only when neither angle nor bevel is "90" or "0".
                            // Any other cut type counts whenever it is not marked for deletion.
                            if (cutOp.Angle != "90" && cutOp.Angle != "0" && cutOp.Bevel != "90" && cutOp.Bevel != "0") {
                                return true;
                            }
                        }
                        else if (cutOp.CutType != JobImporting.ARCHICAD_CUT_OPERATIONS.rightEndCut.Description &&
                            cutOp.CutType != JobImporting.ARCHICAD_CUT_OPERATIONS.leftEndCut.Description) {
                            return true;
                        }
                    }
                }
            }
            if (prodCollection[0].MarkOperations != null && prodCollection[0].MarkOperations.Count > 0) {
                foreach (Markoperation markOp in prodCollection[0].MarkOperations) {
                    if (markOp.EntityAction != EntityAction.DELETE) {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Get the details of the MLI to be split. The current data in the MLI is initially used
        /// to fill in the quantity from the previous cut
        /// </summary>
        public void GetMLIDetails() {
            ProductCollection prodCollection = DesignWorkItem.GetSelectedProducts();
            SplitMLIData mliData = new SplitMLIData();
            mliData.plotLabel = prodCollection[0].PlotLabel;
            originalPlotLabel = mliData.plotLabel;
            mliData.quantity = prodCollection[0].ProductQuantity;
            originalQuantity = mliData.quantity;
            // Starts true only when the line has operations worth copying. SplitSelectedMLI can
            // turn it off but never on.
            mliData.copyOperations = OriginalMLIHasOperations();
            // Add throws ArgumentException if this label is already a key, so splits must be empty
            // here. OnCloseView clears it.
            splits.Add(prodCollection[0].PlotLabel, mliData);
        }


        private string GetUniquePlotLabel(string oldPlotLabel) {
            string delimiter = DesignWorkItem.ConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.ItemSplitDelimiter.Name).NewValue;
            string newPlotLabel = "";
            do {
                // namingCount persists between calls until the view reloads, so successive new
                // labels keep counting up instead of reusing numbers.
                namingCount++;
                // Split breaks on every character of the delimiter. A numeric last segment is
                // replaced and the counter jumps past it. With "-" and a fresh counter, "A-3"
                // gives "A-4", "A-B" gives "A-B-1" and "A" gives "A-1".
                string[] labelArray = oldPlotLabel.Split(delimiter.ToCharArray());
                if (labelArray.Length > 1) {
                    int number;
                    string oldNumber = "";

                    bool b = int.TryParse(labelArray[(labelArray.GetUpperBound(0))], out number);

                    if (b) {
                        for (int z = 0; z < labelArray.GetUpperBound(0); z++) {
                            oldNumber += labelArray[z];
                            oldNumber += delimiter;
                        }
                        if (namingCount < number) {
                            namingCount = number + 1;
                        }
                    }
                    else {
                        oldNumber = oldPlotLabel + delimiter;
                    }
                    newPlotLabel = oldNumber + namingCount;
                }
                else {
                    newPlotLabel = oldPlotLabel + delimiter + namingCount;
                }
            } while (splits.Contains(newPlotLabel) || DesignWorkItem.IsPlotLabelExists(newPlotLabel));

            return newPlotLabel;
        }
        private void SendInvalidEntryMsg(string message) {
            DesignWorkItem.MessageBoxService.ShowDialogForMessageId(message, DisplayOption.OK, "Invalid Entry");
        }
    }
}
