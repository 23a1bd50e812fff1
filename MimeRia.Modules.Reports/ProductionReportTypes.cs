/*
 * Keeps the production report types as static SYREVANPrototype fields, each built with one display
 * string and all sharing the class-wide support that FirstItem and the static ISFT read. The Names
 * enum is not derived from these fields; EnumName matches text against the enum alone.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports {
	/// <summary>
	/// Catalogue of production report types; each static SYREVANPrototype below registers itself with
	/// the shared support.
	/// </summary>
	public class ProductionReportTypes : SYREVANFacadeBase {
		/// <summary>
		/// Must stay above the prototypes because static initializers run in textual order; if it
		/// were moved below them, every prototype here would be passed null.
		/// </summary>
		protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport( typeof(ProductionReportTypes ) );
		#region Enumerator Names
		public enum Names {
            BatchSummary,
            InFeedSummary,
			Inventory,
			JobDetail,
			JobsInWorkOrder,
			Optimizer,
			OptimizerSummary,
			OutFeedBlockingPanelAndDrop,
			PickList,
			Prepull,
			Waste,
			WorkOrderwithjobdetail,
			WorkOrderSummaryByJobReport
		}
		#endregion
		#region Static instances
        /// <summary>
        /// This catalogue uses the one-string constructor throughout, unlike the two-string form in
        /// the outfeed catalogue.
        /// </summary>
        public static SYREVANPrototype BatchSummary = new SYREVANPrototype(ref pSYREVANSharedSupport, "Batch Summary Report");
        public static SYREVANPrototype InFeedSummary = new SYREVANPrototype(ref pSYREVANSharedSupport, "Infeed Report");
		public static SYREVANPrototype Inventory = new SYREVANPrototype( ref pSYREVANSharedSupport, "Inventory Report" );
		public static SYREVANPrototype JobDetail = new SYREVANPrototype( ref pSYREVANSharedSupport, "Job Detail Report" );
		public static SYREVANPrototype JobsInWorkOrder = new SYREVANPrototype( ref pSYREVANSharedSupport, "Jobs In Work Order Report" );
		public static SYREVANPrototype Optimizer = new SYREVANPrototype( ref pSYREVANSharedSupport, "Optimizer Report" );
		public static SYREVANPrototype OptimizerSummary = new SYREVANPrototype( ref pSYREVANSharedSupport, "Optimizer Summary Report" );
		public static SYREVANPrototype OutFeedBlockingPanelAndDrop = new SYREVANPrototype( ref pSYREVANSharedSupport, "Outfeed Report - Blocking Panels and Drops" );
		public static SYREVANPrototype PickList = new SYREVANPrototype( ref pSYREVANSharedSupport, "Pick List" );
		public static SYREVANPrototype PrepullList = new SYREVANPrototype( ref pSYREVANSharedSupport, "Prepull List" );
		public static SYREVANPrototype WorkOrderwithjobdetail = new SYREVANPrototype( ref pSYREVANSharedSupport, "Work Order With Job Detail Report" );
		public static SYREVANPrototype WorkOrderSummaryByJobReport = new SYREVANPrototype( ref pSYREVANSharedSupport, "Work Order Summary by Job Report" );
		#endregion
		protected ProductionReportTypes() {
		}
		/// <summary>
		/// The constructor is protected, so outside code obtains instances here; every instance
		/// reads the same static support field.
		/// </summary>
		public static ProductionReportTypes GetInstance() {
			return new ProductionReportTypes();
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
				// Lets callers reach the first item without an instance, as the job report
				// selector does with the job catalogue.
				return pSYREVANSharedSupport.FirstItem();
			}
		}
		public Names EnumName(string @string) {
			// The match is case-sensitive; text naming no Names member throws ArgumentException.
			return (Names) Enum.Parse(typeof(Names), @string);
		}
		#endregion
	}
}
