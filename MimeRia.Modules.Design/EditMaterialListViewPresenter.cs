using System;
using System.Data;
using System.Collections;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.Helper;

using MimeRia.Modules.Design;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Modules.Jobs.Helper;
using MimeRia.Modules.Jobs.Helper.JobImporting;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.Design
{
    /// <summary>
    /// Presenter for the material list editor. It builds the product and operation tables for the
    /// view, checks user entries for holes, marks, labels, trims and end cuts, applies them to the
    /// selected pieces through the design work item, and exports the job. Every check shows a
    /// message box and returns false when it fails.
    /// </summary>
    public class EditMaterialListViewPresenter : bribeLioPresenterBase<IEditMaterialListView>
    {
        /// <summary>
        /// Rebuilt by each GetOperationsDataTable call. The Fill methods write into it, so it must
        /// be created before they run.
        /// </summary>
        private DataTable operations;

        private IDesignService designService;

        public EditMaterialListViewPresenter([ServiceDependency] IEventBrokerService brokerService)
        {
            // Subscribes when the presenter is created, so the job and tree data are set before
            // the view uses them.
            brokerService.Subscribe("topic://bribeLioEventBroker/EditMaterialListClick", new EventBrokerHandler(this.EditMaterialList_Click));
        }

        public void OnCloseView()
        {
            CloseView();
        }

        /// <summary>
        /// Gets or sets the design service.
        /// </summary>
        /// <value>The design service.</value>
        [ServiceDependency]
        public IDesignService DesignService
        {
            get { return designService; }
            set { designService = value; }
        }

        /// <summary>
        /// Gets the design work item.
        /// </summary>
        /// <value>The design work item.</value>
        public DesignWorkItem DesignWorkItem
        {
            get
            {
                // The presenter's work item may be the design work item itself, or a parent that
                // holds it as a child under the name "DesignWorkItem".
                if (this.WorkItem is DesignWorkItem)
                    return this.WorkItem as DesignWorkItem;

                return this.WorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem");
            }
        }

        /// <summary>
        /// Gets the default job trim length.
        /// </summary>
        /// <returns></returns>
        public string GetDefaultJobTrimLength()
        {
            return DesignWorkItem.ConfigService.GetConfigValue(Configs.JobTrimDefaultLength.Name).NewValue;
        }

        /// <summary>
        /// Handles the edit material list click event.
        /// </summary>
        /// <param name="eventName">Name of the event.</param>
        /// <param name="args">The args.</param>
        public void EditMaterialList_Click(string eventName, EventBrokerArgs args)
        {
            //First get the data passed to this method.
            if (DesignWorkItem != null)
            {
                // The event data is expected to be an ArrayList with the Job at index 0 and the
                // PSJData at index 1. An item of the wrong type is stored as null.
                ArrayList jobData = args.Data as ArrayList;
                DesignWorkItem.Job = jobData[0] as Job;
                DesignWorkItem.TreeNodeData = jobData[1] as PSJData;
            }
        }

        /// <summary>
        /// Export the current job.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        [CommandHandler("ExportJob")]
        public void ExportJob(object sender, EventArgs e)
        {
            SaveFileDialog exportJobDialog = new SaveFileDialog();
            exportJobDialog.FileName = DesignWorkItem.Job != null ? DesignWorkItem.Job.JobName : string.Empty;
            exportJobDialog.Filter = (((bribeLioWorkItem != null) ? bribeLioWorkItem.ConfigService.GetConfig<bribeLioAppSettings>() : null) as bribeLioAppSettings).ExportFileFilter;
            var dialogResult = exportJobDialog.ShowDialog();
            // Nothing is exported when the dialog is cancelled or the name is empty.
            if (dialogResult == DialogResult.OK && !string.IsNullOrEmpty(exportJobDialog.FileName))
            {
                ExportJobToFile(exportJobDialog.FileName);
            }
        }

        /// <summary>
        /// Exports the job to file.
        /// </summary>
        /// <param name="filePath">The file path.</param>
        private void ExportJobToFile(string filePath)
        {
            PMD jobPMD = DesignWorkItem.Job != null ? this.designService.GetPMD(DesignWorkItem.Job.JobID) : null;
            PMDMLXExporter exportWriter = new PMDMLXExporter();
            // When the service returns no PMD for the job, no file is written.
            if (jobPMD != null)
            {
                // The file type comes from the extension without its dot, in upper case. For
                // example, "job.mlx" gives "MLX", which is parsed into FileType.
                jobPMD.FileType = bribeLioUtility.ParseEnum<FileType>(Path.GetExtension(filePath).Substring(1).ToUpper());
                exportWriter.ExportToFile(jobPMD, filePath);
            }
        }

        public DataTable GetProducts()
        {
            DataTable productTable = null;
            if (DesignWorkItem.Job != null)
            {
                //Get products for the job.
                ProductCollection filteredCollection = DesignWorkItem.Job.ProductCollection.FindBy("ProductName", FilterCriteria.Unique) as ProductCollection;
                //Filter only cut product for the materiallist
                filteredCollection = filteredCollection.FindBy("IsCuttable", "True") as ProductCollection;

                // If the filter returns null, the method returns null. It also returns null when
                // there is no job.
                if (filteredCollection != null)
                    //Create a data table holding the product ids and product names.
                    productTable = filteredCollection.GetDataTable(new string[] { "ProductID", "ProductName" });
            }
            return productTable;
        }

        public void SaveProduct()
        {
            designService.SaveProduct(DesignWorkItem.ProductToSave);
        }

        /// <summary>
        /// Builds the data table for operations grid.
        /// </summary>
        /// <param name="prodCollection">The products whose operations are listed.</param>
        /// <returns>Datatable of cut and mark operations for the products.</returns>
        public DataTable GetOperationsDataTable(ProductCollection prodCollection)
        {
            //Operations data table has columns of HashCode, PlotLabel, Operation, Label, Location, Description, LengthForSort
            operations = bribeLioUtility.CreateDataTable("HashCode", "PlotLabel", "Operation", "Label", "Location", "Description", "LengthForSort");
            operations.Columns["LengthForSort"].DataType = Type.GetType("System.Decimal");

            // For each product, cut rows are added before mark rows.
            foreach (Product product in prodCollection)
            {
                //Build cuts
                FillCutOperations(product.PlotLabel, product.CutOperations);
                //Add marks and labels
                FillMarkOperation(product.PlotLabel, product.MarkOperations);
            }
            return operations;
        }

        /// <summary>
        /// Gets the depth of the current product.
        /// </summary>
        public virtual double GetCurrentProductDepth()
        {
            return designService.GetProductProperties(DesignWorkItem.CurrentProductID.ToString()).ProductDepth;
        }

        /// <summary>
        /// This method gets a product's width so it can be sent to the UI.
        /// </summary>
        /// <param name="productID"></param>
        /// <returns></returns>
        public virtual double GetProductWidth(string productID)
        {
            return designService.GetProductProperties(productID).ProductWidth;
        }

        /// <summary>
        /// Adds the mark operations and labels to the operations table.
        /// </summary>
        /// <param name="Plotlabel">Plot label of the product.</param>
        /// <param name="markOperations">Mark operations of the product.</param>
        private void FillMarkOperation(string Plotlabel, MarkoperationCollection markOperations)
        {
            if (markOperations != null)
            {
                foreach (Markoperation markop in markOperations)
                {
                    //Add not delete, since material list uses the hashcode to match operations from design items.
                    if (markop.EntityAction != EntityAction.Delete)
                    {
                        DataRow rowOperation = operations.NewRow();
                        rowOperation["HashCode"] = markop.GetHashCode();
                        // A null or empty plot label is stored as an empty string.
                        rowOperation["PlotLabel"] = (string.IsNullOrEmpty(Plotlabel) ? string.Empty : Plotlabel);
                        rowOperation["Label"] = (string.IsNullOrEmpty(markop.Label) ? string.Empty : markop.Label);
                        rowOperation["Location"] = StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(markop.X1));
                        rowOperation["LengthForSort"] = markop.X1;
                        rowOperation["Description"] = string.Empty;
                        // A mark type not listed here still adds a row, with the Operation column
                        // left empty.
                        switch (markop.MarkType)
                        {
                            case "IL":
                                rowOperation["Operation"] = "Intersection Label";
                                break;

                            case "AL":
                                rowOperation["Operation"] = "Accessory Label";
                                break;

                            case "HL":
                                rowOperation["Operation"] = "Hole Label";
                                break;

                            case "SM":
                                rowOperation["Operation"] = "Single Mark";
                                break;

                            case "DM":
                                rowOperation["Operation"] = "Double Mark";
                                // Only a double mark has a description, which holds the second
                                // dimension X2.
                                rowOperation["Description"] = ("Delta " + StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(markop.X2)));
                                break;
                        }
                        operations.Rows.Add(rowOperation);
                    }
                }
            }
        }

        /// <summary>
        /// Adds the cut operations to the operations table.
        /// </summary>
        /// <param name="PlotLabel">Plot label of the product.</param>
        /// <param name="cutOperations">Cut operations of the product.</param>
        private void FillCutOperations(string PlotLabel, CutoperationCollection cutOperations)
        {
            if (cutOperations != null)
            {
                foreach (Cutoperation cut in cutOperations)
                {
                    //Add not delete, since material list uses the hashcode to match operations from design items.
                    if (cut.EntityAction != EntityAction.Delete)
                    {
                        string FrontText = string.Empty;
                        string BackText = string.Empty;

                        DataRow rowOperation = operations.NewRow();
                        rowOperation["HashCode"] = cut.GetHashCode().ToString();
                        rowOperation["PlotLabel"] = PlotLabel;
                        rowOperation["Label"] = "";
                        rowOperation["Location"] = "";
                        rowOperation["Description"] = "";
                        // Cut types not listed here leave Operation unset, and LengthForSort stays
                        // null. A cut that is not LE or RE is still added below.
                        switch (cut.CutType)
                        {
                            case "RND":
                                rowOperation["Operation"] = "Round Hole";
                                rowOperation["Location"] = StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.AdjustedX));
                                // Hole rows show their location as AdjustedX and sort by it.
                                rowOperation["Description"] = "Vertical " + StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Y)) + "Diameter " + StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Diameter));
                                rowOperation["LengthForSort"] = cut.AdjustedX;
                                break;

                            case "RECT":
                                rowOperation["Operation"] = "Rectangular Hole";
                                rowOperation["Location"] = StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.AdjustedX));
                                rowOperation["Description"] = ("Vertical " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Y)) +
                                                                "Length " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Length)) +
                                                                "Height " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Width)));
                                rowOperation["LengthForSort"] = cut.AdjustedX;
                                break;

                            case "LE":
                            case "RE":
                                double angle = ParseDegrees(cut.Angle);
                                double bevel = ParseDegrees(cut.Bevel);
                                // Angles are shown as their offset from 90. An angle of 60 reads
                                // "L-Angle :30" and an angle of 120 reads "R-Angle :30". Exactly 0
                                // or 90 leaves the text empty.
                                if (angle < 90 && angle > 0)
                                {
                                    FrontText = "L-Angle :";
                                    FrontText += 90 - angle;
                                }
                                else if (angle > 90)
                                {
                                    FrontText = "R-Angle :";
                                    FrontText += angle - 90;
                                }

                                // Bevels use the same rule: a bevel of 75 reads "L-Bevel 15" and a
                                // bevel of 105 reads "R-Bevel 15".
                                if (bevel < 90 && bevel > 0)
                                {
                                    BackText = "L-Bevel ";
                                    BackText += 90 - bevel;
                                }
                                else if (bevel > 90)
                                {
                                    BackText = "R-Bevel ";
                                    BackText += bevel - 90;
                                }

                                if (cut.CutType == "LE")
                                {
                                    rowOperation["Operation"] = "Back Cuts";
                                    rowOperation["Description"] = BuildEndCutString(FrontText, BackText);
                                    // This is a sort sentinel, so back cuts (LE) sort after every
                                    // real position on the piece.
                                    rowOperation["LengthForSort"] = "999999999";
                                }
                                else
                                {
                                    rowOperation["Operation"] = "Front Cuts";
                                    rowOperation["Description"] = BuildEndCutString(FrontText, BackText);
                                    // This is a sort sentinel, so front cuts (RE) sort before
                                    // every real position on the piece.
                                    rowOperation["LengthForSort"] = "-99999999";
                                }
                                break;

                            case "OVAL":
                                rowOperation["Operation"] = "Oval Hole";
                                rowOperation["Location"] = StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.AdjustedX));
                                rowOperation["Description"] = ("Vertical " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Y)) +
                                                                "Length " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Length)) +
                                                                "Height " +
                                                                StringDimenConvert.GetInstance().GetLinealFeetForJob(Convert.ToDouble(cut.Width)));
                                rowOperation["LengthForSort"] = cut.AdjustedX;
                                break;
                        }
                        //Adding item to Collection for back and front cuts
                        if (cut.CutType == "RE" || cut.CutType == "LE")
                        {
                            // A row is added only when at least one of angle or bevel has a value.
                            if (!(string.IsNullOrEmpty(cut.Angle) && string.IsNullOrEmpty(cut.Bevel)))
                            {
                                // End cuts whose angle and bevel are both square (0, 90 or 180)
                                // are left out of the table, so only real angled or bevelled ends
                                // show up.
                                if (!((ParseDegrees(cut.Angle) == 90 || ParseDegrees(cut.Angle) == 0 || ParseDegrees(cut.Angle) == 180) && (ParseDegrees(cut.Bevel) == 90 || ParseDegrees(cut.Bevel) == 0 || ParseDegrees(cut.Bevel) == 180)))
                                {
                                    operations.Rows.Add(rowOperation);
                                }
                            }
                        }
                        else
                        {
                            operations.Rows.Add(rowOperation);
                        }
                    }
                }
            }
        }

        public Product GetProductWithOperations()
        {
            Product product = new Product();
            product.ProductCollection = DesignWorkItem.Job.ProductCollection;
            return product;
        }

        public DataTable GetProductForGrid(string productName)
        {
            ProductCollection filteredCollection = DesignWorkItem.Job.ProductCollection.FindBy("ProductName", productName) as ProductCollection;
            if (filteredCollection != null && filteredCollection.Count > 0)
            {
                // Only products that are unchanged, modified or newly inserted are shown. Products
                // marked for deletion are left out.
                ArrayList entityActions = new ArrayList();
                entityActions.Add(EntityAction.None);
                entityActions.Add(EntityAction.Modified);
                entityActions.Add(EntityAction.Insert);
                filteredCollection = filteredCollection.FindBy("EntityAction", entityActions) as ProductCollection;

                return filteredCollection.GetDataTable(new string[] { "PlotLabel", "ProductQuantity", "LengthDescription" });
            }
            // When no product has this name, an empty table with no columns is returned.
            return new DataTable();
        }

        public bool DeleteMaterialListItems()
        {
            // The selected items are deleted only when the user confirms. The method returns true
            // either way.
            if (this.DesignWorkItem.MessageBoxService.ShowDialogForMessageId("ConfirmDelete", DisplayOption.OK_CANCEL, "Confirm Delete") == DialogResult.OK)
            {
                this.DesignWorkItem.DeleteSelectedMLI();
            }
            return true;
        }

        public bool AddJobTrim(string modLength, bool AddMarkAndLabel)
        {
            double newTrimLengthInMillimeters = ParseToDecimalMillimeters(modLength);

            //If PET Branch; get PET Mark and add it
            if (AddMarkAndLabel && newTrimLengthInMillimeters > 0)
            {
                string petMarkText = this.DesignWorkItem.ConfigService.GetConfigValue(Configs.JobTrimPETMark.Name).NewValue;
                AddLabelToEndOfBoard(petMarkText, "");
                AddMarkToEndOfBoard();
            }

            DesignWorkItem.UpdateLength(modLength, Constants.EditTypes.PlusOrMinus, false);
            // The flag is true only for a negative trim, which shortens the piece.
            DesignWorkItem.UpdatePlotLabelForJobTrim((newTrimLengthInMillimeters < 0));
            return true;
        }

        public bool AddHoleOperation(string holeType, string holeHeight, string holeLength,
            string holeDistanceFromEnd, string holeDistanceFromEdge, bool AddLabel, string labelText, bool AddMark)
        {
            double holeHeightInMillimeters = ParseToDecimalMillimeters(holeHeight);
            double holeLengthInMillimeters = ParseToDecimalMillimeters(holeLength);
            double distanceFromEndInMillimeters = ParseToDecimalMillimeters(holeDistanceFromEnd);
            double distanceFromEdgeInMillimeters = ParseToDecimalMillimeters(holeDistanceFromEdge);
            // The product size comes in as depth in inches and is converted here, so it compares
            // with the millimetre values above.
            double productHeight = UnitConversion.GetInstance().Convert(GetCurrentProductSize(), UOM.inch.Name, UOM.millimeter.Name);

            // A zero distance from the edge centres the hole across the product, matching the rule
            // in ValidateHolePlacement.
            if (distanceFromEdgeInMillimeters == 0)
            {
                distanceFromEdgeInMillimeters = productHeight / 2;
            }

            // The hole's distances and sizes are passed in millimetres.
            DesignWorkItem.AddHoleToSelectedMLI(distanceFromEndInMillimeters, distanceFromEdgeInMillimeters, holeHeightInMillimeters, holeLengthInMillimeters, holeHeightInMillimeters, holeType);
            if (AddMark)
            {
                // A hole mark is a single mark at the hole's distance from the end, with a second
                // position of 0.
                AddMarkOperation(distanceFromEndInMillimeters, 0);
            }

            if (AddLabel)
            {
                // The hole label is placed at the same distance from the end as the hole.
                AddLabelOperation(distanceFromEndInMillimeters, labelText, ARCHICAD_MARK_OPERATIONS.holeLabel.Description);
            }
            return true;
        }

        public bool AddLabel(string labelPosition, string labelText)
        {
            double labelPositionInMillimeters = ParseToDecimalMillimeters(labelPosition);
            AddLabelOperation(labelPositionInMillimeters, labelText, ARCHICAD_MARK_OPERATIONS.accessoryLabel.Description);
            return true;
        }

        public bool AddIntersectionMark(string firstMarkPosition, string secondMarkPosition, string labelText)
        {
            double firstMarkPositionInMillimeters = ParseToDecimalMillimeters(firstMarkPosition);
            double secondMarkPositionInMillimeters = ParseToDecimalMillimeters(secondMarkPosition);

            // The intersection label is added only when text was entered, and it is placed at the
            // first mark.
            if (labelText.Length > 0)
            {
                AddLabelOperation(firstMarkPositionInMillimeters, labelText, ARCHICAD_MARK_OPERATIONS.intersectLabel.Description);
            }

            AddMarkOperation(firstMarkPositionInMillimeters, secondMarkPositionInMillimeters);
            return true;
        }

        public bool UpdateEndCutAngles(double newFrontAngle, double newBackAngle)
        {
            DesignWorkItem.UpdateEndcutAnglesForSelectedMLI(newFrontAngle, newBackAngle);
            return true;
        }

        public bool UpdateEndCutBevels(double newFrontBevel, double newBackBevel)
        {
            DesignWorkItem.UpdateEndcutBevelsForSelectedMLI(newFrontBevel, newBackBevel);
            return true;
        }

        private bool AddMarkOperation(double firstMarkPosition, double secondMarkPosition)
        {
            DesignWorkItem.AddMarkToSelectedMLI(firstMarkPosition, secondMarkPosition);
            return true;
        }

        private bool AddMarkToEndOfBoard()
        {
            DesignWorkItem.AddMarkToEndOfSelectedMLI();
            return true;
        }

        private bool AddLabelOperation(double labelPosition, string labelText, string labelType)
        {
            // An empty label type falls back to an accessory label.
            if (labelType.Length == 0)
            {
                // set to default - accessory label
                labelType = ARCHICAD_MARK_OPERATIONS.accessoryLabel.Description;
            }
            DesignWorkItem.AddLabelToSelectedMLI(labelPosition, labelText, labelType);
            return true;
        }

        private bool AddLabelToEndOfBoard(string labelText, string labelType)
        {
            if (labelType.Length == 0)
            {
                // set to default - accessory label
                labelType = ARCHICAD_MARK_OPERATIONS.accessoryLabel.Description;
            }
            DesignWorkItem.AddLabelToEndOfSelectedMLI(labelText, labelType);
            return true;
        }

        private string BuildEndCutString(string angleString, string bevelString)
        {
            StringBuilder endCutText = new StringBuilder();
            if (angleString.Length > 0)
            {
                // Removes ".0" from the number text before the degree sign is added.
                endCutText.Append(angleString.Replace(".0", ""));
                endCutText.Append("°");
                // When both parts are present they are joined with a comma, for example "L-Angle
                // :30°,R-Bevel 15°". When neither is present the result is empty.
                if (bevelString.Length > 0)
                {
                    endCutText.Append(",");
                }
            }

            if (bevelString.Length > 0)
            {
                endCutText.Append(bevelString.Replace(".0", ""));
                endCutText.Append("°");
            }
            return endCutText.ToString();
        }

        private double ParseDegrees(string value)
        {
            return string.IsNullOrEmpty(value) ? 0 : Convert.ToDouble(value);
        }

        /// <summary>
        /// Validate the length of a job trim.
        /// </summary>
        /// <param name="jobTrimLength">The job trim's length</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateJobTrimPlacement(string jobTrimLength)
        {
            return ValidateJobTrimPlacement(jobTrimLength, GetShortestSelectedLength());
        }

        /// <summary>
        /// Validate the length of a job trim.
        /// </summary>
        /// <param name="jobTrimLength">The job trim's length</param>
        /// <param name="shortestSelectedLength">The shortest length of the selected pieces.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateJobTrimPlacement(string jobTrimLength, string shortestSelectedLength)
        {
            if (AnyMLIsSelected())
            {
                double jobTrimLengthInMillimeters = ParseToDecimalMillimeters(jobTrimLength);
                double adjustedShortestSelectedLength = ParseToDecimalMillimeters(shortestSelectedLength);

                // A positive trim is always accepted. A negative trim is accepted only if the
                // shortest selected piece keeps some length. With a 1000 mm piece, -200 leaves 800
                // and passes, while -1000 leaves 0 and fails.
                if (jobTrimLengthInMillimeters > 0 || adjustedShortestSelectedLength + jobTrimLengthInMillimeters > 0)
                {
                    return true;
                }
                else
                {
                    SendInvalidEntryMsg("InvalidJobTrim");
                    return false;
                }
            }
            else
            {
                SendInvalidEntryMsg("NoMLISelected");
                return false;
            }
        }

        /// <summary>
        /// Validate a new label.
        /// </summary>
        /// <param name="labelText">The text for the new label.</param>
        /// <param name="labelPosition">The position on the board (measured from the start of the board) for the new label.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateLabelPlacement(string labelText, string labelPosition)
        {
            return ValidateLabelPlacement(labelText, labelPosition, GetShortestSelectedLength());
        }

        /// <summary>
        /// Validate a new label.
        /// </summary>
        /// <param name="labelText">The text for the new label.</param>
        /// <param name="labelPosition">The position on the board (measured from the start of the board) for the new label.</param>
        /// <param name="shortestSelectedLength">The shortest length of the selected pieces.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateLabelPlacement(string labelText, string labelPosition, string shortestSelectedLength)
        {
            if (AnyMLIsSelected())
            {
                double labelPositionInMillimeters = ParseToDecimalMillimeters(labelPosition);
                double adjustedShortestSelectedLength = ParseToDecimalMillimeters(shortestSelectedLength);

                // The label must sit between the start of the board and the end of the shortest
                // selected piece, ends included. Its text is then checked.
                if (labelPositionInMillimeters >= 0 && labelPositionInMillimeters <= adjustedShortestSelectedLength)
                {
                    return ValidateLabelText(labelText);
                }
                else
                {
                    SendInvalidEntryMsg("InvalidLabelPosition");
                    return false;
                }
            }
            else
            {
                SendInvalidEntryMsg("NoMLISelected");
                return false;
            }
        }

        /// <summary>
        /// Validate a new mark.
        /// </summary>
        /// <param name="firstMarkPosition">The first next position on the board (measured from the start of the board) for the new mark.</param>
        /// <param name="secondMarkPosition">The second next position on the board (measured from the start of the board) for the new mark.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateMarkPlacement(string labelText, string firstMarkPosition, string secondMarkPosition)
        {
            return ValidateMarkPlacement(labelText, firstMarkPosition, secondMarkPosition, GetShortestSelectedLength());
        }

        /// <summary>
        /// Validate a new mark.
        /// </summary>
        /// <param name="firstMarkPosition">The first next position on the board (measured from the start of the board) for the new mark.</param>
        /// <param name="secondMarkPosition">The second next position on the board (measured from the start of the board) for the new mark.</param>
        /// <param name="shortestSelectedLength">The shortest length of the selected pieces.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateMarkPlacement(string labelText, string firstMarkPosition, string secondMarkPosition, string shortestSelectedLength)
        {
            if (AnyMLIsSelected())
            {
                double firstMarkValueInMillimeters = ParseToDecimalMillimeters(firstMarkPosition);
                // The second mark entry is an offset from the first, not a position on the board.
                // A first mark at 500 mm and an offset of 100 mm put the second mark at 600 mm. A
                // negative offset gives 400 mm, and the Min/Max below handle either order.
                double secondMarkValueInMillimeters = firstMarkValueInMillimeters + ParseToDecimalMillimeters(secondMarkPosition);

                double distanceFromEnd = Math.Min(firstMarkValueInMillimeters, secondMarkValueInMillimeters);
                double spanLength = Math.Max(firstMarkValueInMillimeters, secondMarkValueInMillimeters);
                double adjustedShortestLength = ParseToDecimalMillimeters(shortestSelectedLength);

                // Both marks must lie between the start of the board and the end of the shortest
                // selected piece, ends included.
                if (distanceFromEnd >= 0 && spanLength <= adjustedShortestLength)
                {
                    return ValidateLabelText(labelText);
                }
                else
                {
                    SendInvalidEntryMsg("InvalidMark");
                    return false;
                }
            }
            else
            {
                SendInvalidEntryMsg("NoMLISelected");
                return false;
            }
        }

        /// <summary>
        /// Validate a new hole.
        /// </summary>
        /// <param name="holeHeight">The height of the new hole.</param>
        /// <param name="holeLength">The length of the new hole.</param>
        /// <param name="holeDistanceFromEnd">The distance of the new hole from the end of the board.</param>
        /// <param name="holeDistanceFromEdge">The distance of the new hole from the edge of the board.</param>
        /// <param name="labelText">The text from the new label that may be associated with the hole.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateHolePlacement(string holeHeight, string holeLength, string holeDistanceFromEnd, string holeDistanceFromEdge, string labelText)
        {
            return ValidateHolePlacement(holeHeight, holeLength, holeDistanceFromEnd, holeDistanceFromEdge, GetCurrentProductSize(), labelText, GetShortestSelectedLength());
        }

        /// <summary>
        /// Validate a new hole.
        /// </summary>
        /// <param name="holeHeight">The height of the new hole.</param>
        /// <param name="holeLength">The length of the new hole.</param>
        /// <param name="holeDistanceFromEnd">The distance of the new hole from the end of the board.</param>
        /// <param name="holeDistanceFromEdge">The distance of the new hole from the edge of the board.</param>
        /// <param name="productHeight">The height of the current selected item in the material list.</param>
        /// <param name="labelText">The text from the new label that may be associated with the hole.</param>
        /// <param name="shortestSelectedLength">The shortest length of the selected pieces.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateHolePlacement(string holeHeight, string holeLength, string holeDistanceFromEnd, string holeDistanceFromEdge,
            double productHeight, string labelText, string shortestSelectedLength)
        {
            if (AnyMLIsSelected())
            {
                double holeHeightInMillimeters = ParseToDecimalMillimeters(holeHeight);
                double holeLengthInMillimeters = ParseToDecimalMillimeters(holeLength);
                double distanceFromEndInMillimeters = ParseToDecimalMillimeters(holeDistanceFromEnd);
                double distanceFromEdgeInMillimeters = ParseToDecimalMillimeters(holeDistanceFromEdge);
                double adjustedShortestSelectedLength = ParseToDecimalMillimeters(shortestSelectedLength);
                // The product size is in inches, while every parsed entry is in millimetres.
                double adjustedProductHeight = UnitConversion.GetInstance().Convert(productHeight, UOM.inch.Name, UOM.millimeter.Name);
                // During validation, a zero length is treated as equal to the height.
                if (holeLengthInMillimeters == 0)
                {
                    holeLengthInMillimeters = holeHeightInMillimeters;
                }

                // A zero distance from the edge means the hole is centred across the product. A
                // depth of 3.5 in is 88.9 mm, which puts the centre at 44.45 mm.
                if (distanceFromEdgeInMillimeters == 0)
                {
                    distanceFromEdgeInMillimeters = adjustedProductHeight / 2;
                }

                // Zero or negative sizes are rejected after the length fallback above, so a hole
                // with zero height always fails.
                if (holeHeightInMillimeters <= 0 || holeLengthInMillimeters <= 0)
                {
                    SendInvalidEntryMsg("InvalidHoleDimensions");
                    return false;
                }

                // The entered distances locate the hole centre, so the edges are half the size
                // either way. With a height of 20 mm centred at 44.45 mm, the vertical edges are
                // at 34.45 and 54.45 mm. They must stay within 0 and the product height.
                double firstVerticalEdge = distanceFromEdgeInMillimeters - holeHeightInMillimeters / 2;
                double secondVerticalEdge = distanceFromEdgeInMillimeters + holeHeightInMillimeters / 2;
                double firstHorizontalEdge = distanceFromEndInMillimeters + holeLengthInMillimeters / 2;
                double secondHorizontalEdge = distanceFromEndInMillimeters - holeLengthInMillimeters / 2;

                // The hole must fit on the shortest selected piece so that it fits on every
                // selected piece.
                if (firstHorizontalEdge <= adjustedShortestSelectedLength && secondHorizontalEdge >= 0 && firstVerticalEdge >= 0 && secondVerticalEdge <= adjustedProductHeight)
                {
                    // The hole must also not overlap any existing hole before its label text is
                    // checked.
                    if (DesignWorkItem.ValidateNoHoleOverlaps(holeHeightInMillimeters, holeLengthInMillimeters, distanceFromEndInMillimeters, distanceFromEdgeInMillimeters))
                    {
                        return ValidateLabelText(labelText);
                    }
                    else
                    {
                        SendInvalidEntryMsg("InvalidHoleOverlap");
                        return false;
                    }
                }
                else
                {
                    SendInvalidEntryMsg("InvalidHole");
                    return false;
                }
            }
            else
            {
                SendInvalidEntryMsg("NoMLISelected");
                return false;
            }
        }

        /// <summary>
        /// Validate an individual degree value for an endcut.
        /// </summary>
        /// <param name="degrees">The value to be verified as an angle.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateDegreeValue(string degrees)
        {
            double result;
            // Only checks that the text is a number. The range check is done in
            // ValidateAngleOrBevel.
            return double.TryParse(degrees, out result);
        }

        /// <summary>
        /// Validate the angles for the ends of the material list items.
        /// </summary>
        /// <param name="frontAngle">The angle for the end of the board from the front of the piece to the back.</param>
        /// <param name="backAngle">The angle for the end of the board from the back of the piece to the front.</param>
        /// <returns>Value indicating whether the item was valid.</returns>
        public bool ValidateAngleOrBevel(string frontAngle, string backAngle)
        {
            if (AnyMLIsSelected())
            {
                double tempfrontAngle = 0;
                double tempbackAngle = 0;

                // Empty values are rejected before parsing, so both the front and back values must
                // be entered.
                if (frontAngle.Length == 0 || backAngle.Length == 0)
                {
                    SendInvalidEntryMsg("InvalidEndCut");
                    return false;
                }

                if (!double.TryParse(frontAngle, out tempfrontAngle) || !double.TryParse(backAngle, out tempbackAngle))
                {
                    SendInvalidEntryMsg("InvalidEndCut");
                    return false;
                }

                // Both values must be between 0 and 90 degrees, ends included.
                if (tempfrontAngle >= 0 && tempfrontAngle <= 90 &&
                    tempbackAngle >= 0 && tempbackAngle <= 90)
                {
                    return true;
                }
                else
                {
                    SendInvalidEntryMsg("InvalidEndCut");
                    return false;
                }
            }
            else
            {
                SendInvalidEntryMsg("NoMLISelected");
                return false;
            }
        }

        public bool ValidateLabelLength(string labelText)
        {
            // Only blank text is rejected here. The content of the text is checked by
            // ValidateLabelText.
            if (labelText.Length > 0)
            {
                return true;
            }
            else
            {
                SendInvalidEntryMsg("BlankLabel");
                return false;
            }
        }

        private bool ValidateLabelText(string labelText)
        {
            if (DesignWorkItem.ValidateLabelText(labelText))
            {
                return true;
            }
            else
            {
                SendInvalidEntryMsg("InvalidLabel");
                return false;
            }
        }

        private bool AnyMLIsSelected()
        {
            return DesignWorkItem.AnyItemsSelected();
        }

        private string GetShortestSelectedLength()
        {
            // The length is returned as text because the validators parse it with
            // ParseToDecimalMillimeters, the same way as user input.
            return DesignWorkItem.GetShortestSelectedLength().ToString();
        }

        private double GetCurrentProductSize()
        {
            // The product depth is used as the board height in the hole checks.
            return GetCurrentProductDepth();
        }

        private double ParseToDecimalMillimeters(string value)
        {
            // Entries are parsed as feet, inches and sixteenths into inches, then converted to
            // millimetres. For example, 12 inches become 304.8 mm. All placement checks compare
            // values in millimetres.
            return UnitConversion.GetInstance().Convert(System.Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(value, "")), UOM.inch.Name, UOM.millimeter.Name);
        }

        private void SendInvalidEntryMsg(string message)
        {
            DesignWorkItem.MessageBoxService.ShowDialogForMessageId(message, DisplayOption.OK, "Invalid Entry");
        }
    }
}
