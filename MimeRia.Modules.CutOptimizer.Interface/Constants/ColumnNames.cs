/*
 * Holds the string names of grid columns and properties that the Cut Optimizer screens refer to,
 * grouped by grid: available jobs, available products, products in a batch, scenarios and the
 * consider list. Each member is a compile-time constant, so its value is copied into any assembly
 * that uses it.
 */
using System.Collections.Generic;

namespace MimeRia.Modules.CutOptimizer.Interface.Constants
{
    /// <summary>
    /// Constant column names used in the UI
    /// </summary>
    public class ColumnNames
    {
        // Available Jobs Grid columns

        public const string AvailableJobsGridCheckboxColumn = "IsSelected";

        // Available Products Grid columns

        public const string AvailableProductsGridCheckboxColumn = "IsSelected";

        /// <summary>
        /// These three names and the checkbox constant above them are the same as "IsSelected" in
        /// other groups, yet each is its own constant, so changing one value leaves the others
        /// unchanged.
        /// </summary>
        public const string AvailableJobsGridIdColumn = "JobID";
        public const string AvailableJobsGridBatched = "ImageIcon";
        public const string AvailableProductsGridIdColumn = "ProductID";
        public const string AvailableProductsGridIsCuttableColumn = "IsCuttable";

        /// <summary>
        /// The same three values appear again for the products-in-batch grid; editing these does
        /// not change those.
        /// </summary>
        public const string AvailableProductsGridLengthDescriptionColumn = "LengthDescription";
        public const string AvailableProductsGridDecimalLengthColumn = "LinearFootage";
        public const string AvailableProductsGridLengthInFeetColumn = "LengthInFeet";

        // Products in Batch Grid column

        public const string ProductsInBatchGridLengthDescriptionColumn = "LengthDescription";
        /// <summary>
        /// The decimal-length column is named "LinearFootage" here, while the consider list uses
        /// "DecimalLength" for its decimal length.
        /// </summary>
        public const string ProductsInBatchGridDecimalLengthColumn = "LinearFootage";
        public const string ProductsInBatchGridLengthInFeetColumn = "LengthInFeet";

        // Products in Batch Grid expression columns

        public const string ProductCalculatedBundleCountProperty = "CalculatedBundleCount";
        /// <summary>
        /// Pairs with the property above: one name is the underlying value and the other the column
        /// shown to the user.
        /// </summary>
        public const string ProductCalculatedBundleCountDisplayColumn = "CalculatedBundleCountDisplay";

        // Scenarios Grid columns

        public const string ScenariosGridScenarioIDColumn = "ScenarioID";
        /// <summary>
        /// Each scenario length comes as a pair, a plain name and an "InFeet" name, for cut, waste,
        /// drops, blocking and prepull.
        /// </summary>
        public const string ScenariosGridCutLengthColumn = "CutLength";
        public const string ScenariosGridCutLengthInFeetColumn = "CutLengthInFeet";
        public const string ScenariosGridWasteLengthColumn = "WasteLength";
        public const string ScenariosGridWasteLengthInFeetColumn = "WasteLengthInFeet";
        public const string ScenariosGridDropsLengthColumn = "DropsLength";
        public const string ScenariosGridDropsLengthInFeetColumn = "DropsLengthInFeet";
        public const string ScenariosGridBlockingLengthColumn = "BlockingLength";
        public const string ScenariosGridBlockingLengthInFeetColumn = "BlockingLengthInFeet";
        public const string ScenariosGridPrepullLengthColumn = "PrepullLength";
        public const string ScenariosGridPrepullLengthInFeetColumn = "PrepullLengthInFeet";
        /// <summary>
        /// Same value as both grids' checkbox columns.
        /// </summary>
        public const string ScenariosGridIsSelectedColumn = "IsSelected";

        // Consider List Grid columns

        public const string ConsiderListGridQuantityColumn = "Quantity";
        public const string ConsiderListGridDecimalLengthColumn = "DecimalLength";
        public const string ConsiderListGridLengthInFeetColumn = "LengthInFeet";
        public const string ConsiderListGridIsConsideredColumn = "IsConsidered";
        /// <summary>
        /// Pairs with IsConsidered in the same way as the bundle-count property and display column.
        /// </summary>
        public const string ConsiderListGridIsConsideredDisplayColumn = "IsConsideredDisplay";
        public const string ConsiderListGridLocationColumn = "Location";

        /// <summary>
        /// These two stand outside the grid groups above, so no grid is tied to them here.
        /// </summary>
        public const string OutfeedOptimization = "OutfeedOptimization";
        public const string JobType = "JobType";

    }
}
