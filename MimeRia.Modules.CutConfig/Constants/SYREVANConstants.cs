/*
 * Holds the text names of the module's configuration settings as string constants, grouped by the
 * comments into areas such as outfeed, labels, stacking, inventory and the machine-specific
 * settings. Each constant's value is exactly its own identifier, so the text of a setting's name
 * can be read straight off the constant. Only names live here, with no values, defaults, types or
 * units for the settings. Being const, each string is copied into the calling code at compile
 * time, and because the class is internal only this assembly can reach them.
 */
namespace MimeRia.Modules.CutConfig.Constants
{
    /// <summary>
    /// A plain class with no instance members: every member is a const reached through the type
    /// name, as in SYREVANConstants.Sort, so creating an instance gives nothing.
    /// </summary>
    internal class SYREVANConstants
    {
        /// <summary>
        /// Renaming an identifier leaves its string unchanged, but editing a string changes the
        /// text every user of that constant passes on; identifier and text are equal throughout
        /// this file, so keep the two in step when changing either.
        /// </summary>
        public const string SetBundlePanelMapping = "SetBundlePanelMapping";
        public const string SetCartToDoorMapping = "SetCartToDoorMapping";

        /// <summary>
        /// These nine names come before any group heading. BlockingPanelLocation shares the
        /// blocking-panel wording of the later group but sits here, so a search by group alone
        /// misses it, and Sort is a separate name from SortbyLength further down.
        /// </summary>
        public const string BVXConsolidateParts = "BVXConsolidateParts";
        public const string BlockingPanelLocation = "BlockingPanelLocation";
        public const string PartialPyramidCutoff = "PartialPyramidCutoff";
        public const string SearchDepth = "SearchDepth";
        public const string MathVariance = "MathVariance";
        public const string Sort = "Sort";
        public const string DropLengthBacklash = "DropLengthBacklash";
        public const string RunOptimizer = "RunOptimizer";
        public const string SmartPyramidOrdering = "SmartPyramidOrdering";

        //open design drawings configuration settings
        public const string OpenDesignDrawingInitialDirectory = "OpenDesignDrawingInitialDirectory";
        /// <summary>
        /// The initial, restore and current directory names form a set of three beside a default
        /// job type; the constants hold names only, never a path.
        /// </summary>
        public const string OpenDesignDrawingRestoreDirectory = "OpenDesignDrawingRestoreDirectory";
        public const string OpenDesignDrawingCurrentDirectory = "OpenDesignDrawingCurrentDirectory";
        public const string OpenDesignDrawingDefaultJobType = "OpenDesignDrawingDefaultJobType";


        //production, forced partials and jobsrelated configuration settings
        public const string JobsLookbackMonths = "JobsLookbackMonths";
        /// <summary>
        /// BatchDefaultJobType and OpenDesignDrawingDefaultJobType above are two separate names,
        /// one in each area.
        /// </summary>
        public const string BatchDefaultJobType = "BatchDefaultJobType";
        public const string MaxBundleNumber = "MaxBundleNumber";

        //Blockingpanels related configuration setting
        public const string DefaultBundleNumber = "DefaultBundleNumber";
        public const string BlockingPanelSize = "BlockingPanelSize";
        public const string BlockingPanelHighWaterMark = "BlockingPanelHighWaterMark";
        public const string BlockingPanelLabel = "BlockingPanelLabel";
        public const string ElrotixLabel = "ElrotixLabel";
        public const string ElrotixPrintLengthType = "ElrotixPrintLengthType";
        public const string BlockingPanelHoles = "BlockingPanelHoles";
        public const string BlockingPanelHoleSize = "BlockingPanelHoleSize";
        public const string BlockingPanelHoleLabel = "BlockingPanelHoleLabel";
        /// <summary>
        /// DropPrintOnOff and BlockingPanelPrintOnOff are the only names ending in OnOff; the label
        /// print flags further down use a Print prefix instead, so copy the exact spelling rather
        /// than building a name from a pattern.
        /// </summary>
        public const string DropPrintOnOff = "DropPrintOnOff";
        public const string BlockingPanelPrintOnOff = "BlockingPanelPrintOnOff";

        //outfeed related configuration setting
        public const string  DropLocationFront = "DropLocationFront";
        /// <summary>
        /// Both this group and the blocking-panel group have a HighWaterMark name; they are two
        /// distinct names, one per group.
        /// </summary>
        public const string PrepullingOutfeed = "PrepullingOutfeed";
        public const string PrepullingHighWaterMark = "PrepullingHighWaterMark";
        public const string AllowPrepulls = "AllowPrepulls";

        public const string EnableJobProductDetailToolTip = "EnableJobProductDetailToolTip";
        public const string JobProductDetailStayTime = "JobProductDetailStayTime";

        //outfeed sort order
        public const string SortbyLength = "SortbyLength";

