/*
 * Holds the catalog of history reports. A static SYREVANSharedSupport is built for this type, and
 * each SYREVANPrototype field is constructed against it. Callers reach the catalog through the
 * static ISFT property, which returns the support's first item.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports
{
	#region SYREVAN Facade

	/// <summary>
	/// Report catalog for the history selector; each static SYREVANPrototype field registers one report
	/// with the shared support.
	/// </summary>
	public class HistoryReportTypes : SYREVANFacadeBase
	{
      #region SYREVAN Constructors

		protected HistoryReportTypes ()
      : base ()
		{}

      #endregion SYREVAN Constructors

		public static HistoryReportTypes GetInstance()
		{
			HistoryReportTypes h = new HistoryReportTypes();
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
				return HistoryReportTypes.pSYREVANSharedSupport.FirstItem();
			}
		}

		/// <summary>
		/// Enum.Parse is case-sensitive and throws ArgumentException for text that is not in Names;
		/// "ProductionStats" gives 0.
		/// </summary>
		public HistoryReportTypes.Names EnumName(string @string)
		{
			return (HistoryReportTypes.Names) Enum.Parse(typeof(HistoryReportTypes.Names), @string);
		}

		/// <summary>
		/// Static initializers run in textual order, so this field must stay above every prototype
		/// field, which takes it by ref and would otherwise get null.
		/// </summary>
		protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(HistoryReportTypes));

		#region SYREVAN Elements

		public static SYREVANPrototype ProductionStats = new SYREVANPrototype(ref pSYREVANSharedSupport,
							"Production Statistics Report");

		#endregion SYREVAN Elements

		public enum Names : int
		{
			ProductionStats = 0,
		}

	}

	#endregion
}
