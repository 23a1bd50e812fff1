/*
 * Lists the outfeed production report types. Each static SYREVANPrototype is built with two
 * strings against one class-wide SYREVANSharedSupport, and FirstItem and ISFT both read from that
 * support. The Names enum is a separate list, and EnumName parses text against it.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports {
	public class OutfeedProductionReportTypes : SYREVANFacadeBase {
		/// <summary>
		/// Must be declared before the prototypes: static initializers run top to bottom, so a
		/// prototype created ahead of this field would receive null by ref.
		/// </summary>
		protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport( typeof(OutfeedProductionReportTypes ) );
		#region Enumerator Names
		public enum Names {
			OutFeedReportExternalSortByBundle,
			OutFeedReportExternalSortByUnitsize,
			OutFeedReportPanelsByBundle,
			OutfeedByPyramid,
			OutFeedUnsortedFloor
		}
		#endregion
		#region Static instances
		public static SYREVANPrototype OutFeedUnsortedFloor = new SYREVANPrototype( ref pSYREVANSharedSupport, "None", "Outfeed Report - Unsorted" );
		public static SYREVANPrototype OutfeedByPyramid = new SYREVANPrototype( ref pSYREVANSharedSupport, "Pyramid by Unitsize", "Outfeed Report - Pyramid by Unit Size" );
		public static SYREVANPrototype OutfeedByDeferredPyramid = new SYREVANPrototype( ref pSYREVANSharedSupport, "Deferred Pyramid", "Outfeed Report - Deferred Pyramid" );
		public static SYREVANPrototype OutFeedReportExternalSortByBundle = new SYREVANPrototype( ref pSYREVANSharedSupport, "External Sort By Bundle", "Outfeed Report - External Sort by Bundle" );
		public static SYREVANPrototype OutFeedReportExternalSortByUnitsize = new SYREVANPrototype( ref pSYREVANSharedSupport, "External Sort By Unitsize", "Outfeed Report - External Sort by Unit Size" );
		public static SYREVANPrototype OutFeedReportPanelsByBundle = new SYREVANPrototype( ref pSYREVANSharedSupport, "Panels By Bundle", "Outfeed Report - Panels by Bundle" );
		#endregion
		protected OutfeedProductionReportTypes() {
		}

		/// <summary>
		/// Each call creates a new object, but every instance reads the same static support field.
		/// </summary>
		public static OutfeedProductionReportTypes GetInstance() {
			return new OutfeedProductionReportTypes();
		}
		#region Overridables and attribute accessors/assigners
		override public ISFT FirstItem {
			get {
				return pSYREVANSharedSupport.FirstItem();
			}
		}
		/// <summary>
		/// Static alternative attribute accessor
		/// </summary>
		public static ISFT ISFT {
			get {
				return pSYREVANSharedSupport.FirstItem();
			}
		}
		public Names EnumName(string @string) {
			// The match is case-sensitive; text that names no Names member throws
			// ArgumentException.
			return (Names) Enum.Parse(typeof(Names), @string);
		}
		#endregion
	}
}