        //for XML file path
        public const string ComplexConfig = "ComplexConfig";
        /// <summary>
        /// Directory names such as ProductionReportsDirectory sit beside flags like
        /// UseProductionRules and plain names like Drafter, so a constant's group tells nothing
        /// about the kind of value stored under it.
        /// </summary>
        public const string ProductSeriesUnitSizes = "ProductSeriesUnitSizes";
        public const string Drafter = "Drafter";
        public const string ProductionName = "ProductionName";
        public const string UseProductionRules = "UseProductionRules";
        public const string ProductionReportsDirectory = "ProductionReportsDirectory";

        //import products related configuration settings
        public const string ValidateImportProducts = "ValidateImportProducts";
        public const string SetIDToRootID = "SetIDToRootID";
        public const string ImportValidationInventory = "ImportValidationInventory";

        //for logging of bip and optimizer
        public const string BLIPLoggingDirectory = "BLIPLoggingDirectory";
        /// <summary>
        /// Two parallel sets of four follow, one with the BLIP prefix and one with Optimizer: a
        /// logging directory, a use-output-directory name, an extended-logging name and a
        /// do-logging name. Word order differs inside each set, ExtendedBLIPLogging against
        /// BLIPDoLogging, so copy spellings exactly.
        /// </summary>
        public const string BLIPUseOutputDirectory = "BLIPUseOutputDirectory";
        public const string ExtendedBLIPLogging = "ExtendedBLIPLogging";
        public const string BLIPDoLogging = "BLIPDoLogging";
        public const string OptimizerLoggingDirectory = "OptimizerLoggingDirectory";
        public const string OptimizerUseOutputDirectory = "OptimizerUseOutputDirectory";
        public const string ExtendedOptimizerLogging = "ExtendedOptimizerLogging";
        public const string OptimizerDoLogging = "OptimizerDoLogging";

        //Hundegger And Alpine related Configuration Settings
        public const string TargetSawType = "TargetSawType";
        /// <summary>
        /// CutHoles and CutSpecialEndCuts carry no machine prefix although they are grouped with
        /// the machine settings.
        /// </summary>
        public const string CutHoles = "CutHoles";
        public const string CutSpecialEndCuts = "CutSpecialEndCuts";

        //used to determine variable or fixed font output
        public const string UseVariableWidthFont = "UseVariableWidthFont";
        /// <summary>
        /// The five character classes, ExtraNarrow through ExtraWide, line up one for one with the
        /// five Width names in each of the Small, Large and FS32 sets below. Keeping them parallel
        /// means adding a new class in all four places. FontsVariableCharacterWidth near the end of
        /// the class is a separate name from UseVariableWidthFont.
        /// </summary>
        public const string ExtraNarrowChars = "ExtraNarrowChars";
        public const string NarrowChars = "NarrowChars";
        public const string MediumChars = "MediumChars";
        public const string WideChars = "WideChars";
        public const string ExtraWideChars = "ExtraWideChars";

        //used to set lines for output
        public const string DefaultCharWidth = "DefaultCharWidth";
        /// <summary>
        /// The Small, Large and FS32 sets each hold the same twelve suffixes in the same order,
        /// HorizontalWidth through WidthExtraWide, and differ only in prefix. A name in one set
        /// becomes its twin by swapping the prefix, for example SmallSpacing to LargeSpacing.
        /// DefaultCharWidth just above has no prefix and belongs to none of the three.
        /// </summary>
        public const string SmallHorizontalWidth = "SmallHorizontalWidth";
        public const string SmallHorizontalHeight = "SmallHorizontalHeight";
        public const string SmallVerticalWidth = "SmallVerticalWidth";
        public const string SmallVerticalHeight = "SmallVerticalHeight";
        public const string SmallSpacing = "SmallSpacing";
        public const string SmallMarkWidth = "SmallMarkWidth";
        public const string SmallOutputName = "SmallOutputName";
        public const string SmallWidthExtraNarrow = "SmallWidthExtraNarrow";
        public const string SmallWidthNarrow = "SmallWidthNarrow";
        public const string SmallWidthMedium = "SmallWidthMedium";
        public const string SmallWidthWide = "SmallWidthWide";
        public const string SmallWidthExtraWide = "SmallWidthExtraWide";

        public const string LargeHorizontalWidth = "LargeHorizontalWidth";
        public const string LargeHorizontalHeight = "LargeHorizontalHeight";
        public const string LargeVerticalWidth = "LargeVerticalWidth";
        public const string LargeVerticalHeight = "LargeVerticalHeight";
        public const string LargeSpacing = "LargeSpacing";
        public const string LargeMarkWidth = "LargeMarkWidth";
        public const string LargeOutputName = "LargeOutputName";
        public const string LargeWidthExtraNarrow = "LargeWidthExtraNarrow";
        public const string LargeWidthNarrow = "LargeWidthNarrow";
        public const string LargeWidthMedium = "LargeWidthMedium";
        public const string LargeWidthWide = "LargeWidthWide";
        public const string LargeWidthExtraWide = "LargeWidthExtraWide";

