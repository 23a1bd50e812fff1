/*
 * Product is a settable record of one product line: a SKU, identifiers, descriptions, cut and
 * blocking flags, quantities, length data, location and stock counts. Clone copies every field
 * into a new, independent instance.
 */
namespace JalriTo
{
	/// <summary>
    /// Summary description for Product
	/// </summary>
	public class Product
	{
		int _ProductItemID;
		string _productSKU;
		string _IStockSource;
		string _productIDSource;
		string _productID;
		string _productDescription;
		bool _isCuttable;
		bool _isBlocking;
		int _productQty;
		string _lengthUOM;
		string _lengthDescription;
		decimal _decimalLength;
		int _unitSize;
		string _location;
		int _InStock;
		int _Allocated;
		int _origProductQty;
		bool _IsModified;
		int _OrderTo;

		/// <summary>
		/// The constructor sets nothing, so a new Product has null strings, zero numbers and false
		/// flags until callers assign them.
		/// </summary>
		public Product()
		{

		}

		public int ProductItemID
		{
			set{_ProductItemID = value;}
			get{return _ProductItemID;}
		}

		public string ProductSKU
		{
			set{_productSKU = value;}
			get{return _productSKU;}
		}

		public string IStockSource
		{
			set{_IStockSource = value;}
			get{return _IStockSource;}
		}

		public string ProductIDSource
		{
			set{_productIDSource = value;}
			get{return _productIDSource;}
		}

		public string ProductID
		{
			set{_productID = value;}
			get{return _productID;}
		}

		public string ProductDescription
		{
			set{_productDescription = value;}
			get{return _productDescription;}
		}

		public bool IsCuttable
		{
			set{_isCuttable = value;}
			get{return _isCuttable;}
		}

		public bool IsBlocking
		{
			set{_isBlocking = value;}
			get{return _isBlocking;}
		}

		public int ProductQty
		{
			set{_productQty = value;}
			get{return _productQty;}
		}

		public string LengthUOM
		{
			set{_lengthUOM = value;}
			get{return _lengthUOM;}
		}

		public string LengthDescription
		{
			set{_lengthDescription = value;}
			get{return _lengthDescription;}
		}

		public decimal DecimalLength
		{
			set{_decimalLength = value;}
			get{return _decimalLength;}
		}

		public int UnitSize
		{
			set{_unitSize = value;}
			get{return _unitSize;}
		}

		public string Location
		{
			set{_location = value;}
			get{return _location;}
		}

		public int InStock
		{
			set{_InStock = value;}
			get{return _InStock;}
		}

		public int Allocated
		{
			set{_Allocated = value;}
			get{return _Allocated;}
		}

		/// <summary>
		/// OrigProductQty and IsModified are only stored here; nothing in this class compares
		/// OrigProductQty with ProductQty or sets IsModified on a change.
		/// </summary>
		public int OrigProductQty
		{
			set{_origProductQty = value;}
			get{return _origProductQty;}
		}

		public bool IsModified
		{
			set{_IsModified = value;}
			get{return _IsModified;}
		}

		public int OrderTo
		{
			set{_OrderTo = value;}
			get{return _OrderTo;}
		}

		/// <summary>
		/// A field-by-field copy.
		/// </summary>
		public Product Clone()
		{
			// The copy goes through the public properties. Each field is a value type or an
			// immutable string, so the clone shares no mutable state, and later edits to either
			// object leave the other unchanged.
			Product prod = new Product();
			prod.ProductItemID = ProductItemID;
			prod.ProductSKU = ProductSKU;
			prod.IStockSource = IStockSource;
			prod.ProductIDSource = ProductIDSource;
			prod.ProductID = ProductID;
			prod.ProductDescription = ProductDescription;
			prod.IsCuttable = IsCuttable;
			prod.IsBlocking = IsBlocking;
			prod.ProductQty = ProductQty;
			prod.LengthUOM = LengthUOM;
			prod.LengthDescription = LengthDescription;
			prod.DecimalLength = DecimalLength;
			prod.UnitSize = UnitSize;
			prod.Location = Location;
			prod.InStock = InStock;
			prod.Allocated = Allocated;
			prod.OrigProductQty = OrigProductQty;
			prod.IsModified = IsModified;
			// A field added to Product must also be copied here, or clones will silently carry its
			// default value instead.
			prod.OrderTo = OrderTo;

			return prod;
		}
	}
}
