/*
 * Carries one row of stock data for a product length at a location: product identity, length,
 * stock on hand, allocated, used and requested quantities, and an IsConsidered flag. Every member
 * is a plain get/set pair with no validation or derivation, so consistency between InStock,
 * Allocated, Used and the quantities is left to callers. ScenarioSettings keeps a collection of
 * these as its InventoryConsiderList.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProductLengthByLocation : bribeLioBusinessEntityBase
    {
        /// <summary>
        /// IsConsidered defaults to false, so a new row is not marked until a caller sets it.
        /// </summary>
        private bool isConsidered;

        private string location;
        private string productId;
        private int productItemId;
        private string productDescription;
        private string productSKU;
        /// <summary>
        /// Length is held as double, unlike Product, which keeps DecimalLength as decimal.
        /// </summary>
        private double decimalLength;
        private string lengthDescription;
        private int inStock;
        private int allocated;
        /// <summary>
        /// The two quantity fields are independent; setting Quantity leaves OriginalProductQuantity
        /// unchanged.
        /// </summary>
        private int originalProductQuantity;
        private int productQuantity;
        private string lengthUOM;
        private int unitSize;
        private int used;

        public int UnitSize
        {
            get { return unitSize; }
            set { unitSize = value; }
        }

        public string LengthUOM
        {
            get { return lengthUOM; }
            set { lengthUOM = value; }
        }

        public int OriginalProductQuantity
        {
            get { return originalProductQuantity; }
            set { originalProductQuantity = value; }
        }

        public int Allocated
        {
            get { return allocated; }
            set { allocated = value; }
        }

        public int InStock
        {
            get { return inStock; }
            set { inStock = value; }
        }

        public string Location
        {
            get { return location; }
            set { location = value; }
        }

        public string LengthDescription
        {
            get { return lengthDescription; }
            set { lengthDescription = value; }
        }

        public string ProductSKU
        {
            get { return productSKU; }
            set { productSKU = value; }
        }

        public string ProductDescription
        {
            get { return productDescription; }
            set { productDescription = value; }
        }

        public int ProductItemId
        {
            get { return productItemId; }
            set { productItemId = value; }
        }

        public string ProductId
        {
            get { return productId; }
            set { productId = value; }
        }

        public bool IsConsidered
        {
            get { return isConsidered; }
            set { isConsidered = value; }
        }

        /// <summary>
        /// Named Quantity yet stored in productQuantity; this class has no ProductQuantity
        /// property.
        /// </summary>
        public int Quantity
        {
            get { return productQuantity; }
            set { productQuantity = value; }
        }

        public double DecimalLength
        {
            get { return decimalLength; }
            set { decimalLength = value; }
        }

        public int Used
        {
            get { return used; }
            set { used = value; }
        }

    }
    /// <summary>
    /// Adds no members to the shared collection base.
    /// </summary>
    public class ProductLengthByLocationCollection : bribeLioCollectionBase<ProductLengthByLocation>
    {
    }   
}