        //keeping Font Scale 3.2 for backward compatibility
        public const string FS32HorizontalWidth = "FS32HorizontalWidth";
        public const string FS32HorizontalHeight = "FS32HorizontalHeight";
        public const string FS32VerticalWidth = "FS32VerticalWidth";
        public const string FS32VerticalHeight = "FS32VerticalHeight";
        public const string FS32Spacing = "FS32Spacing";
        public const string FS32MarkWidth = "FS32MarkWidth";
        public const string FS32OutputName = "FS32OutputName";
        public const string FS32WidthExtraNarrow = "FS32WidthExtraNarrow";
        public const string FS32WidthNarrow = "FS32WidthNarrow";
        public const string FS32WidthMedium = "FS32WidthMedium";
        public const string FS32WidthWide = "FS32WidthWide";
        public const string FS32WidthExtraWide = "FS32WidthExtraWide";

        /// <summary>
        /// This is the only name in the file that states inches, as the LocationMM names state
        /// millimeters; a unit in a name is only part of the text, and nothing here converts or
        /// checks it.
        /// </summary>
        public const string GuaranteedMinimumLengthInches = "GuaranteedMinimumLengthInches";

        //Hundegger Related Configuration Setting
        public const string HundeggerBVN = "HundeggerBVN";
        /// <summary>
        /// BVN and BVX each appear as a bare name, with an extension and a version name added for
        /// BVX; BVXConsolidateParts at the top of the class shares the BVX part but sits outside
        /// this group.
        /// </summary>
        public const string HundeggerBVX = "HundeggerBVX";
        public const string HundeggerBoardRotation = "HundeggerBoardRotation";
        public const string HundeggerBVXExtension = "HundeggerBVXExtension";
        public const string HundeggerBVXVersion = "HundeggerBVXVersion";

        public const string HundeggerMaxPartDepth = "HundeggerMaxPartDepth";
        public const string HundeggerDefaultPartDepth = "HundeggerDefaultPartDepth";
        public const string HundeggerMachineNumber = "HundeggerMachineNumber";
        /// <summary>
        /// InitialOffcut and WasteLength sit in this machine group without its prefix.
        /// </summary>
        public const string InitialOffcut = "InitialOffcut";
        public const string WasteLength = "WasteLength";

        public const string HundeggerCutRefSide = "HundeggerCutRefSide";
        public const string HundeggerCutDefaultAngle = "HundeggerCutDefaultAngle";
        /// <summary>
        /// The later machine group has a kerf name of its own, so the two machines keep distinct
        /// kerf names.
        /// </summary>
        public const string HundeggerSawKerf = "HundeggerSawKerf";

        /// <summary>
        /// The contour names cover tool, speed and flat radius, and the drill names after them
        /// cover reference side, angle, bevel, depth and CSDepth. OverrideContourOperations under
        /// the reports heading is a separate name from the use-contour name here.
        /// </summary>
        public const string HundeggerUseContourOperations = "HundeggerUseContourOperations";
        public const string HundeggerToolID = "HundeggerToolID";
        public const string HundeggerToolDiameter = "HundeggerToolDiameter";
        public const string HundeggerCutSpeed = "HundeggerCutSpeed";
        public const string HundeggerContourFlatRadius = "HundeggerContourFlatRadius";
        public const string HundeggerDrillRefSide = "HundeggerDrillRefSide";
        public const string HundeggerDrillAngle = "HundeggerDrillAngle";
        public const string HundeggerDrillBevel = "HundeggerDrillBevel";
        public const string HundeggerDrillDepth = "HundeggerDrillDepth";
        public const string HundeggerDrillCSDepth = "HundeggerDrillCSDepth";
        
        /// <summary>
        /// Six housing names follow: reference side, width and length orientation, angle, bevel and
        /// rotation.
        /// </summary>
        public const string HundeggerHousingRefSide = "HundeggerHousingRefSide";
        public const string HundeggerHousingWidthOrient = "HundeggerHousingWidthOrient";
        public const string HundeggerHousingLengthOrient = "HundeggerHousingLengthOrient";
        public const string HundeggerHousingAngle = "HundeggerHousingAngle";
        public const string HundeggerHousingBevel = "HundeggerHousingBevel";
        public const string HundeggerHousingRotation = "HundeggerHousingRotation";

