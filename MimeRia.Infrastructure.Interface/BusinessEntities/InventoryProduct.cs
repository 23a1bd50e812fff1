/*
 * Holds one inventory product line as a flat set of get/set properties and provides Clone, which
 * builds a new instance and copies every property across one by one. No setter validates or reacts
 * to its value, and no field has an initializer, so a new object starts with null strings, zero
 * numbers and false flags.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Inventory line used when adding and viewing slab inventory. OrigProductQty sits beside
    /// ProductQty so a changed quantity can be compared with the starting one.
    /// </summary>
    public class InventoryProduct
    {
        #region Add for use with Add and View Slab Inventory

        /// <summary>
        /// Each of these 21 backing fields maps one to one onto a property below, and Clone copies
        /// all 21, so a field added here needs a matching line in Clone or copies will silently
        /// drop it.
        /// </summary>
        private int _ProductItemID;
        private string _productSKU;
        private string _IStockSource;
        private string _productIDSource;
        private string _productID;
        private string _productDescription;
        private bool _isCuttable;
        private bool _isBlocking;
        private int _productQty;
        private string _lengthUOM;
        private string _lengthDescription;
        private decimal _decimalLength;
        private int _unitSize;
        private string _location;
        private int _InStock;
        private int _Allocated;
        private int _origProductQty;
        private bool _IsModified;
        private int _OrderTo;
        private bool _IsNewProduct;
        private int _version;

        #endregion

        #region Properties

        public int ProductItemID
        {
            get { return _ProductItemID; }
            set { _ProductItemID = value; }
        }

	    /// <summary>
	    /// Lower-case name; it is copied by Clone.
	    /// </summary>
	    public int version
	    {
		    get { return _version; }
		    set { _version = value; }
	    }
	

        public string ProductSKU
        {
            get { return _productSKU; }
            set { _productSKU = value; }
        }

        public string IStockSource
        {
            get { return _IStockSource; }
            set { _IStockSource = value; }
        }

        public string ProductIDSource
        {
            get { return _productIDSource; }
            set { _productIDSource = value; }
        }

        public string ProductID
        {
            get { return _productID; }
            set { _productID = value; }
        }

        public string ProductDescription
        {
            get { return _productDescription; }
            set { _productDescription = value; }
        }

        public bool IsCuttable
        {
            get { return _isCuttable; }
            set { _isCuttable = value; }
        }

        public bool IsBlocking
        {
            get { return _isBlocking; }
            set { _isBlocking = value; }
        }

        /// <summary>
        /// Assigning ProductQty leaves OrigProductQty and IsModified untouched; any comparison
        /// between the two quantities happens in the calling code.
        /// </summary>
        public int ProductQty
        {
            get { return _productQty; }
            set { _productQty = value; }
        }

        public string LengthUOM
        {
            get { return _lengthUOM; }
            set { _lengthUOM = value; }
        }

        public string LengthDescription
        {
            get { return _lengthDescription; }
            set { _lengthDescription = value; }
        }

        /// <summary>
        /// Stored apart from LengthDescription and LengthUOM, and nothing in this class keeps the
        /// three in agreement. Being a decimal, a length such as 2.1 is held exactly rather than as
        /// a binary fraction.
        /// </summary>
        public decimal DecimalLength
        {
            get { return _decimalLength; }
            set { _decimalLength = value; }
        }

        public int UnitSize
        {
            get { return _unitSize; }
            set { _unitSize = value; }
        }

        public string Location
        {
            get { return _location; }
            set { _location = value; }
        }

        /// <summary>
        /// InStock, Allocated and OrderTo are independent ints with no checks between them, so for
        /// example nothing here stops Allocated from exceeding InStock or any of them from going
        /// negative.
        /// </summary>
        public int InStock
        {
            get { return _InStock; }
            set { _InStock = value; }
        }

        public int Allocated
        {
            get { return _Allocated; }
            set { _Allocated = value; }
        }


        public int OrigProductQty
        {
            get { return _origProductQty; }
            set { _origProductQty = value; }
        }

        /// <summary>
        /// No setter in this class sets this flag; it changes only when a caller assigns it, and
        /// the same holds for IsNewProduct.
        /// </summary>
        public bool IsModified
        {
            get { return _IsModified; }
            set { _IsModified = value; }
        }

        public int OrderTo
        {
            get { return _OrderTo; }
            set { _OrderTo = value; }
        }

        public bool IsNewProduct
        {
            get { return _IsNewProduct; }
            set { _IsNewProduct = value; }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Does no work, so string properties read null rather than an empty string until they are
        /// assigned.
        /// </summary>
        public InventoryProduct()
        { 
        }

        #endregion Constructors

        #region Methods

        /// <summary>
        /// Clone Object 
        /// </summary>
        /// <returns>InventoryProduct object</returns>
        public InventoryProduct Clone()
        {

            // Every field is a value type or an immutable string, so the copy shares no mutable
            // state, and changing either object afterwards leaves the other as it was.
            InventoryProduct returnObject = new InventoryProduct();
            returnObject.ProductItemID = this.ProductItemID;
            returnObject.ProductSKU = this.ProductSKU;
            returnObject.IStockSource = this.IStockSource;
            returnObject.ProductIDSource = this.ProductIDSource;
            returnObject.ProductID = this.ProductID;
            returnObject.ProductDescription = this.ProductDescription;
            returnObject.IsCuttable = this.IsCuttable;
            returnObject.IsBlocking = this.IsBlocking;
            returnObject.ProductQty = this.ProductQty;
            returnObject.LengthUOM = this.LengthUOM;
            returnObject.LengthDescription = this.LengthDescription;
            returnObject.DecimalLength = this.DecimalLength;
            returnObject.UnitSize = this.UnitSize;
            returnObject.Location = this.Location;
            returnObject.InStock = this.InStock;
            returnObject.Allocated = this.Allocated;
            returnObject.OrigProductQty = this.OrigProductQty;
            returnObject.IsModified = this.IsModified;
            returnObject.version = this.version;
            returnObject.OrderTo = this.OrderTo;
            returnObject.IsNewProduct = this.IsNewProduct;

           

            // Equals is not overridden, so the clone compares unequal to its source under Equals
            // even though every property matches.
            return returnObject;
        }

        #endregion



    }
}
