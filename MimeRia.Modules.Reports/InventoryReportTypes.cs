/*
 * Holds the inventory report catalog in the same way as the history one: a static shared support
 * object, two prototype fields built against it, a static ISFT property that returns its first
 * item, and EnumName, which parses text into Names.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports
{
	#region SYREVAN Facade

	/// <summary>
	/// Report catalog for the inventory selector; adding a report needs a new SYREVANPrototype field
	/// and a matching Names value.
	/// </summary>
	internal class InventoryReportTypes : SYREVANFacadeBase
	{
      #region SYREVAN Constructors

		protected InventoryReportTypes ()
      : base ()
		{}

      #endregion SYREVAN Constructors

		public static InventoryReportTypes GetInstance()
		{
			InventoryReportTypes h = new InventoryReportTypes();
			return h;
		}

		public override ISFT FirstItem
		{
			get
			{
				return pSYREVANSharedSupport.FirstItem();
			}
		}

		public static new ISFT ISFT
		{
			get
			{
				return InventoryReportTypes.pSYREVANSharedSupport.FirstItem();
			}
		}

		/// <summary>
		/// Throws ArgumentException for text that is not in Names; "InventorySummaryByLocation"
		/// gives 1.
		/// </summary>
		public InventoryReportTypes.Names EnumName(string @string)
		{
			return (InventoryReportTypes.Names) Enum.Parse(typeof(InventoryReportTypes.Names), @string);
		}

		/// <summary>
		/// Must stay declared above InventorySummary and InventorySummaryByLocation, because static
		/// initializers run top to bottom and the prototypes take this field by ref.
		/// </summary>
		protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(InventoryReportTypes));

		#region SYREVAN Elements

		public static SYREVANPrototype InventorySummary = new SYREVANPrototype(ref pSYREVANSharedSupport,
							"Inventory Summary Report");

		public static SYREVANPrototype InventorySummaryByLocation = new SYREVANPrototype(ref pSYREVANSharedSupport,
			"Current Inventory by Location Report");

		#endregion SYREVAN Elements

		public enum Names : int
		{
			InventorySummary = 0,
			InventorySummaryByLocation = 1,
		}

	}

	#endregion
}