        /// <summary>
        /// The LAM names split into four label names and six mark names, with UseMarkingPencil
        /// placed between the two runs.
        /// </summary>
        public const string HundeggerLAMLabelAlignment = "HundeggerLAMLabelAlignment";
        public const string HundeggerLAMLabelPlacement = "HundeggerLAMLabelPlacement";
        public const string HundeggerLAMLabelHeight = "HundeggerLAMLabelHeight";
        public const string HundeggerLAMLabelAngle = "HundeggerLAMLabelAngle";
        public const string HundeggerLAMUseMarkingPencil = "HundeggerLAMUseMarkingPencil";
        public const string HundeggerLAMMarkAlignment = "HundeggerLAMMarkAlignment";
        public const string HundeggerLAMMarkCharacter = "HundeggerLAMMarkCharacter";
        public const string HundeggerLAMMarkDirection = "HundeggerLAMMarkDirection";
        public const string HundeggerLAMMarkHeight = "HundeggerLAMMarkHeight";
        public const string HundeggerLAMMarkPlacement = "HundeggerLAMMarkPlacement";
        public const string HundeggerLAMMarkFontSize = "HundeggerLAMMarkFontSize";

        //Offset Label Configuration settings
        public const string HundeggerOffsetAccLabel = "HundeggerOffsetAccLabel";
        /// <summary>
        /// Five offset names, for accessory, carting, hole, intersect and member labels. The later
        /// label groups spell these kinds Accessory, Cart and Intersection, and no later group
        /// exists for member labels, so match them by meaning rather than by text.
        /// </summary>
        public const string HundeggerOffsetCartingLabel = "HundeggerOffsetCartingLabel";
        public const string HundeggerOffsetHoleLabel = "HundeggerOffsetHoleLabel";
        public const string HundeggerOffsetIntersectLabel = "HundeggerOffsetIntersectLabel";
        public const string HundeggerOffsetMemberLabel = "HundeggerOffsetMemberLabel";

        /// <summary>
        /// This region height and bottom-spacing pair has a twin with the same two suffixes at the
        /// end of the later machine group.
        /// </summary>
        public const string HundeggerLAMLabelRegionHeight = "HundeggerLAMLabelRegionHeight";
        public const string HundeggerLAMLabelRegionBottomSpacing = "HundeggerLAMLabelRegionBottomSpacing";
        
        //Unloader related configuration setting
        public const string UseAutomaticStacker = "UseAutomaticStacker";
        public const string MaxKickerDoorNumber = "MaxKickerDoorNumber";
        public const string KickerDoorWhenNoCartListed = "KickerDoorWhenNoCartListed";

        //Alpine Related Configuration setting
        public const string AlpineLabelCharWidth = "AlpineLabelCharWidth";
        /// <summary>
        /// This group repeats ideas found elsewhere: a label max length, a kerf and a label region
        /// pair. LabelMaxLength and LabelPadding under the paint heading and the machine label max
        /// length and padding near the end of the class are further names of the same kind, and
        /// each one is distinct.
        /// </summary>
        public const string AlpineLabelCharSpacing = "AlpineLabelCharSpacing";
        public const string AlpineLabelOffset = "AlpineLabelOffset";
        public const string AlpineLabelPrefix = "AlpineLabelPrefix";
        public const string AlpineLSTExtension = "AlpineLSTExtension";
        public const string AlpineLabelLocation = "AlpineLabelLocation";
        public const string AlpineLabelDelimiter = "AlpineLabelDelimiter";
        public const string AlpineLabelMaxLength = "AlpineLabelMaxLength";
        public const string AlpineCostCode = "AlpineCostCode";
        public const string AlpineMarkChar = "AlpineMarkChar";
        public const string AlpineDumbTickChar = "AlpineDumbTickChar";
        public const string AlpineDumbTickFreq = "AlpineDumbTickFreq";
        public const string AlpineSawKerf = "AlpineSawKerf";
        public const string AlpineTrimCut = "AlpineTrimCut";

        public const string AlpineLST = "AlpineLST";
        public const string AlpineOptimized = "AlpineOptimized";

        public const string AlpineLabelRegionHeight = "AlpineLabelRegionHeight";
        public const string AlpineLabelRegionBottomSpacing = "AlpineLabelRegionBottomSpacing";


        //Paint Section
        public const string LabelPriority = "LabelPriority";
        /// <summary>
        /// LabelPriority and TruncateLabelStep open the paint group, and the two guardband names
        /// after them split front from rear.
        /// </summary>
        public const string TruncateLabelStep = "TruncateLabelStep";

        public const string PartFrontGuardband = "PartFrontGuardband";
        public const string PartRearGuardband = "PartRearGuardband";
        public const string LabelMaxLength = "LabelMaxLength";
        public const string LabelPadding = "LabelPadding"; 

        /// <summary>
        /// One slop allowance name each for angle, bevel and overlap.
        /// </summary>
        public const string AngleSlopAllowance = "AngleSlopAllowance";
        public const string BevelSlopAllowance = "BevelSlopAllowance";
        public const string OverlapSlopAllowance = "OverlapSlopAllowance";

