/*
 * Holds one inventory item's values as a plain data object: its IDs and source codes, description,
 * cut and block flags, quantity, length fields, location, stock and allocation counts, an original
 * quantity and a modified flag. Every property only reads or writes its own field, with no checks
 * or side effects. ToString gives a short summary for debugging.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	// 与前面的InventoryPersistenceManager.cs 中的产品类不同，这里是一个完善的产品类，
	//对数据库的非空值都有了准确的指定



	public class InventoryProductItem
	{
		/// <summary>
		/// Like the other int, bool and decimal fields, this starts at its default value (0 or
		/// false) until set, while the string fields start as null.
		/// </summary>
		private int      productItemID;
		private string   productSKU;                 // TJ产品特有
		private string   iStockSource;               // 产品编码由非TJ编码变成TJ编码之前的非TJ编码
		private string   productIDSource;            // 产品编码由非TJ编码变成TJ编码
		private string   productID;
		private string   productDescription;
		private bool     isCuttable;                 // TJ产品特有
		private bool     isBlocking;                 // TJ产品特有
		private int      productQty;
		private string   lengthUOM;                  // TJ产品特有
		private string   lengthDescription;          // TJ产品特有
		/// <summary>
		/// Stored apart from lengthUOM and lengthDescription; no setter keeps the three in step, so
		/// a caller that changes one must update the others itself.
		/// </summary>
		private decimal  decimalLength;
		private int      unitSize;
		private string   location;
		private int      inStock;
		private int      allocated;
		/// <summary>
		/// Written and read only through OrigProductQty; nothing in this class compares it with
		/// productQty or restores productQty from it.
		/// </summary>
		private int      origProductQty;
		/// <summary>
		/// No other setter changes this flag, so a caller that edits values must set IsModified
		/// itself if it wants the change tracked.
		/// </summary>
		private bool     isModified;

		/// <summary>
		/// Prints only productID, location, inStock, allocated and decimalLength; a null string
		/// field shows as empty text because string concatenation treats null as an empty string.
		/// </summary>
		public override string ToString()
		{   //用于调试
			return "productID:" + productID + " location:" +  location + 
                    " inStock:" + inStock + " allocated:" + allocated  + 
                    " decimalLength:" + decimalLength;
		}

		public int ProductItemID
		{
			set
			{
				productItemID = value;
			}
			get
			{
				return productItemID;
			}
		}

		public string ProductSKU
		{
			set
			{
				productSKU = value;
			}
			get
			{
				return productSKU;
			}
		}

		public string IStockSource
		{
			set
			{
				iStockSource = value;
			}
			get
			{
				return iStockSource;
			}
		}

		public string ProductIDSource
		{
			set
			{
				productIDSource = value;
			}
			get
			{
				return productIDSource;
			}
		}

		public string ProductID
		{
			set
			{
				productID = value;
			}
			get
			{
				return productID;
			}
		}

		public string ProductDescription
		{
			set
			{
				productDescription = value;
			}
			get
			{
				return productDescription;
			}
		}

		public bool IsCuttable
		{
			set
			{
				isCuttable = value;
			}
			get
			{
				return isCuttable;
			}
		}

		public bool IsBlocking
		{
			set
			{
				isBlocking = value;
			}
			get
			{
				return isBlocking;
			}
		}

		public int ProductQty
		{
			set
			{
				productQty = value;
			}
			get
			{
				return productQty;
			}
		}

		public string LengthUOM
		{
			set
			{
				lengthUOM = value;
			}
			get
			{
				return lengthUOM;
			}
		}

		public string LengthDescription
		{
			set
			{
				lengthDescription = value;
			}
			get
			{
				return lengthDescription;
			}
		}

		public decimal DecimalLength
		{
			set
			{
				decimalLength = value;
			}
			get
			{
				return decimalLength;
			}
		}

		public int UnitSize
		{
			set
			{
				unitSize = value;
			}
			get
			{
				return unitSize;
			}
		}

		public string Location
		{
			set
			{
				location = value;
			}
			get
			{
				return location;
			}
		}

		public int InStock
		{
			set
			{
				inStock = value;
			}
			get
			{
				return inStock;
			}
		}

		public int Allocated
		{
			set
			{
				allocated = value;
			}
			get
			{
				return allocated;
			}
		}

		public int OrigProductQty
		{
			set
			{
				origProductQty = value;
			}
			get
			{
				return origProductQty;
			}
		}

		public bool IsModified
		{
			set
			{
				isModified = value;
			}
			get
			{
				return isModified;
			}
		}
	}
}
