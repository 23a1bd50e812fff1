/*
 * Declares the fields of a Windows Forms settings dialog that implements IApplicationSettingsView
 * and is marked as a Composite UI Application Block smart part. Many of its input controls carry a
 * ConfigKey attribute whose string names the setting that control stands for, so the field name
 * and the setting key are separate identifiers that only the attribute links. The controls are
 * Infragistics editors, grids, tab pages and buttons, plus a few standard WinForms controls and
 * custom user controls. Alongside them, a few plain fields hold form state: an event-wiring flag,
 * a remembered bundle number, a public string, a dialog result and the presenter.
 */
using System.ComponentModel;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Modules.CutConfig.Views.User_Control;
using ReportingFramework;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// Summary description for frmApplicationSettingsView.
    /// </summary>
    [SmartPart]
    public partial class frmApplicationSettingsView : Form,
        IApplicationSettingsView
    {
        /// <summary>
        /// Starts false. A C# event keeps every handler added with +=, so if this flag guards the
        /// wiring of control events, testing it first is what stops a second pass from subscribing
        /// each handler again and making it run twice per event.
        /// </summary>
        private bool EventHandelersSet = false;
        /// <summary>
        /// Starts at 0, so until some value is stored here, any comparison against it treats the
        /// earlier bundle number as 0.
        /// </summary>
        private int bundleNumberBeforeChange = 0;
        /// <summary>
        /// A public field rather than a property, so any code holding the form can read or
        /// overwrite it directly and no change notification runs; as a string with no initializer
        /// it starts null.
        /// </summary>
        public string txtbox;
        /// <summary>
        /// Starts as Cancel rather than the enum default None (value 0), so it holds Cancel until
        /// some path assigns it. It is a private field, separate from the inherited
        /// Form.DialogResult property, and assigning one does not change the other.
        /// </summary>
        private DialogResult result = System.Windows.Forms.DialogResult.Cancel;

        /// <summary>
        /// Presenter half of the view–presenter pair: the form is the IApplicationSettingsView, and
        /// this field refers to its ApplicationSettingsViewPresenter. It is null until assigned, so
        /// a call through it before then throws NullReferenceException.
        /// </summary>
        private ApplicationSettingsViewPresenter _presenter;

        private IContainer components;
        /// <summary>
        /// Infragistics tab control for the settings pages. ultraTabSharedControlsPage1 is the page
        /// type whose controls appear on every tab, while each UltraTabPageControl field holds the
        /// controls of a single tab.
        /// </summary>
        private UltraTabControl tbCntrlConfig;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl ultraTabPageControl1;
        private UltraTabPageControl ultraTabPageControl2;
        private UltraTabPageControl ultraTabPageControl3;
        private UltraTabPageControl ultraTabPageControl4;
        private UltraTabPageControl ultraTabPageControl8;
        private UltraTabPageControl ultraTabPageControl9;
        private UltraTabPageControl ultraTabPageControl10;
        private UltraTabPageControl ultraTabPageControl11;
        private UltraTabPageControl ultraTabPageControl12;
        private UltraTabPageControl ultraTabPageControl13;
        private UltraTabPageControl ultraTabPageControl14;
        private UltraTabPageControl ultraTabPageControl15;
        private UltraButton btnRestoreDefaults;
        private UltraButton btnOK;
        private UltraButton btnCancel;
        private Panel panelSaws;
        private UltraLabel lblSettings;
        private UltraLabel lblSeperator;
        private UltraLabel lblMinimumLength;
        private UltraLabel lblWasteLength;
        private UltraLabel lblInitialOffcut;
        private UltraLabel lblSawType;
        /// <summary>
        /// ConfigKey attaches a key string to the field as metadata only. It has no effect by
        /// itself and matters only to code that reads field attributes through reflection. The key
        /// need not match the control name: this text editor carries GuaranteedMinimumLengthInches,
        /// so a search for a setting has to use the attribute string.
        /// </summary>
        [ConfigKey("GuaranteedMinimumLengthInches")]
        private UltraTextEditor txtGuaranteedMinimumLength;
        [ConfigKey("TargetSawType")]
        private UltraComboEditor cbSawType;
        private UltraButton btnHundeggerSettings;
        private UltraButton btnAlpineSettings;
        private Panel panel1;
        /// <summary>
        /// These generically numbered editors carry no ConfigKey, which puts them outside the set
        /// of key-tagged controls; nothing in this class ties them to a setting name. The same
        /// holds for ultraCheckEditor5 and ultraCheckEditor6 further down.
        /// </summary>
        private UltraComboEditor ultraComboEditor1;
        private UltraLabel ultraLabel2;
        private UltraLabel ultraLabel1;
        private UltraLabel lblBatchingOptions;
        private UltraTextEditor ultraTextEditor2;
        private UltraLabel ultraLabel4;
        private UltraCheckEditor ultraCheckEditor4;
        private UltraCheckEditor ultraCheckEditor3;
        private UltraCheckEditor ultraCheckEditor2;
        private UltraCheckEditor ultraCheckEditor1;
        private UltraTextEditor ultraTextEditor1;
        private UltraLabel ultraLabel3;
        private UltraLabel ultraLabel11;
        private UltraLabel ultraLabel10;
        private UltraButton btnAdvanced;
        [ConfigKey("SmartPyramidOrdering")]
        private UltraCheckEditor ckbxEnableSmartPyramid;
        private UltraLabel lblBoardLengthPreference;
        private UltraLabel lblDefaultInventoryLocations;
        /// <summary>
        /// These six product check boxes, and the six product combo editors declared later, carry
        /// no ConfigKey, so none of them is paired with a setting key in this class.
        /// </summary>
        private UltraCheckEditor ckbxOther;
        private UltraCheckEditor ckbxTJRim;
        private UltraCheckEditor ckbxTJIJoist;
        private UltraCheckEditor ckbxTimberstrand;
        private UltraCheckEditor ckbxParallam;
        private UltraCheckEditor ckbxMicrollam;
        private UltraLabel lblEnableCuttingBlocking;
        private UltraLabel ultraLabel17;
        private UltraLabel lblBlockingPanelOptions;
        private UltraLabel lblBlockingPanelOutfeedLocation;
        private UltraLabel lblBlockinPanelSize;
        /// <summary>
        /// The blocking-panel keys form one set of eight: high-water mark, size, print on/off, hole
        /// size, holes on/off, hole label and panel label here, plus BlockingPanelLocation on
        /// cbBlockingPanelLocation much further down. The key order does not follow the control
        /// layout, so look a setting up by its key string.
        /// </summary>
        [ConfigKey("BlockingPanelHighWaterMark")]
        private UltraTextEditor txtBlockingPanelHighWater;
        private UltraLabel lblBlockingPanelHighWaterMark;
        [ConfigKey("BlockingPanelSize")]
        private UltraTextEditor txtBlockingPanelSize;
        private UltraLabel lblBlockingPanelHolesLabel;
        private UltraLabel lblBlockingPanelLabel;
        [ConfigKey("BlockingPanelPrintOnOff")]
        private UltraCheckEditor ckbxEnablePrintingBlockingPanels;
        [ConfigKey("BlockingPanelHoleSize")]
        private UltraTextEditor txtBlockingPanelHoleSize;
        private UltraLabel lblBlockingPanelHoleSize;
        [ConfigKey("BlockingPanelHoles")]
        private UltraCheckEditor ckbxAddHolesToBlocking;
        private UltraLabel lblDropsOptions;
        /// <summary>
        /// The drop settings do not share one key prefix. DropLocationFront and DropPrintOnOff
        /// start with Drop, the printed-length-type and label keys use a different prefix, rounding
        /// uses OffcutRoundingEnabled, and DropLengthBacklash sits on trackBar1 far below, so a
        /// search for "Drop" alone misses several of them.
        /// </summary>
        [ConfigKey("DropLocationFront")]
        private UltraCheckEditor ckbxPlaceDropsBoardFront;
        private UltraLabel ultraLabel26;
        [ConfigKey("ElrotixPrintLengthType")]
        private UltraComboEditor cbPrintedDropLength;
        private UltraLabel lblPrintedDropLength;
        [ConfigKey("ElrotixLabel")]
        private UltraTextEditor txtDropLabel;
        private UltraLabel lblDropLabel;
        [ConfigKey("DropPrintOnOff")]
        private UltraCheckEditor ckbxEnablePrintingDrops;
        [ConfigKey("OffcutRoundingEnabled")]
        private UltraCheckEditor ckbxEnableDropRounding;
        /// <summary>
        /// Three prepull keys are spread over three control types: the high-water mark on a text
        /// editor, AllowPrepulls on a check box and PrepullingOutfeed on cbPrepullOutfeedLocation
        /// lower down. Only two of the three share the Prepulling prefix.
        /// </summary>
        [ConfigKey("PrepullingHighWaterMark")]
        private UltraTextEditor txtPrepullHighWaterMark;
        private UltraLabel lblPrepullHighWaterMark;
        private UltraLabel lblPrepullOutfeedLocation;
        [ConfigKey("AllowPrepulls")]
        private UltraCheckEditor ckbxAllowPrepulls;
        private UltraLabel ultraLabel30;
        private UltraLabel lblPrepullOptions;
        [ConfigKey("BlockingPanelHoleLabel")]
        private UltraTextEditor txtBlockingPanelHoleLabel;
        [ConfigKey("BlockingPanelLabel")]
        private UltraTextEditor txtBlockingPanelLabel;
        private Panel panel2;
        private UltraLabel ultraLabel6;
        private UltraLabel ultraLabel7;
        private UltraCheckEditor ultraCheckEditor6;
        private UltraCheckEditor ultraCheckEditor5;
        private Panel panelOtherOperations;
        /// <summary>
        /// The tool keys on this panel share one prefix. The numeric tool settings, such as
        /// diameter, flat radius, cut speed, saw kerf, drilling depths, angles, bevels and housing
        /// rotation, sit on UltraNumericEditor fields declared much later, while the reference-side
        /// and orientation choices are on combo editors near the end of the block.
        /// </summary>
        [ConfigKey("HundeggerToolID")]
        private UltraTextEditor txtToolID;
        private UltraLabel lblToolID;
        private UltraLabel lblToolDiameter;
        private UltraLabel lblFlatRadius;
        private UltraLabel lblCutSpeed;
        /// <summary>
        /// Two distinct keys concern contour operations: this one and OverrideContourOperations on
        /// ckbxOverrideContourOperations below. They are stored under different keys, so each check
        /// box stands for its own setting.
        /// </summary>
        [ConfigKey("HundeggerUseContourOperations")]
        private UltraCheckEditor ckbxEnableContourOperations;
        [ConfigKey("CutSpecialEndCuts")]
        private UltraCheckEditor ckbxEnableSpecialEnd;
        [ConfigKey("CutHoles")]
        private UltraCheckEditor ckbxEnableHoleCutting;
        private UltraLabel ultraLabel14;
        private UltraLabel ultraLabel13;
        private UltraLabel ultraLabel8;
        private UltraLabel lblContourOperations;
        private UltraLabel lblReferenceSide;
        private UltraLabel lblSawKerfWidth;
        private UltraLabel lblDefaultCutAngle;
        private UltraLabel lblCutOperations;
        private UltraLabel lblReferenceSideDrilling;
        private UltraLabel lblCountersinkDrilling;
        private UltraLabel lblPrimaryDrillingDepth;
        private UltraLabel lblBevel;
        private UltraLabel lblAngle;
        private UltraLabel lblDrillingOperations;
        private UltraLabel lblReferenceSideHousing;
        private UltraLabel lblRotation;
        private UltraLabel lblLengthOrientation;
        private UltraLabel lblWidthOrientation;
        private UltraLabel lblBevelHousing;
        private UltraLabel lblAngleHousing;
        private UltraLabel lblHousingOperations;
        private UltraLabel ultraLabel12;
        private UltraLabel ultraLabel15;
        private UltraLabel ultraLabel16;
        private Panel panelInfeed;
        [ConfigKey("OverrideContourOperations")]
        private UltraCheckEditor ckbxOverrideContourOperations;
        /// <summary>
        /// Infeed stacking uses eleven keys: two AllowStackingWith flags, six AllowStacking…Match
        /// flags, two maximum sizes and BoardStackingOn. The two maxima are on UltraTextEditor
        /// rather than UltraNumericEditor, so their values arrive as text and have to be parsed
        /// wherever a number is needed.
        /// </summary>
        [ConfigKey("AllowStackingWithOvals")]
        private UltraCheckEditor ckbxBoardsWithOvals;
        [ConfigKey("AllowStackingWithMarks")]
        private UltraCheckEditor ckbxBoardsWithMarks;
        [ConfigKey("AllowStackingHolesMatch")]
        private UltraCheckEditor ckbxHolesAreIdentical;
        [ConfigKey("AllowStackingAnglesMatch")]
        private UltraCheckEditor ckbxAnglesAreIdentical;
        [ConfigKey("AllowStackingPlotLabelsMatch")]
        private UltraCheckEditor ckbxPlotLabelsAreIdentical;
        [ConfigKey("AllowStackingSortOrderMatch")]
        private UltraCheckEditor ckbxSortOrdersAreIdentical;
        [ConfigKey("AllowStackingCartsMatch")]
        private UltraCheckEditor ckbxCartsAreIdentical;
        [ConfigKey("AllowStackingJobsMatch")]
        private UltraCheckEditor ckbxJobsAreIdentical;
        [ConfigKey("MaxStackingLength")]
        private UltraTextEditor txtMaxStackingLength;
        private UltraLabel lblMaxStackingLength;
        [ConfigKey("MaxStackingHeight")]
        private UltraTextEditor txtMaxStackingHeight;
        private UltraLabel lblMaxStackingHeight;
        [ConfigKey("BoardStackingOn")]
        private UltraCheckEditor ckbxEnableInfeedBoard;
        private UltraLabel ultraLabel18;
        private UltraLabel lblStacking;
        private Panel panelOutfeed;
        private UltraLabel lblPanelBundleMapping;
        private UltraLabel lblDefaultBundleNo;
        private UltraLabel lblMaxBundleNo;
        private UltraLabel ultraLabel19;
        private UltraLabel lblPanelBundling;
        /// <summary>
        /// The panel bundle grid carries no ConfigKey. The bundle-number settings themselves are
        /// stored on spnMaxBundleNumber and spnDefaultBundleNumber further down, tagged
        /// MaxBundleNumber and DefaultBundleNumber.
        /// </summary>
        private UltraGrid grdPanelBundleMapping;
        private Panel panelReports;
        [ConfigKey("ImportReconcileReport")]
        private UltraCheckEditor ckbxEnableProductReconciliation;
        /// <summary>
        /// Another field whose name and key differ: txtLengthofSortsProduction carries
        /// ProductionHistoryCutoff. Renaming the field leaves the key untouched, while editing the
        /// attribute string changes which setting the control stands for.
        /// </summary>
        [ConfigKey("ProductionHistoryCutoff")]
        private UltraTextEditor txtLengthofSortsProduction;
        private UltraLabel lblLengthShortsProduction;
        private UltraLabel lblLocationsInventorySummary;
        private UltraLabel lblLocationsInventoryReport;
        private UltraLabel ultraLabel55;
        private UltraLabel lblSettingsRports;
        private Panel panelLogging;
        /// <summary>
        /// The two logging groups are parallel, with four keys each: a logging directory on a text
        /// editor, a use-output-directory flag, an extended-logging flag and a do-logging flag. In
        /// the extended key the group prefix sits in the middle (ExtendedOptimizerLogging,
        /// ExtendedBLIPLogging), unlike the other three keys.
        /// </summary>
        [ConfigKey("OptimizerLoggingDirectory")]
        private UltraTextEditor txtLogDirectoryOptimizer;
        private UltraLabel lblLogDirectoryOptimizer;
        [ConfigKey("OptimizerUseOutputDirectory")]
        private UltraCheckEditor ckbxUseSawFileDirectory;
        [ConfigKey("ExtendedOptimizerLogging")]
        private UltraCheckEditor ckbxEnableExtendedLogging;
        [ConfigKey("OptimizerDoLogging")]
        private UltraCheckEditor ckbxEnableThisLog;
        private UltraLabel ultraLabel56;
        private UltraLabel lblOptimizerLogging;
        private UltraLabel ultraLabel59;
        private UltraLabel lblLabelCollisionLogging;
        [ConfigKey("BLIPLoggingDirectory")]
        private UltraTextEditor txtLogDirectoryLabelCollision;
        private UltraLabel lblLogDirectoryLabelCollision;
        [ConfigKey("BLIPUseOutputDirectory")]
        private UltraCheckEditor ckbxUseSawFileDirectoryLabel;
        [ConfigKey("ExtendedBLIPLogging")]
        private UltraCheckEditor ckbxEnableExtendedLoggingLabelCollision;
        [ConfigKey("BLIPDoLogging")]
        private UltraCheckEditor ckbxEnableThisLoggingLabelCollision;
        private Panel panelJobManager;
        private UltraLabel ultraLabel57;
        private UltraLabel lblImportingOptions;
        /// <summary>
        /// The design-drawing import uses three keys sharing the OpenDesignDrawing prefix:
        /// CurrentDirectory and InitialDirectory on text editors here, and RestoreDirectory on the
        /// check box ckkbxImportFromLastDirectory much further down.
        /// </summary>
        [ConfigKey("OpenDesignDrawingCurrentDirectory")]
        private UltraTextEditor txtCurrentDirectory;
        [ConfigKey("OpenDesignDrawingInitialDirectory")]
        private UltraTextEditor txtInitialDirectory;
        private UltraLabel lblCurrentDirectory;
        private UltraLabel lblInitialDirectory;
        private UltraLabel lblValidationInventory;
        private UltraLabel lblJobDateFilter;
        private UltraLabel ultraLabel65;
        private UltraLabel lblDisplay;
        private Panel panelMarkingOperations;
        private UltraLabel ultraLabel58;
        private UltraLabel lblSettingsMarking;
        private UltraButton btnHundeggerSettingsMarking;
        private UltraButton btnAlpineSettingsMarking;
        private UltraLabel ultraLabel60;
        private UltraLabel lblSingleMarks;
        /// <summary>
        /// Single and double marks follow one pattern: a master Print key plus four
        /// per-reference-side PrintToThisSide keys numbered 1 to 4, with double marks adding
        /// AllowLabelsInDoubleMarks. The fields are declared in the order 4, 3, 2, 1, and the field
        /// names vary in where they put the number, so match them by key.
        /// </summary>
        [ConfigKey("PrintSingleMarks")]
        private UltraCheckEditor ckbxPrintSingleMarks;
        [ConfigKey("SingleMarkRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrintSingleRefSide4;
        [ConfigKey("SingleMarkRef3PrintToThisSide")]
        private UltraCheckEditor ckbxSinglePrintRefSide3;
        [ConfigKey("SingleMarkRef2PrintToThisSide")]
        private UltraCheckEditor ckbxSinglePrintRefSide2;
        [ConfigKey("SingleMarkRef1PrintToThisSide")]
        private UltraCheckEditor ckbxSinglePrintRefSide1;
        [ConfigKey("PrintDoubleMarks")]
        private UltraCheckEditor ckbxPrintDoubleMarks;
        private UltraLabel lblDoubleMarks;
        [ConfigKey("DoubleMarkRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrintRefSide4Double;
        [ConfigKey("DoubleMarkRef3PrintToThisSide")]
        private UltraCheckEditor ckbxPrintRefSide3Double;
        [ConfigKey("DoubleMarkRef2PrintToThisSide")]
        private UltraCheckEditor ckbxPrintRefSide2Double;
        [ConfigKey("DoubleMarkRef1PrintToThisSide")]
        private UltraCheckEditor ckbxPrintRefSide1Double;
        [ConfigKey("AllowLabelsInDoubleMarks")]
        private UltraCheckEditor ckbxAllowLabelsDoubleMarks;
        private UltraLabel ultraLabel62;
        private Panel panelLabelOperations2;
        /// <summary>
        /// From here the label settings follow a grid. Each of six label kinds (cart, hole,
        /// accessory, plot, intersection, user) has Font, TextDirection and PrintToThisSide keys
        /// for reference sides 1 to 4: twelve keys per kind and 72 in all, each on its own combo or
        /// check editor. Every kind also has a CollisionSteps key on a text editor and a Flex key
        /// on a numeric editor.
        /// </summary>
        [ConfigKey("CartLabelRef4Font")]
        private UltraComboEditor cbFont4End;
        private UltraLabel lblFont4End;
        [ConfigKey("CartLabelRef3Font")]
        private UltraComboEditor cbFont3End;
        private UltraLabel lblFont3End;
        [ConfigKey("CartLabelRef2Font")]
        private UltraComboEditor cbFont2End;
        private UltraLabel lblFont2End;
        [ConfigKey("CartLabelRef1Font")]
        private UltraComboEditor cbFont1End;
        private UltraLabel lblFont1End;
        [ConfigKey("CartLabelRef4TextDirection")]
        private UltraComboEditor cbText4End;
        private UltraLabel lblText4End;
        [ConfigKey("CartLabelRef3TextDirection")]
        private UltraComboEditor cbText3End;
        private UltraLabel lblText3End;
        [ConfigKey("CartLabelRef2TextDirection")]
        private UltraComboEditor cbText2End;
        private UltraLabel lblText2End;
        [ConfigKey("CartLabelRef1TextDirection")]
        private UltraComboEditor cbText1End;
        private UltraLabel lblText1End;
        [ConfigKey("CartLabelRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrint4EndofCarts;
        [ConfigKey("CartLabelRef3PrintToThisSide")]
        private UltraCheckEditor ckbxPrint3EndofCarts;
        [ConfigKey("CartLabelRef2PrintToThisSide")]
        private UltraCheckEditor ckbxPrint2EndofCarts;
        [ConfigKey("CartLabelRef1PrintToThisSide")]
        private UltraCheckEditor ckbxPrint1EndofCarts;
        private UltraLabel lblLabel;
        private UltraLabel ultraLabel115;
        private UltraLabel lblEndofCart;
        [ConfigKey("HoleLabelRef4Font")]
        private UltraComboEditor cbFont4Hole;
        private UltraLabel lblFont4Hole;
        [ConfigKey("HoleLabelRef3Font")]
        private UltraComboEditor cbFont3Hole;
        private UltraLabel lblFont3Hole;
        [ConfigKey("HoleLabelRef2Font")]
        private UltraComboEditor cbFont2Hole;
        private UltraLabel lblFont2Hole;
        [ConfigKey("HoleLabelRef1Font")]
        private UltraComboEditor cbFont1Hole;
        private UltraLabel lblFont1Hole;
        [ConfigKey("HoleLabelRef4TextDirection")]
        private UltraComboEditor cbText4Hole;
        private UltraLabel lblText4Hole;
        [ConfigKey("HoleLabelRef3TextDirection")]
        private UltraComboEditor cbText3Hole;
        private UltraLabel lblText3Hole;
        [ConfigKey("HoleLabelRef2TextDirection")]
        private UltraComboEditor cbText2Hole;
        private UltraLabel lblText2Hole;
        [ConfigKey("HoleLabelRef1TextDirection")]
        private UltraComboEditor cbText1Hole;
        private UltraLabel lblText1Hole;
        [ConfigKey("HoleLabelRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrint4Hole;
        [ConfigKey("HoleLabelRef3PrintToThisSide")]
        private UltraCheckEditor ckbxPrint3Hole;
        [ConfigKey("HoleLabelRef2PrintToThisSide")]
        private UltraCheckEditor ckbxPrint2Hole;
        [ConfigKey("HoleLabelRef1PrintToThisSide")]
        private UltraCheckEditor ckbxPrint1Hole;
        /// <summary>
        /// The hole-label collision-step value is tagged on this text editor. The
        /// CntrlCollisionSteps user control for hole labels, cntrlCollisionStepsHoleLabel, has no
        /// key, so in this class the setting name belongs to the text editor alone.
        /// </summary>
        [ConfigKey("HoleLabelCollisionSteps")]
        private UltraTextEditor txtCollisionStepsHole;
        private UltraLabel lblCollisionStepsHole;
        private UltraLabel lblHoelLabelFlex;
        [ConfigKey("PrintHoleLabels")]
        private UltraCheckEditor ckbxPrintHoleLabels;
        private UltraLabel ultraLabel83;
        private UltraLabel lblHoleLabels;
        [ConfigKey("AccessoryLabelRef4Font")]
        private UltraComboEditor cbFontSize4Accessory;
        private UltraLabel lblFontSize4Accessory;
        [ConfigKey("AccessoryLabelRef3Font")]
        private UltraComboEditor cbFontSize3Accessory;
        private UltraLabel lblFontSize3Accessory;
        [ConfigKey("AccessoryLabelRef2Font")]
        private UltraComboEditor cbFontSize2Accessory;
        private UltraLabel lblFontSize2Accessory;
        [ConfigKey("AccessoryLabelRef1Font")]
        private UltraComboEditor cbFontSize1Accessory;
        private UltraLabel lblFontSize1Accessory;
        [ConfigKey("AccessoryLabelRef4TextDirection")]
        private UltraComboEditor cbTextDirection4Accessory;
        private UltraLabel lblTextDirection4Accessory;
        /// <summary>
        /// The accessory text-direction combos for sides 3, 2 and 1 are declared back to back, and
        /// two of their labels come only after the accessory block, so declaration order does not
        /// pair each combo with its label.
        /// </summary>
        [ConfigKey("AccessoryLabelRef3TextDirection")]
        private UltraComboEditor cbTextDirection3Accessory;
        [ConfigKey("AccessoryLabelRef2TextDirection")]
        private UltraComboEditor cbTextDirection2Accessory;
        [ConfigKey("AccessoryLabelRef1TextDirection")]
        private UltraComboEditor cbTextDirection1Accessory;
        private UltraLabel lblTextDirection1Accessory;
        [ConfigKey("AccessoryLabelRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrint4Accessory;
        [ConfigKey("AccessoryLabelRef3PrintToThisSide")]
        private UltraCheckEditor ckbxPrint3Accessory;
        [ConfigKey("AccessoryLabelRef2PrintToThisSide")]
        private UltraCheckEditor ckbxPrint2Accessory;
        [ConfigKey("AccessoryLabelRef1PrintToThisSide")]
        private UltraCheckEditor ckbxPrint1Accessory;
        [ConfigKey("AccessoryLabelCollisionSteps")]
        private UltraTextEditor txtCollisionStepsAccessory;
        private UltraLabel lblCollisionSteps;
        private UltraLabel lblAccessoryLabelFlex;
        [ConfigKey("PrintAccessoryLabels")]
        private UltraCheckEditor ckbxPrintAccessoryLabels;
        private UltraLabel ultraLabel63;
        private UltraLabel lblAccessoryLabels;
        private UltraLabel lblTextDirection2Accessory;
        private UltraLabel lblTextDirection3Accessory;
        private UltraLabel ultraLabel36;
        private UltraLabel lblCarts;
        private UltraLabel ultraLabel34;
        private UltraLabel lblUnitSizes;
        [ConfigKey("InventoryCartLength")]
        private UltraTextEditor txtMaxProdLengthCart;
        private UltraLabel lblMaxProdLengthCart;
        private Panel panelLabelOperations1;
        private UltraLabel ultraLabel37;
        private UltraLabel ultraLabel20;
        private UltraLabel lblTextDirection2Plot;
        private UltraButton btnMoreLabel;
        private UltraButton btnFont;
        private UltraButton btnHundLabelSettings;
        private UltraButton btnAlphineLabelSettings;
        private UltraLabel lblLabelIntoBevelAllowance;
        private UltraLabel lblLabelIntoAngelAllowance;
        private UltraLabel LblIntersectionLabelFlex;
        private UltraLabel lblLabelTruncationStep;
        private UltraLabel ultraLabel29;
        private UltraLabel lblLabelOverlapAllowance;
        private UltraLabel ultraLabel31;
        private UltraLabel lblPlotMemberLabelFlex;
        private UltraLabel lblPlotMemberLabelLocation;
        private UltraLabel lblLabelPadding;
        private UltraLabel lblPriority;
        private UltraLabel lblMinDistfromBoardRear;
        private UltraLabel lblMinDistfromBoardFront;
        private UltraLabel lblMaxlblLen;
        private UltraLabel ultraLabel32;
        private UltraLabel lblIntersectionLabels;
        private UltraLabel ultraLabel33;
        private UltraLabel ultraLabel21;
        private UltraLabel ultraLabel35;
        private UltraLabel ultraLabel22;
        private UltraLabel lblPlotMemberLabels;
        [ConfigKey("IntersectionLabelCollisionSteps")]
        private UltraTextEditor txtCollisonStepsIntersectionLabels;
        [ConfigKey("UserLabelCollisionSteps")]
        private UltraTextEditor txtCollisionStepsUser;
        private UltraLabel ultraLabel39;
        private UltraLabel lblCollisionStepsIntersection;
        private UltraLabel ultraLabel40;
        [ConfigKey("PlotLabelCollisionSteps")]
        private UltraTextEditor txtCollisionStepsLabel;
        private UltraLabel ultraLabel41;
        private UltraLabel ultraLabel42;
        private UltraLabel lbLabellCollisionSteps;
        private UltraLabel lblFontSize1Plot;
        /// <summary>
        /// The plot, intersection and user label fields are declared interleaved, reference side by
        /// reference side, rather than grouped by kind. For example, the side-1 print check boxes
        /// for intersection and user labels sit next to the side-1 plot check box, so the key
        /// string is the reliable guide to which kind a field serves.
        /// </summary>
        [ConfigKey("PrintIntersectionLabels")]
        private UltraCheckEditor chkPrintIntersectionlabels;
        [ConfigKey("IntersectionLabelRef1PrintToThisSide")]
        private UltraCheckEditor chkPrintRef1IntersectionLbls;
        [ConfigKey("UserLabelRef1PrintToThisSide")]
        private UltraCheckEditor chkPrintRef1UserMember;
        [ConfigKey("IntersectionLabelRef2PrintToThisSide")]
        private UltraCheckEditor chkPrintRef2IntersectionLbls;
        [ConfigKey("UserLabelRef2PrintToThisSide")]
        private UltraCheckEditor chkPrintRef2UserMember;
        [ConfigKey("PlotLabelRef1PrintToThisSide")]
        private UltraCheckEditor ckbxPrint1Plot;
        [ConfigKey("IntersectionLabelRef3PrintToThisSide")]
        private UltraCheckEditor chkPrintRef3IntersectionLbls;
        [ConfigKey("UserLabelRef3PrintToThisSide")]
        private UltraCheckEditor chkPrintRef3UserMember;
        [ConfigKey("PlotLabelRef2PrintToThisSide")]
        private UltraCheckEditor ckbxPrint2Plot;
        [ConfigKey("IntersectionLabelRef4PrintToThisSide")]
        private UltraCheckEditor chkPrintRef4IntersectionLbls;
        [ConfigKey("UserLabelRef4PrintToThisSide")]
        private UltraCheckEditor chkPrintRef4UserMember;
        [ConfigKey("PlotLabelRef3PrintToThisSide")]
        private UltraCheckEditor ckbxPrint3Plot;
        private UltraLabel ultraLabel52;
        private UltraLabel ultraLabel53;
        [ConfigKey("PlotLabelRef4PrintToThisSide")]
        private UltraCheckEditor ckbxPrint4Plot;
        [ConfigKey("IntersectionLabelRef1TextDirection")]
        private UltraComboEditor CbtxtDirectionRef1IntersectionLbls;
        [ConfigKey("UserLabelRef1TextDirection")]
        private UltraComboEditor CbtxtDirectionRef1User;
        private UltraLabel lblTextDirection1Plot;
        [ConfigKey("IntersectionLabelRef2TextDirection")]
        private UltraComboEditor CbtxtDirectionRef2IntersectionLbls;
        [ConfigKey("UserLabelRef2TextDirection")]
        private UltraComboEditor cbTxtDirectionRef2User;
        [ConfigKey("PlotLabelRef1TextDirection")]
        private UltraComboEditor cbTextDirection1Plot;
        private UltraLabel ultraLabel54;
        private UltraLabel ultraLabel64;
        [ConfigKey("PlotLabelRef2TextDirection")]
        private UltraComboEditor cbTextDirection2Plot;
        [ConfigKey("IntersectionLabelRef3TextDirection")]
        private UltraComboEditor CbtxtDirectionRef3IntersectionLbls;
        [ConfigKey("UserLabelRef3TextDirection")]
        private UltraComboEditor cbtxtDirRef3User;
        private UltraLabel lblTextDirection3Plot;
        private UltraLabel ultraLabel67;
        private UltraLabel ultraLabel68;
        [ConfigKey("PlotLabelRef3TextDirection")]
        private UltraComboEditor cbTextDirection3Plot;
        [ConfigKey("IntersectionLabelRef4TextDirection")]
        private UltraComboEditor CbtxtDirectionRef4IntersectionLbls;
        [ConfigKey("UserLabelRef4TextDirection")]
        private UltraComboEditor cbtextDirectionRef4User;
        private UltraLabel lblTextDirection4Plot;
        [ConfigKey("IntersectionLabelRef1Font")]
        private UltraComboEditor cbFontSizeRef1IntersectionLbls;
        [ConfigKey("UserLabelRef1Font")]
        private UltraComboEditor cbFontSizeRef1UserMember;
        [ConfigKey("PlotLabelRef4TextDirection")]
        private UltraComboEditor cbTextDirection4Plot;
        private UltraLabel ultraLabel69;
        private UltraLabel ultraLabel72;
        [ConfigKey("IntersectionLabelRef2Font")]
        private UltraComboEditor cbFontSizeRef2IntersectionLbls;
        [ConfigKey("PlotLabelRef1Font")]
        private UltraComboEditor cbFontSize1Plot;
        [ConfigKey("UserLabelRef2Font")]
        private UltraComboEditor cbFontSizeRef2UserMember;
        private UltraLabel ultraLabel74;
        private UltraLabel lblFontSize2Plot;
        private UltraLabel ultraLabel75;
        [ConfigKey("IntersectionLabelRef3Font")]
        private UltraComboEditor cbFontSizeRef3IntersectionLbls;
        [ConfigKey("PlotLabelRef2Font")]
        private UltraComboEditor cbFontSize2Plot;
        [ConfigKey("UserLabelRef3Font")]
        private UltraComboEditor cbFontSizeRef3UserMember;
        private UltraLabel ultraLabel76;
        private UltraLabel lblFontSize3Plot;
        private UltraLabel ultraLabel77;
        [ConfigKey("IntersectionLabelRef4Font")]
        private UltraComboEditor cbFontSizeRef4IntersectionLbls;
        [ConfigKey("PlotLabelRef3Font")]
        private UltraComboEditor cbFontSize3Plot;
        [ConfigKey("UserLabelRef4Font")]
        private UltraComboEditor cbFontSizeRef4UserMember;
        private UltraLabel lblFontSize4Plot;
        [ConfigKey("PlotLabelRef4Font")]
        private UltraComboEditor cbFontSize4Plot;
        private UltraButton btnLogCollision;
        private UltraButton btnBrowseOptimizer;
        private OpenFileDialog openFileDialog1;
        private FolderBrowserDialog folderBrowserDialog1;
        /// <summary>
        /// The only TrackBar among the tagged controls. Unlike the Infragistics editors, its Value
        /// is an int limited to Minimum..Maximum, and assigning a number outside that range throws
        /// ArgumentOutOfRangeException, so this setting can only hold whole steps inside the bar's
        /// range.
        /// </summary>
        [ConfigKey("DropLengthBacklash")]
        private TrackBar trackBar1;
        private UltraLabel ultraLabel23;
        private UltraButton btnCurrentDirectory;
        private UltraButton btnInitialDirectory;
        private UltraTabPageControl ultraTabPageControl16;
        /// <summary>
        /// From here many numeric settings use UltraNumericEditor, whose value is numeric rather
        /// than text, unlike earlier size settings such as txtMaxStackingLength. This editor type
        /// has MinValue and MaxValue properties that can bound what the user enters.
        /// </summary>
        [ConfigKey("MaxBundleNumber")]
        private UltraNumericEditor spnMaxBundleNumber;
        [ConfigKey("DefaultBundleNumber")]
        private UltraNumericEditor spnDefaultBundleNumber;
        /// <summary>
        /// The field name and key differ here too: spnJobDateFilter carries JobsLookbackMonths.
        /// </summary>
        [ConfigKey("JobsLookbackMonths")]
        private UltraNumericEditor spnJobDateFilter;
        [ConfigKey("HundeggerCutSpeed")]
        private UltraNumericEditor spnCutSpeed;
        [ConfigKey("HundeggerHousingRotation")]
        private UltraNumericEditor spnBoardRotationHousing;
        [ConfigKey("HundeggerContourFlatRadius")]
        private UltraNumericEditor spnFlatRadius;
        [ConfigKey("HundeggerSawKerf")]
        private UltraNumericEditor spnSawKerfWidth;
        [ConfigKey("HundeggerCutDefaultAngle")]
        private UltraNumericEditor spnDefaultCutAngle;
        [ConfigKey("HundeggerToolDiameter")]
        private UltraNumericEditor spnToolDiameter;
        [ConfigKey("HundeggerDrillDepth")]
        private UltraNumericEditor spnPrimaryDrillingDepth;
        [ConfigKey("HundeggerDrillCSDepth")]
        private UltraNumericEditor spnCountersinkDrillingDepth;
        [ConfigKey("HundeggerDrillBevel")]
        private UltraNumericEditor spnBevelDrilling;
        [ConfigKey("HundeggerDrillAngle")]
        private UltraNumericEditor spnAngleDrilling;
        [ConfigKey("HundeggerHousingBevel")]
        private UltraNumericEditor spnBevelHousing;
        [ConfigKey("HundeggerHousingAngle")]
        private UltraNumericEditor spnAngleHousing;
        [ConfigKey("InitialOffcut")]
        private UltraNumericEditor spnInitialOffcut;
        [ConfigKey("WasteLength")]
        private UltraNumericEditor spnWasteLength;
        /// <summary>
        /// Several allowance keys use a Slop spelling the field names drop. spnBevelAllowance
        /// carries BevelSlopAllowance, spnAngleAllowance carries AngleSlopAllowance, and
        /// spnLabelOverlapAllowance carries OverlapSlopAllowance.
        /// </summary>
        [ConfigKey("BevelSlopAllowance")]
        private UltraNumericEditor spnBevelAllowance;
        [ConfigKey("AngleSlopAllowance")]
        private UltraNumericEditor spnAngleAllowance;
        [ConfigKey("AccessoryLabelFlex")]
        private UltraNumericEditor spnAccessoryLabelFlex;
        [ConfigKey("CartLabelFlex")]
        private UltraNumericEditor spnCartLabelFlex;
        [ConfigKey("OverlapSlopAllowance")]
        private UltraNumericEditor spnLabelOverlapAllowance;
        [ConfigKey("LabelPadding")]
        private UltraNumericEditor spnLabelPadding;
        [ConfigKey("LabelMaxLength")]
        private UltraNumericEditor spnMaxLabelLength;
        [ConfigKey("IntersectionLabelFlex")]
        private UltraNumericEditor spnIntersectionLabelFlex;
        [ConfigKey("HoleLabelFlex")]
        private UltraNumericEditor spnHoleLabelFlex;
        /// <summary>
        /// The guardband keys sit on editors whose field names say Guardband, while the matching
        /// labels declared earlier are named lblMinDistfromBoardRear and lblMinDistfromBoardFront.
        /// </summary>
        [ConfigKey("PartRearGuardband")]
        private UltraNumericEditor spnPartRearGuardband;
        [ConfigKey("PartFrontGuardband")]
        private UltraNumericEditor spnPartFrontGuardband;
        [ConfigKey("PlotLabelFlex")]
        private UltraNumericEditor spnPlotLabelFlex;
        [ConfigKey("TruncateLabelStep")]
        private UltraNumericEditor spnLabelTruncationStep;
        [ConfigKey("PlotLabelLocationMM")]
        private UltraNumericEditor spnPlotLabelLocation;
        [ConfigKey("UserLabelFlex")]
        private UltraNumericEditor spnUserLabelFlex;
        [ConfigKey("UserLabelLocationMM")]
        private UltraNumericEditor spnUserLabelLocation;
        [ConfigKey("BlockingPanelLocation")]
        private UltraComboEditor cbBlockingPanelLocation;
        [ConfigKey("HundeggerHousingLengthOrient")]
        private UltraComboEditor cbLengthOrientationHousing;
        [ConfigKey("PrepullingOutfeed")]
        private UltraComboEditor cbPrepullOutfeedLocation;
        [ConfigKey("HundeggerCutRefSide")]
        private UltraComboEditor cbRefSideCutOperation;
        [ConfigKey("HundeggerHousingRefSide")]
        private UltraComboEditor cbRefSideHousingOperation;
        [ConfigKey("HundeggerDrillRefSide")]
        private UltraComboEditor cbRefSideDrillingOperation;
        /// <summary>
        /// Five CntrlCollisionSteps controls (plot, intersection, hole, accessory, end of cart) and
        /// one CntrlCollisionStepsUsers control for user labels carry no ConfigKey. Each label
        /// kind's collision-step value is tagged on its text editor instead, such as
        /// txtCollisionStepsEndofCart just below.
        /// </summary>
        private CntrlCollisionSteps cntrlCollisionStepsPlotLabel;
        private CntrlCollisionSteps cntrlCollisionStepsIntersectionLabel;
        private CntrlCollisionSteps cntrlCollisionStepsHoleLabel;
        private CntrlCollisionSteps cntrlCollisionStepsAccessoryLabel;
        [ConfigKey("CartLabelCollisionSteps")]
        private UltraTextEditor txtCollisionStepsEndofCart;
        private UltraLabel ultraLabel79;
        private CntrlCollisionSteps cntrlCollisionStepsEndofCarts;
        [ConfigKey("ImportValidationInventory")]
        private UltraComboEditor cbValidationInventory;
        /// <summary>
        /// The same split applies to the inventory location lists: the keys
        /// InventoryReportLocations and InventorySummaryLocations are on text editors, while the
        /// CntrlListView fields cntrlLocationsInventoryReport and cntrlLocationsInventorySummary
        /// carry none.
        /// </summary>
        [ConfigKey("InventoryReportLocations")]
        private UltraTextEditor txtLocationsInventoryReport;
        [ConfigKey("InventorySummaryLocations")]
        private UltraTextEditor txtLocationsInventorySummary;
        private CntrlListView cntrlLocationsInventorySummary;
        private CntrlListView cntrlLocationsInventoryReport;
        private BindingSource bindingSourceCutConfig;
        /// <summary>
        /// The label priority follows that split as well: LabelPriority is tagged on this text
        /// editor, and the CntrlLabelPriority user control declared next carries no key.
        /// </summary>
        [ConfigKey("LabelPriority")]
        private UltraTextEditor txtLabelPrioritySettings;
        private CntrlLabelPriority cntrlLabelPriority;
        [ConfigKey("EOCLabelLocationMM")]
        private UltraNumericEditor spnLabelLocation;
        private UltraLabel lblLabelLocation;
        /// <summary>
        /// The end-of-cart settings use two prefixes. The per-side, flex and collision-step keys
        /// start with CartLabel, the location and mark keys start with EOC, and the two print
        /// switches are PrintCartingLabels and PrintEndOfCartLabel.
        /// </summary>
        [ConfigKey("PrintCartingLabels")]
        private UltraCheckEditor ckbxPrintCartLabelsEndofCart;
        [ConfigKey("PrintEndOfCartLabel")]
        private UltraCheckEditor ckbxPrintEndofCart;
        private UltraLabel ultraLabel80;
        [ConfigKey("EOCMark")]
        private UltraTextEditor txtLabelEndofCart;
        [ConfigKey("OpenDesignDrawingRestoreDirectory")]
        private UltraCheckEditor ckkbxImportFromLastDirectory;
        [ConfigKey("HundeggerHousingWidthOrient")]
        private UltraComboEditor cbWidthOrientationHousing;
        /// <summary>
        /// These four column fields are DataGridViewTextBoxColumn, which can only be hosted by a
        /// DataGridView. grdUnitSize is the one DataGridView field in this class, and the other
        /// grids are UltraGrid, so these columns can only belong to grdUnitSize.
        /// </summary>
        private DataGridViewTextBoxColumn UnitSize;
        private DataGridViewTextBoxColumn Value;
        private DataGridViewTextBoxColumn ProductWidth;
        private DataGridViewTextBoxColumn DefaultValue;
        /// <summary>
        /// Unlike spnMaxBundleNumber and spnDefaultBundleNumber, the kicker-door numeric editors,
        /// the cart-door grid and the automatic-stacking check box carry no ConfigKey, so they are
        /// not part of the key-tagged set.
        /// </summary>
        private UltraNumericEditor spnKickerDoorNoCart;
        private UltraNumericEditor spnMaxKickerDoorNumber;
        private UltraGrid grdCartDoorMapping;
        private UltraLabel lblCartDoorMapping;
        private UltraLabel lblKickerDoorNoCart;
        private UltraLabel lblMaxKickerdoorNo;
        private UltraCheckEditor ckbxEnableAutomaticStacking;
        private UltraLabel ultraLabel27;
        private UltraLabel lblAutomaticStacker;
        private UltraComboEditor cbOther;
        private UltraComboEditor cbTJStrand;
        private UltraComboEditor cbTJIJoists;
        private UltraComboEditor cbTimberstrandLSL;
        private UltraComboEditor cbParallamPSL;
        private UltraComboEditor cbMicrollamLVL;
        private UltraLabel lblOtherProduct;
        private UltraLabel lblTJRimProduct;
        private UltraLabel lblTJIJoistProduct;
        private UltraLabel lblTimberstrandProduct;
        private UltraLabel lblParallamProduct;
        private UltraLabel lblMicrollamProduct;
        private UltraLabel ultraLabel28;
        private UltraLabel lblProductDimensions;
        private Panel panelInventory;
        /// <summary>
        /// The shipping and cut stations use parallel keys: SourceInventory, Process,
        /// DestinationInventory, InputLocation, OutputLocation and AlternateOutputLocation, each
        /// with a Ship or Cut prefix. Only the cut station adds CutRawLocation, so shipping has six
        /// keys and cut has seven. Input locations are on text editors and the output locations are
        /// on combo editors.
        /// </summary>
        [ConfigKey("ShipAlternateOutputLocation")]
        private UltraComboEditor cbAlternateOutputLocationShip;
        [ConfigKey("ShipOutputLocation")]
        private UltraComboEditor cbOutputLocationShip;
        private CntrlListView cntrlOutputLocationShippingInventory;
        private CntrlListView cntrlOutputLocationCutStation;
        private CntrlListView cntrlInputLocationShipping;
        [ConfigKey("ShipSourceInventory")]
        private UltraComboEditor cbSourceShipping;
        [ConfigKey("CutSourceInventory")]
        private UltraComboEditor cbSourceCut;
        [ConfigKey("ShipProcess")]
        private UltraComboEditor cbProcessShipping;
        [ConfigKey("CutProcess")]
        private UltraComboEditor cbProcessCut;
        [ConfigKey("ShipDestinationInventory")]
        private UltraComboEditor cbDestinationShippingInventory;
        [ConfigKey("CutDestinationInventory")]
        private UltraComboEditor cbDestinationCutInventory;
        private CntrlListView cntrlShipListView;
        private CntrlListView cntrlCutListView;
        private UltraLabel ultraLabel25;
        [ConfigKey("CutInputLocation")]
        private UltraTextEditor txtInputLocationCutStation;
        [ConfigKey("ShipInputLocation")]
        private UltraTextEditor txtInputLocationShippingInventory;
        private UltraLabel lblAlternateLocationShipping;
        private UltraLabel lblOutputLocationShipping;
        private UltraLabel lblInputLocationShipping;
        private UltraLabel lblDestinationInventory;
        private UltraLabel lblSourceInventoryShipping;
        private UltraLabel lblProcessShipping;
        private UltraLabel lblShippingInventory;
        private UltraLabel lblDestinationInventoryCut;
        private UltraLabel lblSourceInventoryCut;
        private UltraLabel lblProcessCutStation;
        private UltraLabel ultraLabel38;
        private UltraLabel lblCutStationInventory;
        /// <summary>
        /// Two separate sort keys exist: SortbyLength on cbDefaultSort here, and Sort on
        /// cbBoardSortOptimizationNone further down. Each combo stands for its own setting.
        /// </summary>
        [ConfigKey("SortbyLength")]
        private UltraComboEditor cbDefaultSort;
        private UltraLabel lblDefaultSort;
        private UltraLabel ultraLabel24;
        private UltraLabel lblInventoryList;
        private CntrlCollisionStepsUsers cntrlCollisionStepsUserLabel;
        private UltraCheckEditor ckbxShowDescriptionConfigReport;
        private UltraButton btnProductionReportDirectory;
        [ConfigKey("ProductionReportsDirectory")]
        private UltraTextEditor txtProductionReportsDirectory;
        private UltraLabel lblProductionReportsDirectory;
        private Panel panelCutOptimizer;
        private CntrlListView cntrlInputLocationCutStation;
        private UltraLabel ultraLabel45;
        [ConfigKey("CutOutputLocation")]
        private UltraComboEditor cbOutputlocationCut;
        private UltraLabel lblOutputLocationCut;
        private UltraLabel ultraLabel44;
        private UltraLabel ultraLabel43;
        [ConfigKey("Sort")]
        private UltraComboEditor cbBoardSortOptimizationNone;
        [ConfigKey("UseProductionRules")]
        private UltraCheckEditor ckbxUseProductionRules;
        [ConfigKey("CommitInsufficientNonCuts")]
        private UltraCheckEditor ckbxCommitInsuffNonCut;
        [ConfigKey("ProductionName")]
        private UltraTextEditor txtDefaultProductionRunName;
        private UltraLabel lblDefaultProductionRunName;
        private UltraLabel ultraLabel5;
        private UltraLabel ultraLabel9;
        [ConfigKey("CutAlternateOutputLocation")]
        private UltraComboEditor cbAlternateOutputLocationCut;
        private UltraLabel lblAlternateOutputCut;
        [ConfigKey("CutRawLocation")]
        private UltraComboEditor cbRawLocationCut;
        private UltraLabel lblRawLocationCut;
        /// <summary>
        /// These four location text editors carry no ConfigKey. The output and alternate-output
        /// location keys for both stations are on the combo editors cbOutputlocationCut,
        /// cbAlternateOutputLocationCut, cbOutputLocationShip and cbAlternateOutputLocationShip.
        /// </summary>
        private UltraTextEditor txtAltCutLocations;
        private UltraTextEditor txtAlternateLocationShipping;
        private UltraTextEditor txtOutputLocationCutStation;
        private UltraTextEditor txtOutputLocationShipping;
        private UltraLabel lblPartialPyramidCutoff;
        /// <summary>
        /// A pyramid cutoff held as text, unlike the SmartPyramidOrdering flag, which is a check
        /// box near the top of the class.
        /// </summary>
        [ConfigKey("PartialPyramidCutoff")]
        private UltraTextEditor txtPartialPyramidCutoff;
        private UltraLabel ultraLabel47;
        private UltraLabel ultraLabel46;
        private UltraLabel ultraLabel49;
        private UltraLabel ultraLabel48;
        private UltraLabel ultraLabel61;
        private UltraLabel ultraLabel51;
        private UltraLabel ultraLabel50;
        /// <summary>
        /// The job-trim, item-split and auto-rounding marks, suffixes and delimiters are all held
        /// on text editors rather than combos, so each value is whatever text is entered rather
        /// than a choice from a fixed list.
        /// </summary>
        [ConfigKey("JobTrimPETMark")]
        private UltraTextEditor txtJTPETMark;
        [ConfigKey("JobTrimDefaultLength")]
        private UltraTextEditor txtJTDefaultLen;
        [ConfigKey("JobTrimSuffix")]
        private UltraTextEditor txtJTSuffix;
        [ConfigKey("JobTrimSubDelimiter")]
        private UltraTextEditor txtJTSubDelimiter;
        [ConfigKey("JobTrimAddDelimiter")]
        private UltraTextEditor txtJTAddDelimiter;
        [ConfigKey("ItemSplitDelimiter")]
        private UltraTextEditor txtItemSplitDelimiter;
        [ConfigKey("AutoRoundingSuffix")]
        private UltraTextEditor txtAutoRoundSuffix;
        [ConfigKey("AutoRoundingDelimiter")]
        private UltraTextEditor txtAutoRoundDelimiter;
        private UltraLabel ultraLabel71;
        private UltraLabel ultraLabel70;
        private UltraLabel ultraLabel66;
        private UltraTabPageControl ultraTabPageControl5;
        [ConfigKey("AutomaticallyCloseJobs")]
        private UltraComboEditor cbAutomaticallyCloseJobs;
        private UltraLabel lblAutomaticallyCloseJobs;
        private UltraLabel ultraLabel73;
        private UltraLabel lblWorkflowOption;
        private UltraLabel ultraLabel78;
        /// <summary>
        /// Seven day-of-week check boxes, one for each key from DOWSunday to DOWSaturday. They are
        /// independent, so any combination, including none or all seven, can be checked;
        /// FirstDayOfWeek is a separate combo and is not derived from them.
        /// </summary>
        [ConfigKey("DOWSunday")]
        private UltraCheckEditor ckbxEnableSun;
        private UltraLabel lblCalendarWorkWeek;
        [ConfigKey("DOWMonday")]
        private UltraCheckEditor ckbxEnableMon;
        [ConfigKey("DOWTuesday")]
        private UltraCheckEditor ckbxEnableTue;
        [ConfigKey("DOWWednesday")]
        private UltraCheckEditor ckbxEnableWed;
        [ConfigKey("DOWThursday")]
        private UltraCheckEditor ckbxEnableThu;
        [ConfigKey("DOWFriday")]
        private UltraCheckEditor ckbxEnableFri;
        [ConfigKey("DOWSaturday")]
        private UltraCheckEditor ckbxEnableSat;
        [ConfigKey("FirstDayOfWeek")]
        private UltraComboEditor cbFirstDayofWeek;
        private UltraLabel lblFirstDayofWeek;
        private UltraButton btnExport;
        private UltraButton btnImport;
        private SaveFileDialog saveFileDialog1;
        private DataGridView grdUnitSize;
    }
}