        //PlotLabel configuration Settings
        public const string PlotLabelCollisionSteps = "PlotLabelCollisionSteps";
        /// <summary>
        /// Plot and user labels each have LocationMM, Flex and CollisionSteps names. Cart labels
        /// have Flex and CollisionSteps, but their location name is EOCLabelLocationMM. Hole,
        /// intersection and accessory labels have Flex and CollisionSteps and no location name at
        /// all.
        /// </summary>
        public const string PlotLabelLocationMM = "PlotLabelLocationMM";
        public const string PlotLabelFlex = "PlotLabelFlex";

        /// <summary>
        /// Each of the six label kinds, plot, user, cart, hole, intersection and accessory, has
        /// four reference slots, Ref1 to Ref4, and each slot has three names: PrintToThisSide, Font
        /// and TextDirection, giving twelve names per kind.
        /// </summary>
        public const string PlotLabelRef1PrintToThisSide = "PlotLabelRef1PrintToThisSide";
        public const string PlotLabelRef1Font = "PlotLabelRef1Font";
        public const string PlotLabelRef1TextDirection = "PlotLabelRef1TextDirection";

        public const string PlotLabelRef2PrintToThisSide = "PlotLabelRef2PrintToThisSide";
        public const string PlotLabelRef2Font = "PlotLabelRef2Font";
        public const string PlotLabelRef2TextDirection = "PlotLabelRef2TextDirection";

        public const string PlotLabelRef3PrintToThisSide = "PlotLabelRef3PrintToThisSide";
        public const string PlotLabelRef3Font = "PlotLabelRef3Font";
        public const string PlotLabelRef3TextDirection = "PlotLabelRef3TextDirection";

        public const string PlotLabelRef4PrintToThisSide = "PlotLabelRef4PrintToThisSide";
        public const string PlotLabelRef4Font = "PlotLabelRef4Font";
        public const string PlotLabelRef4TextDirection = "PlotLabelRef4TextDirection";

        //UserLabel configuration Settings
        public const string UserLabelLocationMM = "UserLabelLocationMM";
        /// <summary>
        /// Only user labels have an AltLabel name. It sits apart from the AltLabelPrint flags
        /// further down.
        /// </summary>
        public const string UserLabelFlex = "UserLabelFlex";
        public const string UserLabelAltLabel = "UserLabelAltLabel";
        public const string UserLabelCollisionSteps = "UserLabelCollisionSteps";

        public const string UserLabelRef1PrintToThisSide = "UserLabelRef1PrintToThisSide";
        public const string UserLabelRef1Font = "UserLabelRef1Font";
        public const string UserLabelRef1TextDirection = "UserLabelRef1TextDirection";

        public const string UserLabelRef2PrintToThisSide = "UserLabelRef2PrintToThisSide";
        public const string UserLabelRef2Font = "UserLabelRef2Font";
        public const string UserLabelRef2TextDirection = "UserLabelRef2TextDirection";

        public const string UserLabelRef3PrintToThisSide = "UserLabelRef3PrintToThisSide";
        public const string UserLabelRef3Font = "UserLabelRef3Font";
        public const string UserLabelRef3TextDirection = "UserLabelRef3TextDirection";

        public const string UserLabelRef4PrintToThisSide = "UserLabelRef4PrintToThisSide";
        public const string UserLabelRef4Font = "UserLabelRef4Font";
        public const string UserLabelRef4TextDirection = "UserLabelRef4TextDirection";

        //PlotLabel And UserLabel Section
        public const string LabelProjectPrefix = "LabelProjectPrefix";
        /// <summary>
        /// The eight prefix names line up with the print flags below, but Panel and Cart here pair
        /// with PanelID and CartNumber there, and Length pairs with LabelPrintLength and
        /// LabelPrintLengthUnits, which come after LabelingOrder.
        /// </summary>
        public const string LabelSitePrefix = "LabelSitePrefix";
        public const string LabelJobPrefix = "LabelJobPrefix";
        public const string LabelWOPrefix = "LabelWOPrefix";
        public const string LabelPanelPrefix = "LabelPanelPrefix";
        public const string LabelCartPrefix = "LabelCartPrefix";
        public const string LabelBundlePrefix = "LabelBundlePrefix";
        public const string LabelLengthPrefix = "LabelLengthPrefix";

        /// <summary>
        /// Seven print flags, project through bundle; the length flag is listed on its own after
        /// LabelingOrder.
        /// </summary>
        public const string LabelPrintProject = "LabelPrintProject";
        public const string LabelPrintSite = "LabelPrintSite";
        public const string LabelPrintJob = "LabelPrintJob";
        public const string LabelPrintWO = "LabelPrintWO";
        public const string LabelPrintPanelID = "LabelPrintPanelID";
        public const string LabelPrintCartNumber = "LabelPrintCartNumber";
        public const string LabelPrintBundle = "LabelPrintBundle";

        public const string LabelingOrder = "LabelingOrder";
        public const string LabelPrintLength = "LabelPrintLength";
        public const string LabelPrintLengthUnits = "LabelPrintLengthUnits";

