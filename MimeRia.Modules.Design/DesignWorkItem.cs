/*
 * Holds the state of one design editing session over a job's products and applies user edits to
 * them: quantity, length, plot label, product, holes, marks, labels and end cuts. Most edits start
 * from GetSelectedProducts, which filters Job.ProductCollection by CurrentProductID and then by
 * SelectedPlotLabels, so Job, CurrentProductID and SelectedPlotLabels must be set before editing.
 * Edits change the Product objects in place and set EntityAction, mostly keeping Insert and
 * turning other states into Update or Delete; nothing here writes to storage. The shared
 * materialListHasChanged flag records that an edit happened and is cleared by ClearMLChangedFlag
 * or the property setter.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Text;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Services;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Modules.Jobs.Helper;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.Design.Interface.Services;
using System.Collections.Generic;


namespace MimeRia.Modules.Design
{	
	/// <summary>
	/// Work item whose Services collection and MessageBoxService come from its base class, and
	/// whose IDesignService is injected by the CompositeUI builder through the ServiceDependency
	/// attribute.
	/// </summary>
	public class DesignWorkItem : bribeLioWorkItem
	{
        /* Properties */
        public const double END_OF_BOARD_LABEL_OFFSET = 20;

        /// <summary>
        /// The job whose ProductCollection every lookup and edit in this class reads, so it must be
        /// set before any of them run.
        /// </summary>
        private Job job;
        private PSJData psjData;
		private IDesignService designService;
		private RenvoRaConfigService configService;
		private PSJData productPSJData;
		/// <summary>
		/// Plot label strings that make up the current selection; null makes GetSelectedProducts
		/// and GetProductByPlotLabel return an empty collection, and the relabelling methods remove
		/// and re-add entries so the selection follows renamed products.
		/// </summary>
		private ArrayList selectedPlotLabels;
		private string selectedProdDesc;
		/// <summary>
		/// Backing field for ProductID; the selection filters use CurrentProductID instead.
		/// </summary>
		private int productId = 0;
		/// <summary>
		/// Value passed to FindBy("ProductID", ...) to scope every selection, uniqueness check and
		/// split to one product type.
		/// </summary>
		private int currentProductId;
		private string currentProductDesc;
		private Product productToSave;
		/// <summary>
		/// Text returned by the GetCurrentSelected methods when the selection does not hold exactly
		/// one product, including when it is empty.
		/// </summary>
		public string LABEL_FOR_MULTI = "(various)";
		/// <summary>
		/// Marker plot label: when UpdatePlotLabel receives it, or an empty string, each product's
		/// label is built from its own length description.
		/// </summary>
		public static string AUTO_GEN_PLOT = "(auto)";
		/// <summary>
		/// Set to true by the editing methods when they change something; it is not reset by them,
		/// so it stays true until ClearMLChangedFlag or the setter clears it.
		/// </summary>
		private bool materialListHasChanged;

		public Job Job
		{
			get { return this.job; }
			set { this.job = value; }
		}

		public PSJData TreeNodeData
		{
			get { return this.psjData; }
			set { this.psjData = value; }
		}

		/// <summary>
		/// CompositeUI fills this property with the registered IDesignService when the work item is
		/// built; the end cut methods read the field directly.
		/// </summary>
		[ServiceDependency]
		public IDesignService DesignService
		{
			get { return this.designService; }
			set { this.designService = value; }
		}

		public RenvoRaConfigService ConfigService
		{
			// Resolves the config service from the work item's Services collection on each read
			// rather than returning the stored field.
			get { return this.Services.Get<RenvoRaConfigService>(); }
			set { this.configService = value; }
		}

		/// <summary>
		/// Setting this list changes which products every selection-based edit touches.
		/// </summary>
		public ArrayList SelectedPlotLabels
		{
			get { return this.selectedPlotLabels; }
			set { this.selectedPlotLabels = value; }
		}

		public string SelectedProdDesc
		{
			get { return this.selectedProdDesc; }
			set { this.selectedProdDesc = value; }
		}

		public int ProductID
		{
			get { return this.productId; }
			set { this.productId = value; }
		}

		public int CurrentProductID
		{
			get { return this.currentProductId; }
			set { this.currentProductId = value; }
		}

		public string CurrentProductDesc
		{
			get { return this.currentProductDesc; }
			set { this.currentProductDesc = value; }
		}

		public Product ProductToSave
		{
			// Creates the Product on first read, then on every read copies JobID, UID and
			// ProductCollection from Job, so Job must be non-null here and the values reflect the
			// job at read time.
			get
			{
				if (this.productToSave == null)
				{
					this.productToSave = new Product();
				}
				this.productToSave.JobID = this.job.JobID;
				this.productToSave.UID = this.job.UID;
				this.productToSave.ProductCollection = this.job.ProductCollection;
				return this.productToSave;
			}
		}

		public bool MaterialListHasChanged
		{
			get { return this.materialListHasChanged; }
			set { this.materialListHasChanged = value; }
		}

		public void ClearMLChangedFlag()
		{
			// Only way, besides the property setter, to reset the change flag that the edit
			// methods raise.
			this.materialListHasChanged = false;
		}

        #region methods/properties from IDesignService

		/// <summary>
		/// Performs the acction on the MLI collection.
		/// </summary>
		/// <param name="newQuanity"></param>
		/// <param name="isReplace"></param>
		public void UpdateQuantity(int newQuanity, bool isReplace)
		{
			// Becomes true if any selected product's quantity actually moved; only then is the
			// shared flag raised.
			bool foundChange = false;

			ProductCollection selectedProducts = GetSelectedProducts();
			foreach (Product p in selectedProducts)
			{
				int origQty = p.ProductQuantity;
				bool foundUpdate = false;

				// Additive mode treats newQuanity as a delta, so a quantity of 5 with -2 becomes
				// 3; replace mode sets it outright, so replacing 4 with 4 counts as no change.
				if (isReplace == false)
				{
					p.ProductQuantity = p.ProductQuantity + newQuanity;
				}
				else //just replace
				{
					p.ProductQuantity = newQuanity;
				}

				// Comparing with the saved original means a delta of 0, or a replace with the same
				// value, leaves EntityAction untouched.
				foundUpdate = !(p.ProductQuantity == origQty);

				if (foundUpdate)
				{
					UpdateProductAction(p);
					foundChange = true;
				}
			}

			if (foundChange)
			{
				this.materialListHasChanged = true;
			}
		}

		/// <summary>
		/// Adds the product as given, without setting its EntityAction or checking its plot label,
		/// and reports true in every case.
		/// </summary>
		public bool AddMaterialListItem(Product product)
		{
			this.Job.ProductCollection.Add(product);
            this.materialListHasChanged = true;
            return true;
		}

		
		/// <summary>
		/// Update the work items Product actions
		/// </summary>
		/// <param name="product"></param>
		void UpdateProductAction(Product product)
		{
			// Keeps Insert so a never-saved product is still inserted; any other state, including
			// Delete, becomes Update.
			product.EntityAction = product.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
		}

		/// <summary>
		/// Applies one of four length edits to the selected products, keeping LengthDescription as
		/// text and DecimalLength in millimeters, and returns whether a change was found.
		/// </summary>
		public bool UpdateLength(string newLength, Constants.EditTypes lengthType, bool addMarkAndLabel)
		{
            // Starts true and is set to false by any product whose case finds no change; nothing
            // sets it back, so with several products one unchanged product makes the result false.
            bool foundChange = true;

            // Parses the feet-inches-sixteenths text to inches, then converts to millimeters
            // through string values; if the text parses to 120 inches the result is 3048.
            double decimalNewLength = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(newLength, UOM.inch.Name));
            decimalNewLength = UnitConversion.GetInstance().Convert(decimalNewLength.ToString(), UOM.inch.Name.ToString(), MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString(), -1d);
			
            // Removes repeated products so a product listed twice is not edited twice, which in
            // PlusOrMinus would add the delta again.
            ProductCollection selectedProducts = GetUniqueProductCollection(GetSelectedProducts());

			foreach (Product product in selectedProducts)
			{
				switch (lengthType)
				{
					case Constants.EditTypes.New:
                        // Compares before overwriting so that entering the current length reports
                        // no change.
                        if (product.DecimalLength == Convert.ToDecimal(decimalNewLength))
                        {
                            foundChange = false;
                        }
                        // FormatLengthForDB returns its input unchanged, so the entered text is
                        // stored as typed.
                        product.LengthDescription = FormatLengthForDB(newLength);
                        product.DecimalLength = Convert.ToDecimal(decimalNewLength);
						break;

					// Treats the parsed value as a signed millimeter delta, so 3048 plus 304.8
					// gives 3352.8, and rebuilds the description from the new total.
					case Constants.EditTypes.PlusOrMinus:
                        if(decimalNewLength == 0)
                        {
                            foundChange = false;
                        }
                        product.DecimalLength = product.DecimalLength + Convert.ToDecimal(decimalNewLength);
                        product.LengthDescription = FormatLengthForDB(StringDimenConvert.GetInstance().GetLinealFeet(Convert.ToDouble(product.DecimalLength)));
						break;

					// Rounds from the product's stored description; newLength is not used in this
					// case.
					case Constants.EditTypes.RoundToEvenFoot:
                        string orgDesc = product.LengthDescription;
                        // SetWholeorEvenFoot returns bare feet, so the foot mark is appended;
                        // 13'6" becomes 14' here.
                        string lengthDescToRound = SetWholeorEvenFoot(product.LengthDescription, lengthType) + "'";
                        if (orgDesc.TrimStart(' ').Equals(lengthDescToRound))
                        {
                            foundChange = false;
                        }
                        else
                        {
                            // Mark and label are added only when rounding changed the text, and
                            // they go to every product of the current product type with this plot
                            // label, not only to this one; both helpers also raise the change
                            // flag.
                            if (addMarkAndLabel)
                            {
                                AddMarkToEndMLIByPlotLabel(product.PlotLabel);
                                // The label text comes from the JobTrimPETMark config value, and
                                // the empty label type makes AddLabelToEndOfMLList use its default
                                // type.
                                AddLabelToEndMLIByPlotLabel(product.PlotLabel, this.ConfigService.GetConfigValue(Constants.Configs.JobTrimPETMark.Name).NewValue, string.Empty);
                            }
                        }
                        product.LengthDescription = lengthDescToRound;
						// Recomputes DecimalLength from the rounded text so the number and the
						// description agree after rounding.
						double decimalLengthToConvert = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(product.LengthDescription, UOM.inch.Name));
                        decimalLengthToConvert = UnitConversion.GetInstance().Convert(decimalLengthToConvert.ToString(), UOM.inch.Name.ToString(), MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString(), -1d);
						product.DecimalLength = Convert.ToDecimal(decimalLengthToConvert);
						break;

					// Same steps as the even-foot case, but SetWholeorEvenFoot only rounds up to
					// the next whole foot.
					case Constants.EditTypes.RoundUpToWholeFootAndMark:
                        string originalLength = product.LengthDescription;
                        string lengthDescAfterRound = SetWholeorEvenFoot(product.LengthDescription, lengthType) + "'";
                        if (originalLength.TrimStart(' ').Equals(lengthDescAfterRound))
                        {
                            foundChange = false;
                        }
                        else
                        {
                            if (addMarkAndLabel)
                            {
                                AddMarkToEndMLIByPlotLabel(product.PlotLabel);
                                AddLabelToEndMLIByPlotLabel(product.PlotLabel, this.ConfigService.GetConfigValue(Constants.Configs.JobTrimPETMark.Name).NewValue, string.Empty);
                            }
                        }
						product.LengthDescription = lengthDescAfterRound;
						double len = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(product.LengthDescription, UOM.inch.Name));
                        len = UnitConversion.GetInstance().Convert(len.ToString(), UOM.inch.Name.ToString(), MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString(), -1d);
						product.DecimalLength = Convert.ToDecimal(len);
						break;
				}

                // A leading space is added to every edited description; the rounding comparisons
                // and the automatic plot label strip it again with TrimStart.
                product.LengthDescription = " " + product.LengthDescription;
                
                // Same Insert-preserving rule as UpdateProductAction, applied to each product even
                // when nothing changed.
                product.EntityAction = product.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
			}
            // This ORs, so it keeps the true set by earlier edits and by the mark and label
            // helpers above.
            materialListHasChanged = materialListHasChanged || foundChange;
            return foundChange;
		}

		/// <summary>
		/// Selects MLIs by plot label from the products in the design.
		/// </summary>
		/// <returns>A ProductCollection of products based on the selected plot labels</returns>
		public ProductCollection GetSelectedProducts()
		{
			// Two FindBy passes: first by CurrentProductID, then by the list of selected plot
			// labels; with no label list, an empty collection is returned so callers loop over
			// nothing.
			if (this.SelectedPlotLabels != null)
			{
                ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
                return productByID.FindBy("PlotLabel", this.SelectedPlotLabels) as ProductCollection;
			}
			else
			{
				return new ProductCollection();
			}
		}

        /// <summary>
        /// Returns the given products without duplicates.
        /// </summary>
        /// <returns>A ProductCollection holding each product once</returns>
        public ProductCollection GetUniqueProductCollection(ProductCollection products)
        {
            // Uses ProductCollection.Contains for the duplicate test, comparing each product
            // against those already kept, and preserves the first-seen order.
            ProductCollection uniqueProductCollection = new ProductCollection();

            foreach (Product product in products)
            {
                if (!uniqueProductCollection.Contains(product))
                {
                    uniqueProductCollection.Add(product);
                }
            }
            return uniqueProductCollection;
        }

        public ProductCollection GetProductByPlotLabel(string plotLabel)
        {
            // Returns empty whenever SelectedPlotLabels is null, even though the label searched
            // for comes from the argument.
            if (this.SelectedPlotLabels != null)
            {
                ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
                return productByID.FindBy("PlotLabel", plotLabel) as ProductCollection;
            }
            else
            {
                return new ProductCollection();
            }
        }

		/// <summary>
		/// Deletes the cut/mark operations selected.
		/// </summary>
		/// <param name="hashCodes"></param>
		public void DeleteOperations(ArrayList hashCodes)
		{
            // Each entry may hold several codes joined by '#', so the list is flattened before
            // matching.
            hashCodes = ReArrangeHashCodes(hashCodes); // we need to split the hashcodes for proper operations delete
			// Only operations on currently selected products can be deleted.
			ProductCollection products = this.GetSelectedProducts();

            foreach (Product product in products)
            {
                // Walks backward because matched codes are removed from hashCodes inside the loop;
                // going downward keeps the indexes still to be visited valid.
                for (int i = hashCodes.Count; i > 0; i--)
                {
                    // Codes are the string form of each operation object's GetHashCode, the same
                    // form GetCutOperation and GetMarkOperation compare against.
                    string hashCode = (string)hashCodes[i - 1];
                    Cutoperation cutOperation = GetCutOperation(product.CutOperations, hashCode);
                    if (cutOperation != null)
                    {
                        // An operation that was never saved is removed outright and its code
                        // dropped from the list, so later products no longer test it; a saved one
                        // is only marked Delete so the save can remove it.
                        if (cutOperation.EntityAction == EntityAction.Insert)
                        {
                            hashCodes.Remove(cutOperation.GetHashCode().ToString());
                            product.CutOperations.Remove(cutOperation);
                        }
                        else
                        {
                            cutOperation.EntityAction = EntityAction.Delete;
                        }
                        UpdateProductAction(product);
                    }
                    else
                    {
                        // A code that matches no cut operation is tried against the mark
                        // operations.
                        Markoperation markOperation = GetMarkOperation(product.MarkOperations, hashCode);
                        if (markOperation != null)
                        {
                            if (markOperation.EntityAction == EntityAction.Insert)
                            {
                                hashCodes.Remove(markOperation.GetHashCode().ToString());
                                product.MarkOperations.Remove(markOperation);
                            }
                            else
                            {
                                markOperation.EntityAction = EntityAction.Delete;
                            }
                            UpdateProductAction(product);
                        }
                    }
                }
            }
			// Raised even when none of the codes matched.
			materialListHasChanged = true;
		}

        /// <summary>
        /// Splits each entry on '#' and collects the pieces, so ["1#2", "3"] becomes ["1", "2",
        /// "3"].
        /// </summary>
        private ArrayList ReArrangeHashCodes(ArrayList hashCodes)
        {
            ArrayList tmpCodes = new ArrayList();

            foreach (string code in hashCodes)
            {
                string[] splitCodes = code.Split("#".ToCharArray());

                if (splitCodes.Length > 0)
                {
                    tmpCodes.AddRange(bribeLioUtility.ConvertToArrayList(splitCodes));
                }
                else
                {
                    tmpCodes.Add(code);
                }
            }
            return tmpCodes;
        }

        /// <summary>
        /// A non-empty message from GetLock is shown as a warning and yields false; a null or empty
        /// message yields true.
        /// </summary>
        public bool GetConsiderListLock()
        {
            string lockMessage = this.DesignService.GetLock();

            if (!string.IsNullOrEmpty(lockMessage))
            {
                this.MessageBoxService.ShowDialog(lockMessage, MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Counterpart to GetConsiderListLock, delegating to the design service.
        /// </summary>
        public void ReleaseConsiderListLock()
        {
            this.DesignService.ReleaseLock();
        }

        /// <summary>
        /// Returns the first mark whose GetHashCode text equals hashCode, or null when none does.
        /// </summary>
        private Markoperation GetMarkOperation(MarkoperationCollection marksOperations, string hashCode)
        {
            foreach (Markoperation markOperation in marksOperations)
            {
                if (hashCode.Equals(markOperation.GetHashCode().ToString()))
                {
                    return markOperation;
                }
            }
            return null;
        }

        /// <summary>
        /// Returns the first cut whose GetHashCode text equals hashCode, or null when none does.
        /// </summary>
        private Cutoperation GetCutOperation(CutoperationCollection cutOperations, string hashCode)
        {
            foreach (Cutoperation cutoperation in cutOperations)
            {
                if (hashCode.Equals(cutoperation.GetHashCode().ToString()))
                {
                    return cutoperation;
                }
            }
            return null;
        }

        /// <summary>
        /// Updates the Plot Label for the selected products.
        /// </summary>
        /// <param name="plotLabel">The new plot label</param>
        public void UpdatePlotLabel(string plotLabel)
        {
            // Set when any product ends up with a different label.
            bool foundChange = false;

            // An empty label means the label is generated from each product's length.
            if (plotLabel.Length == 0)
            {
                plotLabel = AUTO_GEN_PLOT;
            }

            //if there are more than one product, then add _1 at the end
            if (GetSelectedProducts().Count > 1 && plotLabel != AUTO_GEN_PLOT)
            {
                plotLabel += "_1";
            }

            // The collection is built once when the loop starts, so editing selectedPlotLabels
            // inside it does not change which products are visited.
            foreach (Product product in GetSelectedProducts())
            {
                /* Modify the selected collection of plot labels based on new plot labels */
                this.selectedPlotLabels.Remove(product.PlotLabel);

				// Removing the old label just before keeps the selection list free of the label
				// being replaced.
				string optiPlot = plotLabel;
				
                // In automatic mode the label is the length description without its leading space,
                // so " 14'" gives "14'".
                if (optiPlot == AUTO_GEN_PLOT) 
                {
					string tmpPlot = product.LengthDescription;

					optiPlot = tmpPlot.TrimStart(' ');
				}

				// Passing the product's own label lets it keep that label; any other label already
				// used in the product type gets a numeric suffix.
				optiPlot = GetUniquePlotLabel(product.PlotLabel, optiPlot);

				if (optiPlot != product.PlotLabel)
				{
					foundChange = true;
				}

				product.PlotLabel = optiPlot;
				product.EntityAction = product.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
                // Adds the new label so the selection still covers this product after renaming.
                this.selectedPlotLabels.Add(product.PlotLabel);
            }

			if (foundChange)
			{
				this.materialListHasChanged = true;
			}
		}

		/// <summary>
		/// Returns plotLabel unchanged if it is the product's own label or is unused; otherwise
		/// numbers it with "_" starting from 1.
		/// </summary>
		public string GetUniquePlotLabel(string originalPlotLabel, string plotLabel)
		{
            if (originalPlotLabel != plotLabel && IsPlotLabelExists(plotLabel))
            {
                return GetUniquePlotLabel(originalPlotLabel, plotLabel, "_", 0);
            }
            return plotLabel;
		}

		/// <summary>
		/// Loops building candidates until one is unused or equals originalPlotLabel; "A" becomes
		/// "A_1", "A_5" jumps to "A_6", and "A_B" becomes "A_B_1".
		/// </summary>
		public string GetUniquePlotLabel(string originalPlotLabel, string plotLabel, string delimiter, int namingCount)
		{
            string newLabel;

            //loop until it's unique
			do
			{
                //increment the label's naming count
				namingCount++;
                // Splits on each character of the delimiter; a trailing number is treated as an
                // existing counter.
                string[] splittedArray = plotLabel.Split(delimiter.ToCharArray());
                if (splittedArray.Length > 1)
                {
                    int label; string lastString = "";
                    // Only the last piece is tested, so "A_2_X" is treated as non-numeric and
                    // becomes "A_2_X_1".
                    bool digit = Int32.TryParse(splittedArray[splittedArray.GetUpperBound(0)], out label);
                    if (digit)
                    {
                        for (int i = 0; i < splittedArray.GetUpperBound(0); i++)
                        {
                            lastString += splittedArray[i];
                            lastString += delimiter;
                        }
                        // Starts numbering past an existing counter; since label does not change
                        // between passes, later passes just increment namingCount.
                        if (namingCount < label)
                        {
                            namingCount = label + 1;
                        }
                    }
                    else
                    {
                        lastString = plotLabel + delimiter;
                    }
                    newLabel = lastString + namingCount.ToString();
                }
                else
                {
                    newLabel = plotLabel + delimiter + namingCount.ToString();
                }
			} while (newLabel != originalPlotLabel && IsPlotLabelExists(newLabel));

            return newLabel;
		}

		/// <summary>
		/// Update the products selected with new product id and product name
		/// </summary>
		/// <param name="productId"></param>
		/// <param name="prodDesc"></param>
		public void UpdateProduct(int productId, string prodDesc)
		{
            // Sets the new product id and name on every selected product, but raises the change
            // flag only when the id differs; a name change alone does not raise it.
            foreach (Product product in GetSelectedProducts())
            {
                // ProductID is stored as a string and parsed here, so it must hold an integer.
                if (productId != Int32.Parse(product.ProductID))
                {
                    materialListHasChanged = true;
                }
                product.ProductID = productId.ToString();
                product.ProductName = prodDesc;
                product.EntityAction = product.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
            }
        }

		public PSJData ProductPSJData
		{
			get { return this.productPSJData; }
			set { this.productPSJData = value; }
		}

		public bool IsPlotLabelExists(string pltLbl)
		{
            // Checks uniqueness only among products of CurrentProductID, so the same label under
            // another product id does not count.
            ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
            return (productByID.FindBy("PlotLabel", pltLbl).Count > 0);
		}

		public virtual bool AnyItemsSelected() 
		{
			// Returns false when the selection list is null, since GetSelectedProducts then
			// returns an empty collection.
			ProductCollection products = GetSelectedProducts();

			return (products != null && products.Count > 0);
		}

		public virtual string GetShortestSelectedLength()
		{
			// -1 marks that no product has been seen yet; with no selection an empty string is
			// returned.
			decimal shortestLength = -1;
			string description = "";
			ProductCollection products = GetUniqueProductCollection(GetSelectedProducts());

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					// Strict comparison keeps the first product among equal shortest lengths.
					if (shortestLength == -1 || shortestLength > product.DecimalLength)
					{
						shortestLength = product.DecimalLength;
						description = product.LengthDescription;
					}
				}
			}
			return description;
		}

		public virtual int GetSmallestQuantity()
		{
			// Stays -1 when nothing is selected, so callers can tell an empty selection apart.
			int qty = -1;
			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					if (qty == -1 || qty > product.ProductQuantity)
					{
						qty = product.ProductQuantity;
					}
				}
			}
			return qty;
		}

		/// <summary>
		/// Get the length descrption of a selected product if count = 1; else get the LABEL_FOR_MULTI
		/// </summary>
		/// <returns></returns>
		public string GetCurrentSelectedLength()
		{
			// Zero products also return the multi-selection text, not an empty string.
			ProductCollection products = GetSelectedProducts();

			if (products.Count == 1)
			{
				return products[0].LengthDescription;
			}
			else
			{
				return LABEL_FOR_MULTI;
			}
		}

		/// <summary>
		/// Get the quantity of a selected product if count = 1; else get the LABEL_FOR_MULTI
		/// </summary>
		/// <returns></returns>
		public string GetCurrentSelectedQty()
		{
			ProductCollection products = GetSelectedProducts();

			if (products.Count == 1)
			{
				return products[0].ProductQuantity.ToString();
			}
			else
			{
				return LABEL_FOR_MULTI;
			}
		}

		/// <summary>
		/// Get the plot label of a selected product if count = 1; else get the LABEL_FOR_MULTI
		/// </summary>
		/// <returns></returns>
		public string GetCurrentSelectedPlotLabel()
		{
			ProductCollection products = GetSelectedProducts();

			if (products.Count == 1)
			{
				return products[0].PlotLabel;
			}
			else
			{
				return LABEL_FOR_MULTI;
			}
		}

		/// <summary>
		/// Get the product name of the first selected product
		/// </summary>
		/// <returns></returns>
		public string GetCurrentSelectedProduct()
		{
			// Requires at least one selected product, since it reads index 0 directly.
			ProductCollection products = GetSelectedProducts();

			return products[0].ProductName;

		}

		/// <summary>
		/// Pull the MLI based on ProductID and plotLabel. Create a new Product with the plotLabel and 
		/// set the qty. Also make a deep copy of the operations and add these to the collection.
		/// </summary>
		/// <param name="oldPlotLabel"></param>
		/// <param name="newPlotLabel"></param>
		/// <param name="newQuantity"></param>
		/// <param name="copyOperation"></param>
		public void CloneMLI(string oldPlotLabel, string newPlotLabel, int newQuantity, bool copyOperation)
		{
            // Copies the first product with oldPlotLabel in the current product type; nothing
            // happens if none is found, and this method does not raise the change flag.
            ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
            ProductCollection productsToSplit = productByID.FindBy("PlotLabel", oldPlotLabel) as ProductCollection;

			if (productsToSplit != null && productsToSplit.Count > 0)
			{
				Product productToSplit = productsToSplit[0];
				// A deep copy lets the new item's operations be cleared or edited without touching
				// the original's.
				Product newProduct = productToSplit.DeepCopy() as Product;

				newProduct.PlotLabel = newPlotLabel;
				newProduct.ProductQuantity = newQuantity;

				if (copyOperation == false)
				{
					// Clearing only the copy's lists; the original's operations are handled by
					// UpdateSplitOriginal.
					newProduct.CutOperations.Clear();
					newProduct.MarkOperations.Clear();
				}

				// Marked Insert because the copy has never been saved.
				newProduct.EntityAction = EntityAction.Insert;

				this.job.ProductCollection.Add(newProduct);
			}
		}
		

		/// <summary>
		/// Split editting the quantities of the original product. If copyOperations is not selected
		/// then make the MarkOperations/CutOperations Delete
		/// </summary>
		/// <param name="plotLabel"></param>
		/// <param name="newQty"></param>
		/// <param name="copyOperation"></param>
		public void UpdateSplitOriginal(string plotLabel, int newQty, bool copyOperation)
		{
            // Updates the first product with plotLabel; together with CloneMLI a quantity of 10
            // can be split by giving the clone 4 and this method 6.
            ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
            ProductCollection productsToSplit = productByID.FindBy("PlotLabel", plotLabel) as ProductCollection;

			if (productsToSplit != null && productsToSplit.Count > 0)
			{
				Product productToSplit = productsToSplit[0];
				productToSplit.ProductQuantity = newQty;

				if (copyOperation == false)
				{
					// Marks every operation Delete, including ones still in Insert state.
					foreach (Markoperation markOp in productToSplit.MarkOperations)
					{
						markOp.EntityAction = EntityAction.Delete;
					}

					foreach (Cutoperation cutOp in productToSplit.CutOperations)
					{
						cutOp.EntityAction = EntityAction.Delete;
					}
				}

				// A product already Insert or Delete keeps that state.
				if (productToSplit.EntityAction != EntityAction.Insert &&
						productToSplit.EntityAction != EntityAction.Delete)
				{
					productToSplit.EntityAction = EntityAction.Update;
				}
			}
			// Raised even when no product with this label was found.
			this.materialListHasChanged = true;
		}

		/// <summary>
		/// Delete operation based on plotLabel.
		/// </summary>
		/// <param name="plotLabel"></param>
		public void DeleteMLIByPlotLabel(string plotLabel)
		{
            // Deletes by label within the current product type, regardless of the current
            // selection.
            ProductCollection productByID = this.job.ProductCollection.FindBy("ProductID", this.CurrentProductID) as ProductCollection;
            ProductCollection productsToDelete = productByID.FindBy("PlotLabel", plotLabel) as ProductCollection;

			this.DeleteMLIs(productsToDelete);
			this.materialListHasChanged = true;
		}

		public void DeleteSelectedMLI()
		{
			ProductCollection productsToDelete = GetSelectedProducts();

			this.DeleteMLIs(productsToDelete);
			this.materialListHasChanged = true;
		}

		/// <summary>
		/// Adds one cut operation per selected product; the x position goes into AdjustedX, while X
		/// is left unset.
		/// </summary>
		public void AddHoleToSelectedMLI(double xPosition, double yPosition, double diameter, double length, double width, string holeType)
		{
			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					Cutoperation cutOp = new Cutoperation();
					cutOp.Y = yPosition.ToString();
					// A round hole stores only a diameter; every other type is stored with length
					// and width.
					if (holeType == Modules.Jobs.Helper.JobImporting.ARCHICAD_CUT_OPERATIONS.roundCut.Description)
					{
						cutOp.Diameter = diameter.ToString();
					}
					else //rect or oval
					{
						cutOp.Length = length.ToString();
						cutOp.Width = width.ToString(); ;
					}
					cutOp.CutType = holeType;
					cutOp.EntityAction = EntityAction.Insert;
					cutOp.Angle = "";
					cutOp.Bevel = "";
					cutOp.AdjustedX = xPosition.ToString();

					product.CutOperations.Add(cutOp);

					// Only Insert and Update are kept; any other state, including Delete, becomes
					// Update.
					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}
				}
			}
			this.materialListHasChanged = true;
		}

		/// <summary>
		/// A second position of 0 makes BuildNewMark create a single mark instead of a double one.
		/// </summary>
		public void AddMarkToSelectedMLI(double firstMarkPosition, double secondMarkPosition)
		{
			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					product.MarkOperations.Add(BuildNewMark(firstMarkPosition, secondMarkPosition));

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}
				}
			}
			this.materialListHasChanged = true;
		}

		public void AddMarkToEndOfSelectedMLI()
		{
            AddMarkToEndOfMLList(GetSelectedProducts());
        }

        public void AddMarkToEndMLIByPlotLabel(string plotLabel)
        {
            AddMarkToEndOfMLList(GetProductByPlotLabel(plotLabel));
        }

        /// <summary>
        /// Places a single mark at each product's DecimalLength, that is, at the end of the board.
        /// </summary>
        public void AddMarkToEndOfMLList(ProductCollection products)
        {
            if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
                    // DecimalLength is a decimal and is cast to double for the mark position.
                    product.MarkOperations.Add(BuildNewMark((double)product.DecimalLength, 0)); 

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}
				}
			}
			this.materialListHasChanged = true;
        }

		public void AddLabelToSelectedMLI(double labelPosition, string labelText, string labelType)
		{
			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					product.MarkOperations.Add(BuildNewLabel(labelPosition, labelText, labelType));

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}
				}
			}
			this.materialListHasChanged = true;
		}

		public void AddLabelToEndOfSelectedMLI(string labelText, string labelType)
		{
            AddLabelToEndOfMLList(GetSelectedProducts(), labelText, labelType);
		}

        public void AddLabelToEndMLIByPlotLabel(string plotLabel, string labelText, string labelType)
        {
            AddLabelToEndOfMLList(GetProductByPlotLabel(plotLabel), labelText, labelType);
        }

        public void AddLabelToEndOfMLList(ProductCollection products, string labelText, string labelType)
        {
            // An empty or null label type falls back to the accessory label type.
            labelType = string.IsNullOrEmpty(labelType) ? Modules.Jobs.Helper.JobImporting.ARCHICAD_MARK_OPERATIONS.accessoryLabel.Description : labelType;
            if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
                    // Places the label END_OF_BOARD_LABEL_OFFSET past the board end, so a 3048
                    // board gets its label at 3068.
                    product.MarkOperations.Add(BuildNewLabel((double)product.DecimalLength + END_OF_BOARD_LABEL_OFFSET, labelText, labelType));

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}
				}
			}
            this.materialListHasChanged = true;
        }

		/// <summary>
		/// Updates the end cut angles for the currently selected MLI.  If there are existing
		/// endcuts of the correct type (left/right) then that endcut is updated, otherwise
		/// new endcuts are created. For angles over 90, endcut
		/// positions are set at the end of the board.
		/// </summary>
		/// <param name="newFrontAngle">The angle for the front end cut</param>
		/// <param name="newBackAngle">The angle for the back end cut</param>
		public void UpdateEndcutAnglesForSelectedMLI(double newFrontAngle, double newBackAngle)
		{
			// Sets "RE" cuts to the front angle and "LE" cuts to the back angle on each selected
			// product, adding a cut where a product has none of that type.
			bool foundChange = false;
			// True means no matching cut has been seen yet, so one must be added.
			Boolean foundFrontEndCut = true;
			Boolean foundBackEndCut = true;
			double frontEndCutPosition = 0;
			double frontEndCutThickness = 0;
			double backEndCutPosition = 0;
			double backEndCutThickness = 0;
			// The product depth from the design service is converted from inches to millimeters; a
			// depth of 1.5 gives 38.1.
			double productDepth = UnitConversion.GetInstance().Convert(
				designService.GetProductProperties(CurrentProductID.ToString()).ProductDepth,
				UOM.inch.Name.ToString(),
				MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString());

			// prepare for an angle special case (need to cut on end of the board)
			if (newFrontAngle > 90)
			{
				// Cut positions stay 0 unless the angle exceeds 90, in which case the cut sits at
				// the product depth.
				frontEndCutPosition = productDepth;
			}
			if (newBackAngle > 90)
			{
				backEndCutPosition = productDepth;
			}

			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					// Reset for each product, since each needs its own "RE" and "LE" cuts.
					foundFrontEndCut = true;
					foundBackEndCut = true;
					if (product.CutOperations != null)
					{
						foreach (Cutoperation cutOp in product.CutOperations)
						{
							if (cutOp.CutType == "RE")
							{
								// Angles are compared as strings, so the change test depends on
								// the text the stored angle was written with.
								if (cutOp.Angle != newFrontAngle.ToString())
								{
									foundChange = true;
								}
								cutOp.X = frontEndCutPosition.ToString();
								cutOp.Angle = newFrontAngle.ToString();
								// Keeps Insert for cuts not yet saved; others become Update.
								cutOp.EntityAction = cutOp.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
								foundFrontEndCut = false;
							}

							if (cutOp.CutType == "LE")
							{
								if (cutOp.Angle != newBackAngle.ToString())
								{
									foundChange = true;
								}
								cutOp.X = backEndCutPosition.ToString();
								cutOp.Angle = newBackAngle.ToString();
								cutOp.EntityAction = cutOp.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
								foundBackEndCut = false;
							}
						} // each cutOp

					} // has CutOperations

					if (foundFrontEndCut == true)
					{
						// New cuts get bevel 0 and thickness 0.
						product.CutOperations.Add(BuildNewEndCut("RE", newFrontAngle, 0, frontEndCutPosition, frontEndCutThickness));
						foundChange = true;
					}

					if (foundBackEndCut == true)
					{
						product.CutOperations.Add(BuildNewEndCut("LE", newBackAngle, 0, backEndCutPosition, backEndCutThickness));
						foundChange = true;
					}

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}

					// Once any product has changed, the flag is raised on this and every later
					// pass.
					if (foundChange)
					{
						this.materialListHasChanged = true;
					}

				} // each product
			} // has products
		}


		/// <summary>
		/// Updates the end cut bevels for the currently selected MLI.  If there are existing
		/// endcuts of the correct type (left/right) then that endcut is updated, otherwise
		/// new endcuts are created.
		/// </summary>
		/// <param name="newFrontBevel"></param>
		/// <param name="newBackBevel"></param>
		public void UpdateEndcutBevelsForSelectedMLI(double newFrontBevel, double newBackBevel)
		{
			// Same pattern as the angle method, but writes bevels and the Y thickness and leaves
			// existing angles alone.
			bool foundChange = false;
			Boolean foundFrontEndCut = true;
			Boolean foundBackEndCut = true;
			double frontEndCutPosition = 0;
			double frontEndCutThickness = 0;
			double backEndCutPosition = 0;
			double backEndCutThickness = 0;
			// The product width is converted from inches to millimeters and used as the thickness
			// for bevels over 90.
			double productWidth = UnitConversion.GetInstance().Convert(
				designService.GetProductProperties(CurrentProductID.ToString()).ProductWidth,
				UOM.inch.Name.ToString(),
				MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString());

			// prepare for an angle special case (need to cut on end of the board)
			if (newFrontBevel > 90)
			{
				frontEndCutThickness = productWidth;
			}

			if (newBackBevel > 90)
			{
				backEndCutThickness = productWidth;
			}

			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					foundFrontEndCut = true;
					foundBackEndCut = true;
					if (product.CutOperations != null)
					{
						foreach (Cutoperation cutOp in product.CutOperations)
						{
							if (cutOp.CutType == "RE")
							{
								if (cutOp.Bevel != newFrontBevel.ToString())
								{
									foundChange = true;
								}
								// Overwrites Y with 0 unless the bevel exceeds 90.
								cutOp.Y = frontEndCutThickness.ToString();
								cutOp.Bevel = newFrontBevel.ToString();
								cutOp.EntityAction = cutOp.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
								foundFrontEndCut = false;
							}

							if (cutOp.CutType == "LE")
							{
								if (cutOp.Bevel != newBackBevel.ToString())
								{
									foundChange = true;
								}
								cutOp.Y = backEndCutThickness.ToString();
								cutOp.Bevel = newBackBevel.ToString();
								cutOp.EntityAction = cutOp.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
								foundBackEndCut = false;
							}
						} // each cutOp
					} // has CutOperations

					if (foundFrontEndCut == true)
					{
						// New cuts get angle 0, position 0 and the computed thickness.
						product.CutOperations.Add(BuildNewEndCut("RE", 0, newFrontBevel, frontEndCutPosition, frontEndCutThickness));
						foundChange = true;
					}

					if (foundBackEndCut == true)
					{
						product.CutOperations.Add(BuildNewEndCut("LE", 0, newBackBevel, backEndCutPosition, backEndCutThickness));
						foundChange = true;
					}

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}

					if (foundChange)
					{
						this.materialListHasChanged = true;
					}

				} // each product
			} // has products
		}


		/// <summary>
		/// Applies a job-trim suffix to each unique selected product's plot label, with isNegative
		/// choosing the subtract or add delimiter.
		/// </summary>
		public void UpdatePlotLabelForJobTrim(bool isNegative)
		{
			bool foundChange = false;
			// Deduplicated so a product is not relabelled twice, which would bump its counter
			// twice.
			ProductCollection products = GetUniqueProductCollection(GetSelectedProducts());

			if (products != null && products.Count > 0)
			{
				foreach (Product product in products)
				{
					this.selectedPlotLabels.Remove(product.PlotLabel);

					// Returns a label unique within the current product type.
					string newJTLabel = this.GetNewJTLabel(product.PlotLabel, isNegative);

					if (newJTLabel != product.PlotLabel)
					{
						foundChange = true;
					}

					product.PlotLabel = newJTLabel;

					if (product.EntityAction != EntityAction.Insert && product.EntityAction != EntityAction.Update)
					{
						product.EntityAction = EntityAction.Update;
					}

					this.selectedPlotLabels.Add(product.PlotLabel);
				}
			}

			if (foundChange)
			{
				this.materialListHasChanged = true;
			}
		}

		/// <summary>
		/// Appends the configured delimiter and suffix to each selected label; with "-" and "R",
		/// "A" becomes "A-R", and a second call gives "A-R-R".
		/// </summary>
		public void UpdatePlotLabelForAutoRounding()
		{
            string autoRoundingDelimiter = this.ConfigService.GetConfigValue(Constants.Configs.AutoRoundingDelimiter.Name).NewValue;
            string autoRoundingSuffix = this.ConfigService.GetConfigValue(Constants.Configs.AutoRoundingSuffix.Name).NewValue; ;

			ProductCollection products = GetSelectedProducts();

            if (products != null && products.Count > 0)
            {
                foreach (Product product in GetSelectedProducts())
                {
                    this.selectedPlotLabels.Remove(product.PlotLabel);

                    string incomingPlot = product.PlotLabel;

                    // Uniqueness is checked against the product's own label, so a clash adds a
                    // numeric suffix.
                    product.PlotLabel = GetUniquePlotLabel(product.PlotLabel, incomingPlot + autoRoundingDelimiter + autoRoundingSuffix);
                    product.EntityAction = product.EntityAction != EntityAction.Insert ? EntityAction.Update : EntityAction.Insert;
                    this.selectedPlotLabels.Add(product.PlotLabel);
                }
            }
			// Raised whenever this method runs, even with no selection.
			this.materialListHasChanged = true;
        }

		/// <summary>
		/// Accepts empty text, or text with none of the characters @ . , ! / \; in both cases the
		/// length must be at most 100, so "Trim 3" passes and "a.b" fails.
		/// </summary>
		public bool ValidateLabelText(string labelText)
		{
			if ((labelText.Length == 0 ||
				labelText.IndexOfAny("@.,!/\\".ToCharArray()) == -1) &&
				(labelText.Length <= 100))
			{
				return true;
			}

			return false;
		}

		/// <summary>
		/// Returns false if the proposed hole's bounding box overlaps any existing hole on the
		/// selected products; end cuts are skipped.
		/// </summary>
		public bool ValidateNoHoleOverlaps(double holeHeight, 
											double holeLength, 
											double holeDistanceFromEnd, 
											double holeDistanceFromEdge)
		{
			double holeTop, holeBottom, holeLeft, holeRight;
			double existHoleLeft, existHoleRight, existHoleTop, existHoleBottom;
			double existDiameter, existLength, existWidth;

			// Top is the smaller edge coordinate and left the larger end coordinate, so a hole of
			// length 50 at 100 spans right 75 to left 125.
			holeTop = holeDistanceFromEdge - (holeHeight / 2);
			holeBottom = holeDistanceFromEdge + (holeHeight / 2);
			holeLeft = holeDistanceFromEnd + (holeLength / 2);
			holeRight = holeDistanceFromEnd - (holeLength / 2);

			ProductCollection products = GetSelectedProducts();

			if (products != null && products.Count > 0)
			{
				foreach (Product product in GetSelectedProducts())
				{
					foreach (Cutoperation cutOp in product.CutOperations)
					{

						if (cutOp.CutType != "RE" && cutOp.CutType != "LE")
						{

							existHoleLeft = 0;
							existHoleRight = 0;
							existHoleBottom = 0;
							existHoleTop = 0;

							// Existing holes are read from the X and Y strings.
							double existDistanceFromEnd = double.Parse(cutOp.X);
							double existDistanceFromEdge = double.Parse(cutOp.Y);

							switch (cutOp.CutType)
							{
								// Round holes are checked by their bounding square: diameter 20 at
								// 130 spans right 120 to left 140.
								case "RND":
									existDiameter = double.Parse(cutOp.Diameter) / 2;
									existHoleLeft = existDistanceFromEnd + existDiameter;
									existHoleRight = existDistanceFromEnd - existDiameter;
									existHoleTop = existDistanceFromEdge - existDiameter;
									existHoleBottom = existDistanceFromEdge + existDiameter;
									break;
								case "RECT":
								case "OVAL":
									existLength = double.Parse(cutOp.Length);
									existWidth = double.Parse(cutOp.Width);
									existHoleLeft = existDistanceFromEnd + (existLength / 2);
									existHoleRight = existDistanceFromEnd - (existLength / 2);
									existHoleTop = existDistanceFromEdge - (existWidth / 2);
									existHoleBottom = existDistanceFromEdge + (existWidth / 2);
									break;
								default:
									break;
							}
							// Boxes count as separate if one lies wholly beside, above or below
							// the other; edges that only touch are not an overlap. With the
							// examples above and equal vertical ranges, 75 < 140 and 125 > 120, so
							// false is returned.
							if (!(holeRight >= existHoleLeft || 
									holeLeft <= existHoleRight || 
									holeBottom <= existHoleTop || 
									holeTop >= existHoleBottom))
							{
								return false;
							}
						}
					}
				}
			}

			return true;
		}

		/// <summary>
		/// Returns the text unchanged; callers route lengths through it before storing.
		/// </summary>
		public string FormatLengthForDB(string length)
		{
			return length;
		}

		public decimal ConvertStringToDecimal(string input)
		{
			// Parses with an empty unit name, then converts inches to millimeters, so text that
			// parses to 12 inches gives 304.8.
			string converted = StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(input, "");
			double convertedDecimal = Convert.ToDouble(converted);
			double convertedMillimeters = UnitConversion.GetInstance().Convert(convertedDecimal, UOM.inch.Name.ToString(), MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString());
			return Convert.ToDecimal(convertedMillimeters);
		}

		//**********  Private Methods *************//
        private void DeleteMLIs(ProductCollection products)
        {
            // Marks every product Delete whatever its current state, including Insert.
            if (products != null && products.Count > 0)
            {
                foreach (Product productItem in products)
                {
                    productItem.EntityAction = EntityAction.Delete;
                }
            }
        }

		/// <summary>
		/// firstPosition becomes X1; a nonzero second position adds X2 and switches to a double
		/// mark.
		/// </summary>
		private Markoperation BuildNewMark(double firstPosition, double secondPosition)
		{
			Markoperation newMark = new Markoperation();

			newMark.X1 = firstPosition.ToString();
			newMark.MarkType = Modules.Jobs.Helper.JobImporting.ARCHICAD_MARK_OPERATIONS.singleMark.Description;

			// Zero means no second mark, so a second mark exactly at position 0 cannot be
			// expressed.
			if (secondPosition != 0)
			{
				//2nd mark is selected
				newMark.X2 = secondPosition.ToString();
				newMark.MarkType = Modules.Jobs.Helper.JobImporting.ARCHICAD_MARK_OPERATIONS.doubleMark.Description;
			}

			newMark.Justification = Modules.Jobs.Helper.JobImporting.ARCHICAD_MARK_JUSTIFICATION.centered.Description;
			newMark.EntityAction = EntityAction.Insert;

			return newMark;
		}

		/// <summary>
		/// Labels are built as mark operations carrying text, with the given type and left
		/// justification.
		/// </summary>
		private Markoperation BuildNewLabel(double position, string text, string type)
		{
			Markoperation newMark = new Markoperation();

			newMark.X1 = position.ToString();
			newMark.Label = text;
			newMark.MarkType = type;
			newMark.Justification = Modules.Jobs.Helper.JobImporting.ARCHICAD_MARK_JUSTIFICATION.left.Description; // make sure the label always stays at the end
			newMark.EntityAction = EntityAction.Insert;

			return newMark;
		}

		/// <summary>
		/// Builds a new "RE" or "LE" cut in Insert state with the given angle, bevel and position
		/// stored as strings.
		/// </summary>
		private Cutoperation BuildNewEndCut(string type, double angle, double bevel, double x, double y)
		{
			Cutoperation newCutOp = new Cutoperation();

			newCutOp.X = x.ToString();
			newCutOp.Y = y.ToString();
			newCutOp.CutType = type;
			newCutOp.EntityAction = EntityAction.Insert;
			newCutOp.Angle = angle.ToString();
			newCutOp.Bevel = bevel.ToString();

			return newCutOp;
		}

		/// <summary>
		/// Adds or increments the job-trim suffix; with a delimiter "+" and suffix "S", "A" becomes
		/// "A+S", "A+S" becomes "A+S2", and "A+S2" becomes "A+S3".
		/// </summary>
		private string GetNewJTLabel(string oldLabel, bool isNegative)
		{
			string actualOldLabel = oldLabel;
			string newLabel = "";
			string label_suffix = ConfigService.GetConfigValue(Constants.Configs.JobTrimSuffix.Name).NewValue;
			string label_delimiter = "";

			if (isNegative)
			{
				// The subtract or add delimiter is placed in front of the configured suffix.
				label_suffix = this.ConfigService.GetConfigValue(Constants.Configs.JobTrimSubDelimiter.Name).NewValue + label_suffix;
			}
			else
			{
				label_suffix = this.ConfigService.GetConfigValue(Constants.Configs.JobTrimAddDelimiter.Name).NewValue + label_suffix;
			}

			label_suffix = label_delimiter + label_suffix;

			// When the label already carries the suffix, its trailing counter is incremented;
			// otherwise the suffix is appended.
			if (label_suffix.Length > 0 && oldLabel.Contains(label_suffix))
			{
				string SuffixString = label_suffix;
                string NumberString = "";
				// Reads the digits directly after the first occurrence of the suffix; with none,
				// the count is taken as 1, so the next label ends in 2.
				string LastString = oldLabel.Substring(oldLabel.IndexOf(label_suffix) + label_suffix.Length);
				int outComeNumber = 1;

                if (LastString != string.Empty)
                {
                    foreach (char c in LastString)
                    {
                        if (!char.IsDigit(c))
                        {
                            break;
                        }
                        NumberString += c;
                    }
                    if (NumberString.Length > 0)
                    {
                        outComeNumber = Int32.Parse(NumberString);
                        // The old number is folded into the text to replace, so "+S2" becomes
                        // "+S3" rather than "+S32".
                        label_suffix += outComeNumber.ToString();
                    }
                }
                SuffixString += (outComeNumber + 1).ToString();
				// Replace changes every occurrence of the old suffix text in the label.
				newLabel = oldLabel.Replace(label_suffix, SuffixString);
			}
			else
			{
				newLabel = oldLabel + label_suffix;
			}

			// Keeps the result unique within the current product type, allowing the product's own
			// label.
			return GetUniquePlotLabel(actualOldLabel, newLabel);
		}

		/// <summary>
		/// Requires the text to contain a foot mark; returns bare feet as text, rounded up to a
		/// whole foot or, for the even-foot type, to an even foot.
		/// </summary>
		private string SetWholeorEvenFoot(string newlength, Constants.EditTypes roundType)
		{
			// Takes the part before the first foot mark, so "13'6"" gives "13".
			string wholeorEvenFootString = newlength.Substring(0, newlength.IndexOf("'")).Trim();
            double decimalNewLength = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(newlength, UOM.inch.Name));
			double decimalWholeorEvenFoot = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(wholeorEvenFootString, UOM.inch.Name));
			int newWholeorEvenFoot = 0;
            // Rounds up when the total has extra inches or is odd: "13'6"" is 162 against 156
            // inches, so 13 becomes 14, while "12'" stays 12.
            if ((decimalNewLength % 2 != 0) || (decimalNewLength != decimalWholeorEvenFoot))
            {
                // The foot part must be an integer for this conversion.
                wholeorEvenFootString = Convert.ToString(Convert.ToInt32(wholeorEvenFootString) + 1);
            }

			switch (roundType)
			{
				// Whole-foot rounding stops here, so "13'" stays "13".
				case Constants.EditTypes.RoundUpToWholeFootAndMark:
					return wholeorEvenFootString;
				case Constants.EditTypes.RoundToEvenFoot:
					newWholeorEvenFoot = Convert.ToInt32(wholeorEvenFootString);
					// An odd foot count is raised to the next even one: 13 becomes 14, and 14 is
					// returned as is.
					if (newWholeorEvenFoot % 2 != 0)
					{
						do
						{
							newWholeorEvenFoot++;
						} while (newWholeorEvenFoot % 2 != 0);

						return Convert.ToString(newWholeorEvenFoot);
					}
					break;
			}
			return wholeorEvenFootString;
		}

		#endregion
	}
}
