/*
 * Records the outcome of one scenario for a product: its id, validity, the settings it was run
 * with, the inventory piece count, and five result categories (cuts, waste, drops, blocking and
 * prepull), each given as a piece count, a length and a percentage. All members are plain stored
 * values; nothing here derives a percentage from a length or checks that the categories add up, so
 * whoever builds a Scenario must fill them consistently.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class Scenario : bribeLioBusinessEntityBase
    {
        /// <summary>
        /// ProductID is an int here, while Product and ProductProperties use string product ids.
        /// </summary>
        private int productID;
        /// <summary>
        /// Starts as an empty string rather than null; productName does the same.
        /// </summary>
        private string scenarioID = string.Empty;
        /// <summary>
        /// IsValid defaults to false, so a new Scenario counts as invalid until a caller sets it.
        /// </summary>
        private bool isValid;
        private string productName = string.Empty;
        /// <summary>
        /// Not created by default, so ScenarioSettings is null until assigned.
        /// </summary>
        private ScenarioSettings scenarioSettings;
        /// <summary>
        /// InventoryPieces is a single count, kept apart from the per-category piece counts.
        /// </summary>
        private int inventoryPieces;

        #region Cuts

        /// <summary>
        /// Each category below uses the same triple: an int piece count plus a double length and a
        /// double percentage.
        /// </summary>
        private int cutPieces;
        private double cutLength;
        /// <summary>
        /// Percentages are stored as given; no scale, such as 0 to 1 or 0 to 100, is enforced here.
        /// </summary>
        private double cutPercentage;

        #endregion

        #region Waste

        private int wastePieces;
        private double wasteLength;
        private double wastePercentage;

        #endregion

        #region Drops

        private int dropsPieces;
        private double dropsLength;
        private double dropsPercentage;

        #endregion

        #region Blocking

        private int blockingPieces;
        private double blockingLength;
        private double blockingPercentage;

        #endregion

        #region Prepull

        private int prepullPieces;
        private double prepullLength;
        private double prepullPercentage;

        #endregion

        public int ProductID
        {
            get { return productID; }
            set { productID = value; }
        }

        public string ScenarioID
        {
            get { return scenarioID; }
            set { scenarioID = value; }
        }

        public bool IsValid
        {
            get { return isValid; }
            set { isValid = value; }
        }

        public string ProductName
        {
            get { return productName; }
            set { productName = value; }
        }

        public ScenarioSettings ScenarioSettings
        {
            get { return scenarioSettings; }
            set { scenarioSettings = value; }
        }

        public int InventoryPieces
        {
            get { return inventoryPieces; }
            set { inventoryPieces = value; }
        }

        public int CutPieces
        {
            get { return cutPieces; }
            set { cutPieces = value; }
        }

        public double CutLength
        {
            get { return cutLength; }
            set { cutLength = value; }
        }

        public double CutPercentage
        {
            get { return cutPercentage; }
            set { cutPercentage = value; }
        }

        public int WastePieces
        {
            get { return wastePieces; }
            set { wastePieces = value; }
        }

        public double WasteLength
        {
            get { return wasteLength; }
            set { wasteLength = value; }
        }

        public double WastePercentage
        {
            get { return wastePercentage; }
            set { wastePercentage = value; }
        }

        public int DropsPieces
        {
            get { return dropsPieces; }
            set { dropsPieces = value; }
        }

        public double DropsLength
        {
            get { return dropsLength; }
            set { dropsLength = value; }
        }

        public double DropsPercentage
        {
            get { return dropsPercentage; }
            set { dropsPercentage = value; }
        }

        public int BlockingPieces
        {
            get { return blockingPieces; }
            set { blockingPieces = value; }
        }

        public double BlockingLength
        {
            get { return blockingLength; }
            set { blockingLength = value; }
        }

        public double BlockingPercentage
        {
            get { return blockingPercentage; }
            set { blockingPercentage = value; }
        }

        public int PrepullPieces
        {
            get { return prepullPieces; }
            set { prepullPieces = value; }
        }

        public double PrepullLength
        {
            get { return prepullLength; }
            set { prepullLength = value; }
        }

        public double PrepullPercentage
        {
            get { return prepullPercentage; }
            set { prepullPercentage = value; }
        }
    }

    /// <summary>
    /// Adds no members to the shared collection base.
    /// </summary>
    public class ScenarioCollection : bribeLioCollectionBase<Scenario>
    {
    }
}