        //Alternative Label Section
        public const string AltLabelPrintProject = "AltLabelPrintProject";
        /// <summary>
        /// The alternative set repeats the print flags with an Alt prefix, eight in all including
        /// length, but has no units or ordering name of its own.
        /// </summary>
        public const string AltLabelPrintSite = "AltLabelPrintSite";
        public const string AltLabelPrintJob = "AltLabelPrintJob";
        public const string AltLabelPrintWO = "AltLabelPrintWO";
        public const string AltLabelPrintPanelID = "AltLabelPrintPanelID";
        public const string AltLabelPrintCartNumber = "AltLabelPrintCartNumber";
        public const string AltLabelPrintBundle = "AltLabelPrintBundle";
        public const string AltLabelPrintLength = "AltLabelPrintLength";

        //Outfeed Optimization Section
        public const string OutfeedOptmizationAbbrevNone = "OutfeedOptmizationAbbrevNone";
        /// <summary>
        /// Five outfeed optimization option names, from None to the two external sorts, all spelled
        /// Optmization in both identifier and text, so search for that spelling.
        /// </summary>
        public const string OutfeedOptmizationAbbrevPyramidByUnitsize = "OutfeedOptmizationAbbrevPyramidByUnitsize";
        public const string OutfeedOptmizationAbbrevPanelsInBundle = "OutfeedOptmizationAbbrevPanelsInBundle";
        public const string OutfeedOptmizationAbbrevExternalSortByBundle = "OutfeedOptmizationAbbrevExternalSortByBundle";
        public const string OutfeedOptmizationAbbrevExternalSortByUnitsize = "OutfeedOptmizationAbbrevExternalSortByUnitsize";

        //CartLabels configuration settings
        public const string CartLabelCollisionSteps = "CartLabelCollisionSteps";
        /// <summary>
        /// EOCLabelLocationMM and EOCMark share the EOC prefix, while PrintEndOfCartLabel and
        /// PrintCartingLabels are two separate print flags.
        /// </summary>
        public const string EOCLabelLocationMM = "EOCLabelLocationMM";
        public const string EOCMark = "EOCMark";
        public const string CartLabelFlex = "CartLabelFlex";
        public const string PrintEndOfCartLabel = "PrintEndOfCartLabel";
        public const string PrintCartingLabels = "PrintCartingLabels";
        
        public const string CartLabelRef1PrintToThisSide = "CartLabelRef1PrintToThisSide";
        public const string CartLabelRef1Font = "CartLabelRef1Font";
        public const string CartLabelRef1TextDirection = "CartLabelRef1TextDirection";

        public const string CartLabelRef2PrintToThisSide = "CartLabelRef2PrintToThisSide";
        public const string CartLabelRef2Font = "CartLabelRef2Font";
        public const string CartLabelRef2TextDirection = "CartLabelRef2TextDirection";

        public const string CartLabelRef3PrintToThisSide = "CartLabelRef3PrintToThisSide";
        public const string CartLabelRef3Font = "CartLabelRef3Font";
        public const string CartLabelRef3TextDirection = "CartLabelRef3TextDirection";

        public const string CartLabelRef4PrintToThisSide = "CartLabelRef4PrintToThisSide";
        public const string CartLabelRef4Font = "CartLabelRef4Font";
        public const string CartLabelRef4TextDirection = "CartLabelRef4TextDirection";

        //HoleLabel configuration settings
        public const string HoleLabelFlex = "HoleLabelFlex";
        /// <summary>
        /// The hole, intersection and accessory groups each open with Flex, a Print...Labels flag
        /// and CollisionSteps, in that order.
        /// </summary>
        public const string PrintHoleLabels = "PrintHoleLabels";
        public const string HoleLabelCollisionSteps = "HoleLabelCollisionSteps";

        public const string HoleLabelRef1PrintToThisSide = "HoleLabelRef1PrintToThisSide";
        public const string HoleLabelRef1Font = "HoleLabelRef1Font";
        public const string HoleLabelRef1TextDirection = "HoleLabelRef1TextDirection";

        public const string HoleLabelRef2PrintToThisSide = "HoleLabelRef2PrintToThisSide";
        public const string HoleLabelRef2Font = "HoleLabelRef2Font";
        public const string HoleLabelRef2TextDirection = "HoleLabelRef2TextDirection";

        public const string HoleLabelRef3PrintToThisSide = "HoleLabelRef3PrintToThisSide";
        public const string HoleLabelRef3Font = "HoleLabelRef3Font";
        public const string HoleLabelRef3TextDirection = "HoleLabelRef3TextDirection";

        public const string HoleLabelRef4PrintToThisSide = "HoleLabelRef4PrintToThisSide";
        public const string HoleLabelRef4Font = "HoleLabelRef4Font";
        public const string HoleLabelRef4TextDirection = "HoleLabelRef4TextDirection";

