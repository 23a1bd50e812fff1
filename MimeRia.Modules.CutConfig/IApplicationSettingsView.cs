/*
 * Declares the contract through which the program-settings form exposes each application setting
 * as a typed property (string, Int32, Double, Boolean, DateTime or Collection<string>), so calling
 * code exchanges plain values and never touches the controls. frmApplicationSettingsView, a Form,
 * implements it. A few members are write-only and the product logo has its own in/out pair; every
 * other member is read-write, so values pushed into the view before it is shown can be read back
 * after editing.
 */
using System;
using System.Collections.ObjectModel;

using Infragistics.Win;
using Infragistics.Win.UltraWinTabs;

using FenvaZa.Interface;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// The interface holds no validation, defaults or ranges, and ties no members together, so code
    /// reading a value cannot assume it has been checked against anything.
    /// </summary>
    public interface IApplicationSettingsView
    {
        /// <summary>
        /// Write-only: these four can be pushed into the view but never read back through the
        /// interface, so the caller must keep its own copy.
        /// </summary>
        string ProcessName { set; }
        string JobManagerServer_Name { set; }
        string JobManagerDatabase_Name { set; }
        string OptimizerAlternateDirectory_Name { set; }

        /// <summary>
        /// A non-nullable DateTime, so "no date" cannot be expressed through this member.
        /// </summary>
        DateTime CloseDate { get; set; }

        Boolean AutomaticallyCloseJobs { get; set; }

        /// <summary>
        /// These six are strings, not numbers or flags, so any conversion to a typed value happens
        /// on the caller's side; the interface does not say what text is valid.
        /// </summary>
        string MicrollamLVL{ get; set; }
        string ParallamPSL{ get; set; }
        string Timberstrand { get; set; }
        string TJStrand{ get; set; } 
        string TJIJoist { get; set; }
        string Other { get; set; }
    
        /// <summary>
        /// The next five groups each carry the same four allowance variants as separate strings,
        /// but naming and order differ: this group uses None and PosNeg and lists None first, while
        /// the others use No and PosAndNeg and list it last, so match members by name, never by
        /// position.
        /// </summary>
        string BoardSortOptimizationNone{ get; set; }
        string BoardSortOptimizationNegAllowance{ get; set; }
        string BoardSortOptimizationPosAllowance{ get; set; }
        string BoardSortOptimizationPosNegAllowance{ get; set; }

        string SuggestedCutLengthDropPosAllowance{ get; set; }
        string SuggestedCutLengthDropNegAllowance{ get; set; }
        string SuggestedCutLengthDropPosAndNegAllowance{ get; set; }
        string SuggestedCutLengthDropNoAllowance{ get; set; }

        string SuggestedCutLengthReUsePosAllowance { get; set; }
        string SuggestedCutLengthReUseNegAllowance { get; set; }
        string SuggestedCutLengthReUsePosAndNegAllowance { get; set; }
        string SuggestedCutLengthReUseNoAllowance { get; set; }

        string InventorySortOptimizationPosAllowance{ get; set; }
        string InventorySortOptimizationNegAllowance{ get; set; }
        string InventorySortOptimizationPosAndNegAllowance{ get; set; }
        string InventorySortOptimizationNoAllowance{ get; set; }

        string ShippingRPLSortPosAllowance{ get; set; }
        string ShippingRPLSortNegAllowance{ get; set; }
        string ShippingRPLSortPosAndNegAllowance{ get; set; }
        string ShippingRPLSortNoAllowance{ get; set; }

        /// <summary>
        /// Three independent booleans rather than one enum: the interface allows all false or more
        /// than one true, so a caller treating them as a single choice must enforce that itself.
        /// </summary>
        Boolean CatNaNNone { get; set; }
        Boolean CatNaNFirst { get; set; }
        Boolean CatNaNLast { get; set; }

        /// <summary>
        /// Plain Int32 codes with no enum type, so their valid values are not stated here.
        /// </summary>
        Int32 CoLSOutputProductionWhich { get; set; }
        Int32 CoLSOutputProductionDecimalPlaces { get; set; }

        Int32 DefaultSort { get; set; }

        string CoLSInactiveStrand{ get; set; }

        /// <summary>
        /// Two independent flags; any combination of the two can be set.
        /// </summary>
        Boolean ShippingOffIsOffcut { get; set; }
        Boolean ShippingOffIsRPL { get; set; }

        /// <summary>
        /// The flag and the five AutoRoundIf rule strings are separate members; nothing here makes
        /// the strings depend on the flag.
        /// </summary>
        Boolean AutoRoundRPLFlag { get; set; }
        string AutoRoundIfZero { get; set; }
        string AutoRoundIfOne { get; set; }
        string AutoRoundIfFour { get; set; }
        string AutoRoundIfNine { get; set; }
        string AutoRoundIfGE10 { get; set; }
        Boolean AutoRoundJobCreate{ get; set; }

        /// <summary>
        /// The suffix is a Double while the delimiter beside it is text.
        /// </summary>
        Double SuggestedCutLengthSuffix { get; set; }
        string SuggestedCutLengthDelimiter { get; set; }

        string ConfigAsDirectorySetting { get; set; }

        /// <summary>
        /// Same shape as the CatNaN trio: three booleans with no one-of-three rule.
        /// </summary>
        Boolean CollisionDetectionModeNone { get; set; }
        Boolean CollisionDetectionModeStops { get; set; }
        Boolean CollisionDetectionModeCollisions { get; set; }

        Boolean CollisionDetectionProductionDefault { get; set; }
        Boolean CollisionDetectionValidateDefault { get; set; }
        Boolean CollisionDetectionReportingDefault { get; set; }
        Boolean CollisionDetectionInventoryDefault { get; set; }
        Boolean CollisionDetectionOptimizerDefault { get; set; }

        /// <summary>
        /// These Int32 counts and spacings have no bounds in the interface, so zero or negative
        /// values pass through it unchanged.
        /// </summary>
        Int32 CollisionDetectionMaxTries { get; set; }

        Int32 CollisionDetectionSerpentineThreshold { get; set; }
        Int32 CollisionDetectionClassesPlotThreshold { get; set; }
        Int32 CollisionDetectionAccessorySpacing { get; set; }
        Int32 CollisionDetectionPlotSpacingSide1 { get; set; }
        Int32 CollisionDetectionPlotSpacingSide2 { get; set; }
        Int32 CollisionDetectionPlotSpacingSide3 { get; set; }
        Int32 CollisionDetectionPlotSpacingSide4 { get; set; }
        Int32 CollisionDetectionPlotLabelTruncationStep { get; set; }

        Boolean StandardBundleDefaultSize { get; set; }
        Boolean ToolResourceDataDefaultSize { get; set; }
        Boolean PanelResourceDataDefaultSize { get; set; }
        Boolean IgnoreHousingEscapementLength { get; set; }

        /// <summary>
        /// Each threshold is a Fix/Reject pair of doubles; nothing here requires one to lie below
        /// the other.
        /// </summary>
        Double ThresholdValidationFix { get; set; }
        Double ThresholdValidationReject { get; set; }

        Double ThresholdReportCutOptimizersFix { get; set; }
        Double ThresholdReportCutOptimizersReject { get; set; }

        Double ThresholdReportInventoryScheduledFix { get; set; }
        Double ThresholdReportInventoryScheduledReject { get; set; }

        Double ThresholdReportOverallList1Fix { get; set; }
        Double ThresholdReportOverallList1Reject { get; set; }
        Double ThresholdReportOverallList2Fix { get; set; }
        Double ThresholdReportOverallList2Reject { get; set; }

        /// <summary>
        /// These ten members mirror the ten Threshold members above name for name (Validation,
        /// CutOptimizers, InventoryScheduled, OverallList1, OverallList2, each with Fix and
        /// Reject).
        /// </summary>
        Double OutputPrecisionValidationFix { get; set; }
        Double OutputPrecisionValidationReject { get; set; }

        Double OutputPrecisionReportCutOptimizersFix { get; set; }
        Double OutputPrecisionReportCutOptimizersReject { get; set; }

        Double OutputPrecisionReportInventoryScheduledFix { get; set; }
        Double OutputPrecisionReportInventoryScheduledReject { get; set; }

        Double OutputPrecisionReportOverallList1Fix { get; set; }
        Double OutputPrecisionReportOverallList1Reject { get; set; }
        Double OutputPrecisionReportOverallList2Fix { get; set; }
        Double OutputPrecisionReportOverallList2Reject { get; set; }

        string OptimizerOutputDirectory { get; set; }

        string CarttonIDMaskFilename { get; set; }
        string ShiptonIDMaskFilename { get; set; }
        string ContainerIDMaskFilename { get; set; }

        /// <summary>
        /// Uniqueness and reuse are independent flags, so enforcing uniqueness and allowing reuse
        /// can both be true at once.
        /// </summary>
        Boolean EnforceUniqueContainerID { get; set; }
        Boolean EnforceUniqueContainerBarcode{ get; set; }
        Boolean ReuseContainerIDs{ get; set; }
        Boolean ReuseContainerBarcodes{ get; set; }

        Boolean PrintContainerBarcodes { get; set; }

        Int32 ContainerBarcodeMaxCharacters { get; set; }

        /// <summary>
        /// One label name per code; the LabelFormats groups below repeat RP0 and RPL, but their
        /// first group is named Housing rather than IHP.
        /// </summary>
        string ContainerBarcodeLabelNameIHP { get; set; }
        string ContainerBarcodeLabelNameRP0 { get; set; }
        string ContainerBarcodeLabelNameRPL { get; set; }

        /// <summary>
        /// Colours travel as strings, not Color values, so their text format is fixed by whichever
        /// side parses them.
        /// </summary>
        string AppFontColour { get; set; }
        string AppColourBase { get; set; }
        string TabColourBase { get; set; }
        string AppBackgroundColour { get; set; }
        string AppDisableBackgroundColour { get; set; }

        Boolean ForceCurrentYearOnBarCode { get; set; }
        Boolean AllowBarcodeReprint { get; set; }

        /// <summary>
        /// A settable reference, so the interface allows null or an empty list; readers should
        /// handle both.
        /// </summary>
        Collection<string> LabelPrinterIds { get; set; }
        string LabelPrinterContainer { get; set; }
        string LabelPrinterCarttonTag { get; set; }
        string LabelPrinterShip2Truck { get; set; }
        string LabelPrinterItemMark { get; set; }
        string LabelPrinterPlot { get; set; }
        string LabelPrinterIntersectionPlot { get; set; }

        string LabelFormatsOther { get; set; }

        /// <summary>
        /// Each of the three groups below lists the same five label kinds in the same order as the
        /// LabelPrinter strings above, which add ItemMark between Ship2Truck and Plot.
        /// </summary>
        string LabelFormatsHousingContainer { get; set; }
        string LabelFormatsHousingCarttonTag { get; set; }
        string LabelFormatsHousingShip2Truck { get; set; }
        string LabelFormatsHousingPlot { get; set; }
        string LabelFormatsHousingIntersectionPlot { get; set; }

        string LabelFormatsRP0Container { get; set; }
        string LabelFormatsRP0CarttonTag { get; set; }
        string LabelFormatsRP0Ship2Truck { get; set; }
        string LabelFormatsRP0Plot { get; set; }
        string LabelFormatsRP0IntersectionPlot { get; set; }

        string LabelFormatsRPLContainer { get; set; }
        string LabelFormatsRPLCarttonTag { get; set; }
        string LabelFormatsRPLShip2Truck { get; set; }
        string LabelFormatsRPLPlot { get; set; }
        string LabelFormatsRPLIntersectionPlot { get; set; }

        Boolean ShipAllCarttons { get; set; }
        Boolean CheckContainerBarcodesFirst { get; set; }
        Boolean LabelPrintingAfterOptimization { get; set; }
        Boolean AllowConfigReoptimization { get; set; }

        Int32 MaximumStackingLength { get; set; }
        Int32 MaximumStackingHeight { get; set; }

        Int32 KickerDoorNoCart { get; set; }
        Int32 DefaultBundleNumber { get; set; }
        Int32 MaxBundleNumber { get; set; }
        Int32 MaxKickerDoorNumber { get; set; }
        Int32 MaxProductionLengthCart { get; set; }

        Int32 CutSpeed { get; set; }
        Int32 FlatRadius { get; set; }
        Int32 ToolDiameter { get; set; }
        Int32 DefaultCutAngle { get; set; }
        Int32 SawKerfWidth { get; set; }
        Int32 AngleDrilling { get; set; }
        Int32 BevelDrilling { get; set; }
        Int32 AngleHousing { get; set; }
        Int32 BevelHousing { get; set; }
        Int32 CountersinkDrillingDepth { get; set; }
        Int32 PrimaryDrillingDepth { get; set; }
        Int32 BoardRotationHousing { get; set; }
        Int32 LengthOrientationHousing { get; set; }
        Int32 WidthOrientationHousing { get; set; }

        /// <summary>
        /// Here Reject comes before Fix in each pair, the reverse of the Threshold blocks above.
        /// </summary>
        Double ThresholdOptUnitsReject { get; set; }
        Double ThresholdOptUnitsFix { get; set; }
        Double ThresholdOptLengthReject { get; set; }
        Double ThresholdOptLengthFix { get; set; }
        Double ThresholdOptWidthReject { get; set; }
        Double ThresholdOptWidthFix { get; set; }

        Boolean HouseIgnoreSilvaStraight { get; set; }
        Boolean HouseIgnoreSilvaCurve { get; set; }

        Int32 OptiCutSawType { get; set; }
        Int32 LabelMarkValue { get; set; }
        Double LabelXOffset { get; set; }

        Int32 DropLabelOrientation { get; set; }
        Boolean DropLabelMandatory { get; set; }
        Boolean PrintedDropLabelFlag { get; set; }
        Boolean PrepullHighWaterMarkFlag { get; set; }
        /// <summary>
        /// Four blocking-panel location flags and two prepull outfeed flags, all independent, so
        /// the interface permits none or several to be set.
        /// </summary>
        Boolean BlockingPanelLocationLeftFlag { get; set; }
        Boolean BlockingPanelLocationRightFlag { get; set; }
        Boolean BlockingPanelLocationUpperFlag { get; set; }
        Boolean BlockingPanelLocationLowerFlag { get; set; }
        Boolean PrepullOutfeedLocationLeftFlag { get; set; }
        Boolean PrepullOutfeedLocationRightFlag { get; set; }

        /// <summary>
        /// Blocking-panel values mix types: hole values, position offset, hole size and maximum
        /// width are Int32, while minimum height, high water and overhang width are Double, so only
        /// the latter keep fractions.
        /// </summary>
        Int32 BlockingPanelHoleOffset { get; set; }
        Int32 BlockingPanelHoleYValue { get; set; }
        Int32 BlockingPanelHoleXValue { get; set; }
        Int32 OffsetBlockingPanelPosition { get; set; }

        Double MinBlockingPanelHeight { get; set; }
        Double BlockingPanelHighWater { get; set; }

        Int32 MaxBlockingPanelWidth { get; set; }
        Int32 BlockingPanelHoleSize { get; set; }

        Double OverHangBlockingPanelWidth { get; set; }

        Boolean PlaceBlockingPanelHoles { get; set; }

        Boolean KickerDoorUseInfeedPosition { get; set; }
        Boolean KickerDoorOKForBundle { get; set; }

        /// <summary>
        /// The four UnitCutList members further down match the last four SequCutList members by
        /// suffix; the Sequ group adds two flags and two CutOpt integers.
        /// </summary>
        Boolean UseSequCutList { get; set; }
        Boolean UseSequCutListCart { get; set; }
        Int32 SequCutListCutOptRPL { get; set; }
        Int32 SequCutListCutOptFinLength { get; set; }
        Int32 SequCutListItemGrouping { get; set; }
        Int32 SequCutListPlotGrouping { get; set; }
        Int32 SequCutListMaxPlotsPerItem { get; set; }
        Int32 SequCutListUnitGrouping { get; set; }

        Int32 UnitCutListItemGrouping { get; set; }
        Int32 UnitCutListPlotGrouping { get; set; }
        Int32 UnitCutListMaxPlotsPerItem { get; set; }
        Int32 UnitCutListUnitGrouping { get; set; }

        Boolean KerfOption { get; set; }

        Int32 LabelLocation { get; set; }

        Double LabelHorizontalAndVertical { get; set; }
        Double LabelOverlapAllowance { get; set; }
        Double LabelPadding { get; set; }
        Double PlotLabelFlex { get; set; }
        Double HoleLabelFlex { get; set; }
        Double AccessoryLabelFlex { get; set; }
        Double CartLabelFlex { get; set; }
        Boolean MarkCartLabel { get; set; }

        Boolean MarkPlotLabel { get; set; }

        Double LabelIntersectionFlex { get; set; }
        Double UserLabelFlex { get; set; }
        Double UserLabelLocation { get; set; }
        Double LabelCollisionStepsAccessory { get; set; }
        Double LabelCollisionStepsHole { get; set; }
        Double LabelCollisionStepsIntersectionLabels { get; set; }
        Double LabelCollisionStepsUser { get; set; }
        Double LabelCollisionStepsLabel { get; set; }
        Double AngleAllowance { get; set; }
        Double BevelAllowance { get; set; }

        /// <summary>
        /// Fonts, mark texts, text directions and marking flags each come in slots 1 to 4; slot N
        /// of one group lines up with slot N of the others only by number, not by any type linking
        /// them.
        /// </summary>
        Double Font1Size { get; set; }
        Double Font2Size { get; set; }
        Double Font3Size { get; set; }
        Double Font4Size { get; set; }

        String MarkText1 { get; set; }
        String MarkText2 { get; set; }
        String MarkText3 { get; set; }
        String MarkText4 { get; set; }

        Int32 LabelTextDirection1 { get; set; }
        Int32 LabelTextDirection2 { get; set; }
        Int32 LabelTextDirection3 { get; set; }
        Int32 LabelTextDirection4 { get; set; }

        Int32 MarkingOperationFlag1 { get; set; }
        Int32 MarkingOperationFlag2 { get; set; }
        Int32 MarkingOperationFlag3 { get; set; }
        Int32 MarkingOperationFlag4 { get; set; }

        Double MarkingDepthSaw { get; set; }
        Double MarkingDepthBlade { get; set; }

        Double LabelXYBackupSaw { get; set; }
        Double LabelXYBackupBlade { get; set; }

        /// <summary>
        /// WastePerCut and AnglePerCut share one shape: values A, B and C plus the piece lengths at
        /// the AB and BC boundaries.
        /// </summary>
        Double WastePerCutA { get; set; }
        Double WastePerCutB { get; set; }
        Double WastePerCutC { get; set; }
        Double WastePerCutABPieceLength { get; set; }
        Double WastePerCutBCPieceLength { get; set; }
        Double AnglePerCutA { get; set; }
        Double AnglePerCutB { get; set; }
        Double AnglePerCutC { get; set; }
        Double AnglePerCutABPieceLength { get; set; }
        Double AnglePerCutBCPieceLength { get; set; }
        Double UFBFirstOne { get; set; }
        Double UFBLastOne { get; set; }
        Double UFBWasteValue { get; set; }

        Double XOutOfPanel { get; set; }
        Double YOutOfPanel { get; set; }

        /// <summary>
        /// An Int32 rather than a Boolean, unlike the on/off flags of the other logs below.
        /// </summary>
        Int32 LabelCollisionLoggingFlag { get; set; }

        string LabelCollisionLogDirectory { get; set; }
        Boolean OptimizerEnableExtendedLogging { get; set; }
        Boolean OptimizerUseSawFileDirectory { get; set; }
        
        String OptimizerLogDirectory { get; set; }
        
        /// <summary>
        /// Most logs pair an on/off Boolean with a directory string; DatalogicLog pairs with a
        /// server address instead, and PerformanceLog and PerformanceProcessLog share the one
        /// PerformanceLogDirectory.
        /// </summary>
        Boolean ActionLatency { get; set; }
        string ActionLatencyLogDirectory { get; set; }
        Boolean ApplicationDebugLog { get; set; }
        string ApplicationDebugLogDirectory { get; set; }
        Boolean DatalogicLog { get; set; }
        string DatalogicLogServerAddress { get; set; }
        Boolean Errorlog { get; set; }
        string ErrorLogDirectory { get; set; }
        Boolean EventLog { get; set; }
        string EventLogDirectory { get; set; }
        Boolean KeypressLog { get; set; }
        string KeypressLogDirectory { get; set; }
        Boolean Messagelog { get; set; }
        string MessageLogDirectory { get; set; }
        Boolean ModuleLog { get; set; }
        string ModuleLogDirectory { get; set; }
        Boolean Noteslog { get; set; }
        string NotesLogDirectory { get; set; }
        Boolean OptimizerCalculationLog { get; set; }
        string OptimizerCalculationLogDirectory { get; set; }
        Boolean OptimizerProcessLog { get; set; }
        string OptimizerProcessLogDirectory { get; set; }
        Boolean PerformanceLog { get; set; }
        Boolean PerformanceProcessLog { get; set; }
        string PerformanceLogDirectory { get; set; }
        Boolean ScanLog { get; set; }
        string ScanLogDirectory { get; set; }
        Boolean SoftwareControlsLog { get; set; }
        string SoftwareControlsLogDirectory { get; set; }
        Boolean SQLActivityLog { get; set; }
        string SQLActivityLogDirectory { get; set; }
        Boolean Tracelog { get; set; }
        string TraceLogDirectory { get; set; }
        string DefaultProductionRunName { get; set; }

        /// <summary>
        /// InventoryGrid is a single string, while MapInventoryGridInfo and CartDoorMapping are
        /// collections of strings.
        /// </summary>
        string InventoryGrid { get; set; }
        string BundleMapping { get; set; }
        string CartMapping { get; set; }

        Collection<string> CartDoorMapping{ get; set; }
        Collection<string> MapInventoryGridInfo{ get; set; }
        string PieceTrackingSettings{ get; set; }

        /// <summary>
        /// Twenty fixed, numbered slots; a twenty-first search setting would need a new member in
        /// both the interface and the form.
        /// </summary>
        string FileNameSearchSetting1 { get; set; }
        string FileNameSearchSetting2 { get; set; }
        string FileNameSearchSetting3 { get; set; }
        string FileNameSearchSetting4 { get; set; }
        string FileNameSearchSetting5 { get; set; }
        string FileNameSearchSetting6 { get; set; }
        string FileNameSearchSetting7 { get; set; }
        string FileNameSearchSetting8 { get; set; }
        string FileNameSearchSetting9 { get; set; }
        string FileNameSearchSetting10 { get; set; }
        string FileNameSearchSetting11 { get; set; }
        string FileNameSearchSetting12 { get; set; }
        string FileNameSearchSetting13 { get; set; }
        string FileNameSearchSetting14 { get; set; }
        string FileNameSearchSetting15 { get; set; }
        string FileNameSearchSetting16 { get; set; }
        string FileNameSearchSetting17 { get; set; }
        string FileNameSearchSetting18 { get; set; }
        string FileNameSearchSetting19 { get; set; }
        string FileNameSearchSetting20 { get; set; }

        Boolean KeepDupMoves { get; set; }

        Boolean RestoreDefaultsSelected { get; set; }

        /// <summary>
        /// The logo goes in as a Bitmap through a write-only property and comes out only as raw
        /// bytes through this out parameter, so a caller needing an image back must rebuild it from
        /// the array.
        /// </summary>
        void GetProductLogo(out Byte[] bytes);
        System.Drawing.Bitmap ProductLogo { set; }

        string ProductWebSite { get; set; }

        string ProductReportProductionDirectory { get; set; }

        string LicenseMAC { get; set; }
        string LicenseubNet { get; set; }
        string LicensePlanner { get; set; }
        string LicenseOptimizer { get; set; }
        string LicenseeScanListColLength { get; set; }
        string LicenseeScanListColSKID { get; set; }
    }
}