        //IntersectionLabels configuration settings 
        public const string IntersectionLabelFlex = "IntersectionLabelFlex";
        public const string PrintIntersectionLabels = "PrintIntersectionLabels";
        public const string IntersectionLabelCollisionSteps = "IntersectionLabelCollisionSteps";

        public const string IntersectionLabelRef1PrintToThisSide = "IntersectionLabelRef1PrintToThisSide";
        public const string IntersectionLabelRef1Font = "IntersectionLabelRef1Font";
        public const string IntersectionLabelRef1TextDirection = "IntersectionLabelRef1TextDirection";

        public const string IntersectionLabelRef2PrintToThisSide = "IntersectionLabelRef2PrintToThisSide";
        public const string IntersectionLabelRef2Font = "IntersectionLabelRef2Font";
        public const string IntersectionLabelRef2TextDirection = "IntersectionLabelRef2TextDirection";

        public const string IntersectionLabelRef3PrintToThisSide = "IntersectionLabelRef3PrintToThisSide";
        public const string IntersectionLabelRef3Font = "IntersectionLabelRef3Font";
        public const string IntersectionLabelRef3TextDirection = "IntersectionLabelRef3TextDirection";

        public const string IntersectionLabelRef4PrintToThisSide = "IntersectionLabelRef4PrintToThisSide";
        public const string IntersectionLabelRef4Font = "IntersectionLabelRef4Font";
        public const string IntersectionLabelRef4TextDirection = "IntersectionLabelRef4TextDirection";

        //AccessoryLabels configuration settings        
        public const string AccessoryLabelFlex = "AccessoryLabelFlex"; 
        public const string PrintAccessoryLabels = "PrintAccessoryLabels";
        public const string AccessoryLabelCollisionSteps = "AccessoryLabelCollisionSteps";

        public const string AccessoryLabelRef1PrintToThisSide = "AccessoryLabelRef1PrintToThisSide";
        public const string AccessoryLabelRef1Font = "AccessoryLabelRef1Font";
        public const string AccessoryLabelRef1TextDirection = "AccessoryLabelRef1TextDirection";

        public const string AccessoryLabelRef2PrintToThisSide = "AccessoryLabelRef2PrintToThisSide";
        public const string AccessoryLabelRef2Font = "AccessoryLabelRef2Font";
        public const string AccessoryLabelRef2TextDirection = "AccessoryLabelRef2TextDirection";

        public const string AccessoryLabelRef3PrintToThisSide = "AccessoryLabelRef3PrintToThisSide";
        public const string AccessoryLabelRef3Font = "AccessoryLabelRef3Font";
        public const string AccessoryLabelRef3TextDirection = "AccessoryLabelRef3TextDirection";

        public const string AccessoryLabelRef4PrintToThisSide = "AccessoryLabelRef4PrintToThisSide";
        public const string AccessoryLabelRef4Font = "AccessoryLabelRef4Font";
        public const string AccessoryLabelRef4TextDirection = "AccessoryLabelRef4TextDirection";

        /// <summary>
        /// Marks differ from the label kinds: single and double marks have one print flag each, and
        /// their four reference slots carry only PrintToThisSide, with no Font or TextDirection
        /// names.
        /// </summary>
        public const string PrintSingleMarks = "PrintSingleMarks";
        public const string PrintDoubleMarks = "PrintDoubleMarks";
        public const string AllowLabelsInDoubleMarks = "AllowLabelsInDoubleMarks";

        public const string SingleMarkRef1PrintToThisSide = "SingleMarkRef1PrintToThisSide"; 
        public const string SingleMarkRef2PrintToThisSide = "SingleMarkRef2PrintToThisSide"; 
        public const string SingleMarkRef3PrintToThisSide = "SingleMarkRef3PrintToThisSide"; 
        public const string SingleMarkRef4PrintToThisSide = "SingleMarkRef4PrintToThisSide"; 
        
        public const string DoubleMarkRef1PrintToThisSide = "DoubleMarkRef1PrintToThisSide"; 
        public const string DoubleMarkRef2PrintToThisSide = "DoubleMarkRef2PrintToThisSide"; 
        public const string DoubleMarkRef3PrintToThisSide = "DoubleMarkRef3PrintToThisSide"; 
        public const string DoubleMarkRef4PrintToThisSide = "DoubleMarkRef4PrintToThisSide"; 

        //Stacking Section
        public const string BoardStackingOn = "BoardStackingOn";
        /// <summary>
        /// BoardStackingOn is this group's on/off name. After it come six AllowStacking...Match
        /// names for holes, angles, plot labels, jobs, carts and sort order, then the WithMarks and
        /// WithOvals names, with the max height and max length pair placed between those two.
        /// </summary>
        public const string AllowStackingHolesMatch = "AllowStackingHolesMatch";
        public const string AllowStackingAnglesMatch = "AllowStackingAnglesMatch";
        public const string AllowStackingPlotLabelsMatch = "AllowStackingPlotLabelsMatch";
        public const string AllowStackingJobsMatch = "AllowStackingJobsMatch";
        public const string AllowStackingCartsMatch = "AllowStackingCartsMatch";
        public const string AllowStackingSortOrderMatch = "AllowStackingSortOrderMatch";
        public const string AllowStackingWithMarks = "AllowStackingWithMarks";
        public const string MaxStackingHeight = "MaxStackingHeight";
        public const string MaxStackingLength = "MaxStackingLength";
        public const string AllowStackingWithOvals = "AllowStackingWithOvals";

        //Reports Section
        public const string OverrideContourOperations = "OverrideContourOperations";
        /// <summary>
        /// The names under the reports heading cover contours, history, what-if data, inventory
        /// filters and job closing. CloseJobsAfterBatch here and AutomaticallyCloseJobs at the end
        /// of the class are two separate names.
        /// </summary>
        public const string ConfigReportDescriptions = "ConfigReportDescriptions";
        public const string ProductionHistoryCutoff = "ProductionHistoryCutoff";
        public const string WhatIfScenarioDataDefault = "WhatIfScenarioDataDefault";
        public const string InventoryLocationFilter = "InventoryLocationFilter";
        public const string CurrentFloorConfig = "CurrentFloorConfig";
        public const string CloseJobsAfterBatch = "CloseJobsAfterBatch";
        public const string CommitInsufficientNonCuts = "CommitInsufficientNonCuts";

        //reporting and inventory related configuration setting
        public const string ImportReconcileReport = "ImportReconcileReport";
        public const string InventoryReportLocations = "InventoryReportLocations";
        public const string InventorySummaryLocations = "InventorySummaryLocations";

        /// <summary>
        /// Cut and ship each have a destination and a source inventory name, and below them each
        /// has alternate output, input, output location and process names. Only cut adds
        /// RawLocation and OffcutRoundingEnabled, and InventoryCartLength ends the ship set.
        /// </summary>
        public const string CutDestinationInventory = "CutDestinationInventory";
        public const string CutSourceInventory = "CutSourceInventory";
        public const string ShipDestinationInventory = "ShipDestinationInventory";
        public const string ShipSourceInventory = "ShipSourceInventory";

        public const string CutAlternateOutputLocation = "CutAlternateOutputLocation";
        public const string CutInputLocation = "CutInputLocation";
        public const string OffcutRoundingEnabled = "OffcutRoundingEnabled";
        public const string CutOutputLocation = "CutOutputLocation";
        public const string CutProcess = "CutProcess";
        public const string CutRawLocation = "CutRawLocation";

        public const string ShipAlternateOutputLocation = "ShipAlternateOutputLocation";
        public const string ShipInputLocation = "ShipInputLocation";
        public const string ShipOutputLocation = "ShipOutputLocation";
        public const string ShipProcess = "ShipProcess";
        public const string InventoryCartLength = "InventoryCartLength";
        
        //Hundegger Label Settings
        public const string HundeggerLabelMaxLength = "HundeggerLabelMaxLength";
        public const string HundeggerLabelPadding = "HundeggerLabelPadding";

        public const string BatchJobs = "BatchJobs";

        //font scale features
        public const string FontsVariableCharacterWidth = "FontsVariableCharacterWidth";

        //for JobTrim Page
        public const string AutoRoundingDelimiter = "AutoRoundingDelimiter";
        /// <summary>
        /// Auto rounding has a delimiter and a suffix name, while job trim has separate add and
        /// subtract delimiters plus a suffix, a default length and a PETMark; only the names are
        /// here, not the characters.
        /// </summary>
        public const string AutoRoundingSuffix = "AutoRoundingSuffix";
        public const string ItemSplitDelimiter = "ItemSplitDelimiter";
        public const string JobTrimAddDelimiter = "JobTrimAddDelimiter";
        public const string JobTrimSubDelimiter = "JobTrimSubDelimiter";
        public const string JobTrimSuffix = "JobTrimSuffix";
        public const string JobTrimDefaultLength = "JobTrimDefaultLength";
        public const string JobTrimPETMark = "JobTrimPETMark";

        //for Day of The Week
        public const string DOWSunday = "DOWSunday";
        /// <summary>
        /// Seven day names, Sunday to Saturday, plus FirstDayOfWeek; nothing in these constants
        /// sets which day comes first.
        /// </summary>
        public const string DOWMonday = "DOWMonday";
        public const string DOWTuesday = "DOWTuesday";
        public const string DOWWednesday = "DOWWednesday";
        public const string DOWThursday = "DOWThursday";
        public const string DOWFriday = "DOWFriday";
        public const string DOWSaturday = "DOWSaturday";
        public const string FirstDayOfWeek = "FirstDayOfWeek";

        public const string AutomaticallyCloseJobs = "AutomaticallyCloseJobs";
    }
}
