/*
 * Builds the application's catalogue of default settings as public static SYREVANPrototype fields
 * on Configs. Each field is created from a path that starts with Root|Application and a default
 * value given as a string. The only state they share is the static pSYREVANSharedSupport object,
 * which every prototype constructor receives by ref. Callers reach the resulting tree through
 * pSYREVANSharedSupport.FirstItem(), either from an instance through the FirstItem override or
 * statically through the ISFT property, and both go to that one static object. The regions and //
 * headings only group fields for reading; a setting's place in the tree comes from its path string
 * alone, so ImportReconcileReport, declared under Import Settings, is stored under Reports.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Infrastructure.Interface.Constants
{
    /// <summary>
    /// Registry of every default setting. Each static SYREVANPrototype pairs a '|'-separated tree path
    /// with a default value string, and each one registers with pSYREVANSharedSupport when the class is
    /// first used. Values are stored as text, so numbers, booleans, lengths and lists are all
    /// parsed by whoever reads them.
    /// </summary>
    public class Configs : SYREVANFacadeBase
    {
        /// <summary>
        /// Being protected, this constructor cannot be called by code outside Configs and its
        /// subclasses, which must use GetInstance instead. It sets nothing, because all the data
        /// lives in static fields.
        /// </summary>
        protected Configs() { }

        /// <summary>
        /// Returns a new instance on every call, not a shared one. Every instance reads the same
        /// static pSYREVANSharedSupport, so they all see the same tree.
        /// </summary>
        public static Configs GetInstance()
        {
            // Nothing is cached, so two calls give two different references. Comparing them with
            // == is false, even though both report the same FirstItem.
            return new Configs();
        }

        //This is necessary here so that we can access our settings using Config.*ISFT.
        public override ISFT FirstItem
        {
            // Delegates straight to the static support object, so the result is the same whichever
            // instance is asked. Reading a static field here ensures the type's static
            // initializers, every prototype below included, have run before FirstItem() is called.
            get { return pSYREVANSharedSupport.FirstItem(); }
        }

        /// <summary>
        /// The property has the same name as the type it returns, which C# allows. The compiler
        /// chooses member or type by context, so Configs.ISFT yields the value while ISFT in a type
        /// position still names the type.
        /// </summary>
        public static ISFT ISFT
        {
            // Makes the same call as the FirstItem override, so static callers and instance
            // callers reach one object rather than separate trees.
            get { return pSYREVANSharedSupport.FirstItem(); }
        }
        
        #region Members
        /// <summary>
        /// Static field initializers run in the order they appear in the file. This field must stay
        /// above every SYREVANPrototype so it is already set when each one receives it by ref. Moved
        /// below them, it would still be null while the prototypes are built.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(Configs));



        #region General

        // Optimization
        public static SYREVANPrototype SearchDepth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|PeachCobbler|SearchDepth", "100");
        /// <summary>
        /// Lives under the same PeachCobbler branch as SearchDepth's default of 100. Both are bare
        /// numerals with no unit mark, unlike the length settings further down that end in an
        /// apostrophe or a double quote.
        /// </summary>
        public static SYREVANPrototype MathVariance = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|PeachCobbler|MathVariance", "0");
        /// <summary>
        /// The value is the word Ascending rather than a flag. SortbyLength under Inventory uses
        /// the same word, so one parser for sort direction can serve both settings.
        /// </summary>
        public static SYREVANPrototype Sort = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|BoardSort|Sort", "Ascending");
        /// <summary>
        /// The path puts this beside SearchDepth and MathVariance under PeachCobbler, even though
        /// it is declared after Sort, whose path is under BoardSort. The order of declaration does
        /// not set a setting's position in the tree.
        /// </summary>
        public static SYREVANPrototype DropLengthBacklash = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|PeachCobbler|DropLengthBacklash", "0");
        /// <summary>
        /// Its path ends one level higher than the PeachCobbler entries. That makes Run a sibling
        /// of the PeachCobbler and BoardSort segments, not a child of either.
        /// </summary>
        public static SYREVANPrototype RunOptimizer = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|Run", "true");
        /// <summary>
        /// The @ prefix changes nothing here because the text holds no backslash. The stored
        /// default is the same five characters as the plain "false" used elsewhere.
        /// </summary>
        public static SYREVANPrototype SmartPyramidOrdering = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|SmartPyramidOrdering", @"false");
        /// <summary>
        /// The default ends in an apostrophe, so it cannot go straight to a numeric parser. It is
        /// the same text as BlockingPanelHighWaterMark's 8', while BlockingPanelSize marks its
        /// number with a double quote instead.
        /// </summary>
        public static SYREVANPrototype PartialPyramidCutoff = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Optimizers|PartialPyramidCutoff", "8'");

        // Stocklists
        public static SYREVANPrototype OpenDesignDrawingInitialDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|InitialDirectory", @"c:\\");
        /// <summary>
        /// Shares the Import branch with ValidateProducts, SetIDToRootID and ValidationInventory.
        /// Those are declared much further down under another heading, but their paths still place
        /// them here.
        /// </summary>
        public static SYREVANPrototype OpenDesignDrawingRestoreDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|RestoreDirectory", @"true");
        /// <summary>
        /// Being a verbatim literal, @"c:\\" stores c, a colon and two backslash characters, and
        /// InitialDirectory above holds the same text. ExportPath and ImportPath at the end of the
        /// class store C:\ with a single backslash.
        /// </summary>
        public static SYREVANPrototype OpenDesignDrawingCurrentDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|CurrentDirectory", @"c:\\");

        // Jobs
        public static SYREVANPrototype JobsLookbackMonths = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobsLookbackMonths", "24");
        /// <summary>
        /// Its path lies under Root|Application|BatchJobs, the node named by the BatchJobs branch
        /// entry near the end of the class. The default All is a word, while JobsLookbackMonths
        /// just above stores the numeral 24.
        /// </summary>
        public static SYREVANPrototype BatchDefaultJobType = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BatchJobs|StartingBatchJobType", "All");

        // BundlePanelMapping
        public static SYREVANPrototype MaxBundleNumber = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BundlePanelMapping|MaxBundleNumber|Max Bundle Number", "4");
        /// <summary>
        /// The default 0 sits below MaxBundleNumber's 4, and no Bundle# group in
        /// SetBundlePanelMapping's default uses it. MaxBundleNumber's path also adds a further
        /// segment, Max Bundle Number, with spaces in it, so the two are not siblings at leaf
        /// level.
        /// </summary>
        public static SYREVANPrototype DefaultBundleNumber = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BundlePanelMapping|DefaultBundleNumber", "0");

        // Blocking Panel
        public static SYREVANPrototype BlockingPanelSize = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelSize", "16\"");
        /// <summary>
        /// BlockingPanelSize above ends its value in a double quote and this one ends in an
        /// apostrophe, so code reading the pair must accept both marks. PrepullingHighWaterMark
        /// uses the apostrophe form, with 30'.
        /// </summary>
        public static SYREVANPrototype BlockingPanelHighWaterMark = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelHighWaterMark", "8'");
        /// <summary>
        /// The path leaf is UserDefinedBlockingPanelLocation, not the field name, and any lookup by
        /// path must use that spelling. The default Drops is the same word used as a location in
        /// InventoryLocationFilter and the CutStation settings.
        /// </summary>
        public static SYREVANPrototype BlockingPanelLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|UserDefinedBlockingPanelLocation", "Drops");
        /// <summary>
        /// *BP here, * for ElrotixLabel and *BP+ for BlockingPanelHoleLabel all begin with an
        /// asterisk. The hole variant is this label with a plus sign added.
        /// </summary>
        public static SYREVANPrototype BlockingPanelLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelLabel", "*BP");
        public static SYREVANPrototype ElrotixLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|ElrotixLabel", "*");
        /// <summary>
        /// Field name and path name differ (Elrotix vs Drop). The path is what is stored.
        /// </summary>
        public static SYREVANPrototype ElrotixPrintLengthType = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|DropPrintLengthType"
                , @"DropLabelUseRoundedLength");
        /// <summary>
        /// Stored under the leaf BlockingPanelAddHoles. HoleSize and HoleLabel below are built and
        /// registered whatever this flag holds, so their defaults are present even while it is
        /// false.
        /// </summary>
        public static SYREVANPrototype BlockingPanelHoles = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelAddHoles", "false");
        /// <summary>
        /// The escape \" yields one double-quote character, so the stored default is 8 followed by
        /// that mark. BlockingPanelSize uses the same form with 16.
        /// </summary>
        public static SYREVANPrototype BlockingPanelHoleSize = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelHoleSize", "8\"");
        /// <summary>
        /// The path leaf is BlockingPanelLabelHoles, with its word order swapped from the field
        /// name.
        /// </summary>
        public static SYREVANPrototype BlockingPanelHoleLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelLabelHoles", "*BP+");
        public static SYREVANPrototype DropPrintOnOff = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|DropPrintOnOff", "true");
        /// <summary>
        /// The two print switches, DropPrintOnOff and BlockingPanelPrintOnOff, are separate entries
        /// under one branch. Both default to true, and each changes independently.
        /// </summary>
        public static SYREVANPrototype BlockingPanelPrintOnOff = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|BlockingPanelPrintOnOff", "true");
        public static SYREVANPrototype DropLocationFront = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|DropLocationFront", "false");
        /// <summary>
        /// The default word PrepullOutfeed is spelled differently from the path leaf
        /// PrepullingOutfeed. Code testing the value must compare against the value text, not the
        /// key.
        /// </summary>
        public static SYREVANPrototype PrepullingOutfeed = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|PrepullingOutfeed", "PrepullOutfeed");
        /// <summary>
        /// 30' is the same text as MaxStackingLength's default, and it uses the apostrophe form
        /// seen in the other high-water marks.
        /// </summary>
        public static SYREVANPrototype PrepullingHighWaterMark = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|PrepullingHighWaterMark", "30'");
        /// <summary>
        /// Off by default, unlike most switches in this branch, which default to true.
        /// </summary>
        public static SYREVANPrototype AllowPrepulls = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BlockingPanelSettings|AllowPrepulls", "false");

        // DisplayJobProductDetail
        public static SYREVANPrototype EnableJobProductDetailToolTip = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|DisplayJobProductDetail|EnableJobProductDetailToolTip", "true");
        /// <summary>
        /// A bare numeral under DisplayJobProductDetail, stored with no unit mark, next to the true
        /// tooltip switch.
        /// </summary>
        public static SYREVANPrototype JobProductDetailStayTime = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|DisplayJobProductDetail|JobProductDetailStayTime", "1");

        // Inventory
        public static SYREVANPrototype SortbyLength = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Inventory|SortbyLength", "Ascending");

        /// <summary>
        /// Sits directly under Application with no group segment, like Drafter, ProductionName and
        /// JobsLookbackMonths.
        /// </summary>
        public static SYREVANPrototype ComplexConfig = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|ComplexConfig", "false");
        /// <summary>
        /// The default is the leaf name in lower case. Values are plain text, so this is a string,
        /// not a reference to another setting.
        /// </summary>
        public static SYREVANPrototype Drafter = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Drafter", "drafter");
        /// <summary>
        /// The verbatim prefix does nothing here because the value has no backslash; the value
        /// holds a space between its two words.
        /// </summary>
        public static SYREVANPrototype ProductionName = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|ProductionName", 
                @"Stellar Batch");
        public static SYREVANPrototype UseProductionRules = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Production|UseProductionRules", "false");
        /// <summary>
        /// SpecialFolder.ProgramFiles.ToString() gives the enum name ProgramFiles, which is then
        /// read as an environment variable name. The read happens once, during static
        /// initialization, so later changes to the variable leave this default unchanged. If the
        /// variable is absent, GetEnvironmentVariable returns null, string concatenation treats
        /// null as empty, and the default becomes just \bribeLio\Stellar. With the variable set to
        /// C:\Program Files, it becomes C:\Program Files\bribeLio\Stellar.
        /// </summary>
        public static SYREVANPrototype ProductionReportsDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|ProductionReportsDirectory"
                , Environment.GetEnvironmentVariable(Environment.SpecialFolder.ProgramFiles.ToString()) + @"\bribeLio\Stellar");
        /// <summary>
        /// The path leaf is ValidateProducts under Import, a shorter name than the field's.
        /// </summary>
        public static SYREVANPrototype ValidateImportProducts = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|ValidateProducts", "true");
        /// <summary>
        /// Shares the Import branch with the directory settings near the top of the class.
        /// </summary>
        public static SYREVANPrototype SetIDToRootID = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|SetIDToRootID"
                , "true");
        /// <summary>
        /// The default word Inventory is also the default for the Cut and Ship source and
        /// destination entries under Floor.
        /// </summary>
        public static SYREVANPrototype ImportValidationInventory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Import|ValidationInventory", "Inventory");



        // Label Collision Logging
        public static SYREVANPrototype BLIPLoggingDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|LabelCollisions|LogDirectory"
                , Environment.GetEnvironmentVariable(Environment.SpecialFolder.ProgramFiles.ToString()) + @"\bribeLio\Stellar");
        /// <summary>
        /// The LogDirectory default above repeats the ProgramFiles lookup used by
        /// ProductionReportsDirectory. Each field evaluates its own call during static
        /// initialization, so each follows the same null-to-empty rule. The path leaf here is
        /// UseSawFileOutputDirectory.
        /// </summary>
        public static SYREVANPrototype BLIPUseOutputDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|LabelCollisions|UseSawFileOutputDirectory", "true");
        public static SYREVANPrototype ExtendedBLIPLogging = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|LabelCollisions|ExtendedLogging", "false");
        /// <summary>
        /// These four LabelCollisions entries match the four Optimizer entries below leaf for leaf:
        /// LogDirectory, UseSawFileOutputDirectory, ExtendedLogging and EnableLog, with equal
        /// defaults.
        /// </summary>
        public static SYREVANPrototype BLIPDoLogging = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|LabelCollisions|EnableLog", "false");

        // Cut Optimizer Logging
        public static SYREVANPrototype OptimizerLoggingDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|Optimizer|LogDirectory"
                , Environment.GetEnvironmentVariable(Environment.SpecialFolder.ProgramFiles.ToString()) + @"\bribeLio\Stellar");
        /// <summary>
        /// The leaf UseSawFileOutputDirectory repeats the LabelCollisions one, so only the
        /// Optimizer segment tells the two apart.
        /// </summary>
        public static SYREVANPrototype OptimizerUseOutputDirectory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|Optimizer|UseSawFileOutputDirectory", "true");
        public static SYREVANPrototype ExtendedOptimizerLogging = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|Optimizer|ExtendedLogging", "false");
        /// <summary>
        /// EnableLog is false here too, so both logging groups start disabled together.
        /// </summary>
        public static SYREVANPrototype OptimizerDoLogging = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Logging|Optimizer|EnableLog", "false");
        #endregion
        #region Saw Settings

        /// <summary>
        /// The default matches the Hundegger segment used by the many Saws|Hundegger settings
        /// below; Saws|Alpine is the other saw-named subtree in this class.
        /// </summary>
        public static SYREVANPrototype TargetSawType = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|TargetSawType", "Hundegger");
        /// <summary>
        /// Sits directly under Saws, beside TargetSawType and CutSpecialEndCuts, rather than inside
        /// one saw's subtree.
        /// </summary>
        public static SYREVANPrototype CutHoles = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|CutHoles", "true");
        /// <summary>
        /// Like CutHoles, defaults to true and is shared by the whole Saws branch.
        /// </summary>
        public static SYREVANPrototype CutSpecialEndCuts = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|CutSpecialEndCuts", "true");

        //Variable Width Font
        public static SYREVANPrototype UseVariableWidthFont = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|UseVariableWidthCharacters", "true");
        /// <summary>
        /// Comma-separated character list. A bare comma would split the list and a double quote
        /// would need doubling inside a verbatim literal, so both appear as the tokens [comma] and
        /// [doublequote]. The verbatim form lets the backslash item be written as a single \, and
        /// the | item is a value, not a path separator.
        /// </summary>
        public static SYREVANPrototype ExtraNarrowChars = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|ExtraNarrowChars"
                        , @"',1,i,I,j,|,.,/,:,;,[,\,],l,t,!,-,(,),`,{,},r,[comma],[doublequote]");
        /// <summary>
        /// [openangle] and [closeangle] use the same bracket-token form. Digits 2 to 9 are here,
        /// while 1 is in ExtraNarrowChars and 0 is in none of the five lists.
        /// </summary>
        public static SYREVANPrototype NarrowChars = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|NarrowChars"
                        , @"f,*,^,v,x,y,z,c,J,k,s,2,3,4,5,6,7,8,9,$,?,a,b,d,e,g,h,L,n,o,p,q,u,+,=,[openangle],[closeangle]");
        /// <summary>
        /// [ampersand] follows the bracket-token form. Case decides placement: F is here while f is
        /// in NarrowChars.
        /// </summary>
        public static SYREVANPrototype MediumChars = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|MediumChars"
                        , @"#,_,~,F,T,Z,B,E,P,S,H,N,[ampersand]");
        /// <summary>
        /// Only two lower-case letters are here, w and m. M is here as well, while W is in
        /// ExtraWideChars, so upper and lower case of one letter can share or split classes.
        /// </summary>
        public static SYREVANPrototype WideChars = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|WideChars"
                        , @"Y,A,K,V,X,C,D,R,U,w,G,O,Q,M,m");
        /// <summary>
        /// The five list names match the leaves under each font's CharacterWidths: ExtraNarrow,
        /// Narrow, Medium, Wide and ExtraWide. For example, W here pairs with 7.5 under Small, 22
        /// under Large and 24 under ExtraLarge.
        /// </summary>
        public static SYREVANPrototype ExtraWideChars = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|ExtraWideChars"
                        , @"%,W,@");
        /// <summary>
        /// The value is a class name, not a number. Resolving it goes through a font's
        /// CharacterWidths|Narrow leaf, for example 4 for Small or 17 for Large.
        /// </summary>
        public static SYREVANPrototype DefaultCharWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth|DefaultCharWidth"
                        , @"Narrow");

        //Label Fonts
        public static SYREVANPrototype SmallHorizontalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|WidthHorizontal", "25");
        /// <summary>
        /// The horizontal pair is 25 wide by 30 high, and the vertical pair below swaps them to 30
        /// by 25. The same four numbers repeat for Large and ExtraLarge, so only CharacterWidths,
        /// MarkWidth and OutputName tell the three fonts apart.
        /// </summary>
        public static SYREVANPrototype SmallHorizontalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|HeightHorizontal", "30");

        public static SYREVANPrototype SmallVerticalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|WidthVertical", "30");
        public static SYREVANPrototype SmallVerticalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|HeightVertical", "25");
        /// <summary>
        /// CharacterSpacing is 0 for all three fonts, so only the per-class widths add space
        /// between characters.
        /// </summary>
        public static SYREVANPrototype SmallSpacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterSpacing", "0");
        /// <summary>
        /// MarkWidth is 20 for Small, while Large and ExtraLarge both use 1.
        /// </summary>
        public static SYREVANPrototype SmallMarkWidth = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|MarkWidth", "20");
        /// <summary>
        /// OutputName equals the path segment Small here and Large for the next font, but FS32 for
        /// the ExtraLarge subtree.
        /// </summary>
        public static SYREVANPrototype SmallOutputName = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|OutputName", "Small");


        /// <summary>
        /// The Small widths rise 3, 4, 5, 6, 7.5 from ExtraNarrow to ExtraWide, one step per class.
        /// </summary>
        public static SYREVANPrototype SmallWidthExtraNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterWidths|ExtraNarrow", "3");
        public static SYREVANPrototype SmallWidthNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterWidths|Narrow", "4");
        public static SYREVANPrototype SmallWidthMedium = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterWidths|Medium", "5");
        public static SYREVANPrototype SmallWidthWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterWidths|Wide", "6");
        /// <summary>
        /// 7.5 is the only fractional value among the fifteen CharacterWidths defaults, so whatever
        /// reads them must accept decimals.
        /// </summary>
        public static SYREVANPrototype SmallWidthExtraWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Small|CharacterWidths|ExtraWide", "7.5");

        /// <summary>
        /// Same horizontal and vertical numbers as Small; the Large subtree differs only in the
        /// entries further down.
        /// </summary>
        public static SYREVANPrototype LargeHorizontalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|WidthHorizontal", "25");
        public static SYREVANPrototype LargeHorizontalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|HeightHorizontal", "30");

        public static SYREVANPrototype LargeVerticalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|WidthVertical", "30");
        public static SYREVANPrototype LargeVerticalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|HeightVertical", "25");
        public static SYREVANPrototype LargeSpacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterSpacing", "0");
        /// <summary>
        /// The Large MarkWidth is 1, against 20 for Small.
        /// </summary>
        public static SYREVANPrototype LargeMarkWidth = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|MarkWidth", "1");
        public static SYREVANPrototype LargeOutputName = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|OutputName", "Large");

        /// <summary>
        /// The Large widths are 10, 17, 18, 20, 22: a jump of 7 from ExtraNarrow to Narrow, then
        /// steps of 1 or 2.
        /// </summary>
        public static SYREVANPrototype LargeWidthExtraNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterWidths|ExtraNarrow", "10");
        public static SYREVANPrototype LargeWidthNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterWidths|Narrow", "17");
        public static SYREVANPrototype LargeWidthMedium = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterWidths|Medium", "18");
        public static SYREVANPrototype LargeWidthWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterWidths|Wide", "20");
        public static SYREVANPrototype LargeWidthExtraWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|Large|CharacterWidths|ExtraWide", "22");

        /// <summary>
        /// The FS32 fields describe the ExtraLarge subtree, so the field prefix and the path
        /// segment differ. Values such as PlotLabelRef4Font's ExtraLarge match the path segment,
        /// while OutputName below holds FS32.
        /// </summary>
        public static SYREVANPrototype FS32HorizontalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|WidthHorizontal", "25");
        public static SYREVANPrototype FS32HorizontalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|HeightHorizontal", "30");

        public static SYREVANPrototype FS32VerticalWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|WidthVertical", "30");
        public static SYREVANPrototype FS32VerticalHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|HeightVertical", "25");
        public static SYREVANPrototype FS32Spacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterSpacing", "0");
        public static SYREVANPrototype FS32MarkWidth = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|MarkWidth", "1");
        /// <summary>
        /// The only OutputName that differs from its font's path segment.
        /// </summary>
        public static SYREVANPrototype FS32OutputName = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|OutputName", "FS32");

        /// <summary>
        /// The ExtraLarge widths are 8, 16, 20, 22, 24. ExtraNarrow is 8, below Large's 10, while
        /// each of the other four classes is wider than Large's value.
        /// </summary>
        public static SYREVANPrototype FS32WidthExtraNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterWidths|ExtraNarrow", "8");
        public static SYREVANPrototype FS32WidthNarrow = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterWidths|Narrow", "16");
        public static SYREVANPrototype FS32WidthMedium = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterWidths|Medium", "20");
        public static SYREVANPrototype FS32WidthWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterWidths|Wide", "22");
        public static SYREVANPrototype FS32WidthExtraWide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|ExtraLarge|CharacterWidths|ExtraWide", "24");

        //Hundegger Settings
        public static SYREVANPrototype GuaranteedMinimumLengthInches = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|GuaranteedMinimumLengthInches", "48");
        /// <summary>
        /// Of the two Hundegger file switches, only BVX is on by default; BVXFileExtension and
        /// BVXVersion carry its name.
        /// </summary>
        public static SYREVANPrototype HundeggerBVN = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|CreateBVN", "false");
        public static SYREVANPrototype HundeggerBVX = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|CreateBVX", "true");
        /// <summary>
        /// Stored as the numeral 0, not as a direction word.
        /// </summary>
        public static SYREVANPrototype HundeggerBoardRotation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|BoardRotation", "0");
        /// <summary>
        /// Stored without a leading dot, like AlpineLSTExtension's LST.
        /// </summary>
        public static SYREVANPrototype HundeggerBVXExtension = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|BVXFileExtension", "BVX");
        /// <summary>
        /// As text it keeps the trailing .0. Parsed to a double and printed back with default
        /// formatting, it would read 1.
        /// </summary>
        public static SYREVANPrototype HundeggerBVXVersion = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|BVXVersion", "1.0");
        /// <summary>
        /// The DefaultPartDepth below is 449.26, which is 7.94 under this maximum of 457.2.
        /// </summary>
        public static SYREVANPrototype HundeggerMaxPartDepth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|MaxPartDepth", "457.2");
        public static SYREVANPrototype HundeggerDefaultPartDepth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DefaultPartDepth", "449.26");
        /// <summary>
        /// A numeral for the machine, kept as text like every other value.
        /// </summary>
        public static SYREVANPrototype HundeggerMachineNumber = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|MachineNumber", "1");
        /// <summary>
        /// A fractional default, 3.5, beside the whole-number WasteLength of 608.
        /// </summary>
        public static SYREVANPrototype InitialOffcut = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|InitialOffcut", "3.5");
        public static SYREVANPrototype WasteLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|WasteLength", "608");
        /// <summary>
        /// Off by default, while CreateBVX above is on.
        /// </summary>
        public static SYREVANPrototype BVXConsolidateParts = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|BVXConsolidateParts", "false");

        //CutOperations
        public static SYREVANPrototype HundeggerCutRefSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|CutOperation|ReferenceSide", "3");
        /// <summary>
        /// The cut default angle is 90, while the drilling and housing angles below default to 0.
        /// All three ReferenceSide defaults under CutOperation, DrillingOperation and
        /// HousingOperation are 3, but each is a separate entry.
        /// </summary>
        public static SYREVANPrototype HundeggerCutDefaultAngle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|CutOperation|DefaultAngle", "90");        
        /// <summary>
        /// Hundegger and Alpine keep separate kerf entries, 8.0 here and 0 under Saws|Alpine, so
        /// changing one leaves the other as it is.
        /// </summary>
        public static SYREVANPrototype HundeggerSawKerf = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|CutOperation|SawKerf", "8.0");


        /// <summary>
        /// This Use switch is separate from InfeedStacking's OverrideContourOperations, and both
        /// default to true.
        /// </summary>
        public static SYREVANPrototype HundeggerUseContourOperations = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|ContourOperation|Use", "true");
        /// <summary>
        /// ToolID is a numeral, 3, the same text as the ReferenceSide defaults, but it lives in a
        /// different branch.
        /// </summary>
        public static SYREVANPrototype HundeggerToolID = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|ContourOperation|ToolID", "3");
        public static SYREVANPrototype HundeggerToolDiameter = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|ContourOperation|ToolDiameter", "40");
        public static SYREVANPrototype HundeggerCutSpeed = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|ContourOperation|CutSpeed", "50");
        /// <summary>
        /// The largest default in the contour group; it is stored as a whole number with no unit
        /// mark.
        /// </summary>
        public static SYREVANPrototype HundeggerContourFlatRadius = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|ContourOperation|FlatRadius", "10000");


        //DrillOperations
        public static SYREVANPrototype HundeggerDrillRefSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DrillingOperation|ReferenceSide", "3");
        /// <summary>
        /// Angle and Bevel both default to 0 here, unlike CutOperation's 90.
        /// </summary>
        public static SYREVANPrototype HundeggerDrillAngle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DrillingOperation|Angle", "0");
        public static SYREVANPrototype HundeggerDrillBevel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DrillingOperation|Bevel", "0");
        /// <summary>
        /// The path leaf is PrimaryDepth, not the field's name.
        /// </summary>
        public static SYREVANPrototype HundeggerDrillDepth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DrillingOperation|PrimaryDepth", "0");
        /// <summary>
        /// The path leaf spells out CountersinkDepth where the field abbreviates it.
        /// </summary>
        public static SYREVANPrototype HundeggerDrillCSDepth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|DrillingOperation|CountersinkDepth", "0");


        //HousingOperations
        public static SYREVANPrototype HundeggerHousingRefSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|ReferenceSide", "3");
        /// <summary>
        /// Orientation is stored as words: Center for width and Right for length.
        /// </summary>
        public static SYREVANPrototype HundeggerHousingWidthOrient = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|WidthOrientation", "Center");
        public static SYREVANPrototype HundeggerHousingLengthOrient = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|LengthOrientation", "Right");
        public static SYREVANPrototype HundeggerHousingAngle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|Angle", "0");
        public static SYREVANPrototype HundeggerHousingBevel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|Bevel", "0");
        /// <summary>
        /// Rotation joins Angle and Bevel at 0, so a fresh housing operation carries no turn at
        /// all.
        /// </summary>
        public static SYREVANPrototype HundeggerHousingRotation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|HousingOperation|Rotation", "0");


        //LABELS AND MARKS
        public static SYREVANPrototype HundeggerLAMLabelAlignment = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelAlignment", "Left");
        /// <summary>
        /// Superior is also the MarkPlacement default, so labels and marks start on the same
        /// placement word.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMLabelPlacement = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelPlacement", "Superior");
        public static SYREVANPrototype HundeggerLAMLabelHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelHeight", "0");
        /// <summary>
        /// Height and Angle both default to 0 for labels, and the mark Height further down does
        /// too.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMLabelAngle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelAngle", "0");

        /// <summary>
        /// The path leaf is UseMarkPencil, shorter than the field's UseMarkingPencil.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMUseMarkingPencil = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|UseMarkPencil", "false");
        public static SYREVANPrototype HundeggerLAMMarkAlignment = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkAlignment", "Center");
        /// <summary>
        /// The value is the single character '|', the same character that separates path segments.
        /// Here it sits in the value argument, not in the path.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMMarkCharacter = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkingCharacter", "|");
        public static SYREVANPrototype HundeggerLAMMarkDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkDirection", "Normal");
        /// <summary>
        /// Mark height defaults to 0, matching label height.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMMarkHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkHeight", "0");
        public static SYREVANPrototype HundeggerLAMMarkPlacement = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkPlacement", "Superior");
        /// <summary>
        /// ExtraLarge matches the Fonts|ExtraLarge path segment, whose OutputName is FS32.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMMarkFontSize = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|MarkFontSize", "ExtraLarge");

        /// <summary>
        /// This is the first of five offset entries, for accessory, carting, hole, intersect and
        /// member labels, each defaulting to 0.
        /// </summary>
        public static SYREVANPrototype HundeggerOffsetAccLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|OffsetAccLabels", "0");
        public static SYREVANPrototype HundeggerOffsetCartingLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|OffsetCartingLabels", "0");
        public static SYREVANPrototype HundeggerOffsetHoleLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|OffsetHoleLabels", "0");
        public static SYREVANPrototype HundeggerOffsetIntersectLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|OffsetIntersectLabels", "0");
        public static SYREVANPrototype HundeggerOffsetMemberLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|OffsetMemberLabels", "0");
        /// <summary>
        /// 30 is also AlpineLabelRegionHeight's default, and both bottom-spacing entries are 0.
        /// </summary>
        public static SYREVANPrototype HundeggerLAMLabelRegionHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelRegionHeight", "30");
        public static SYREVANPrototype HundeggerLAMLabelRegionBottomSpacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelRegionBottomSpacing", "0");

        // AUTOMATIC_STACKER
        public static SYREVANPrototype UseAutomaticStacker = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|AutomaticStacker|UseAutomaticStacker", "false");
        /// <summary>
        /// Three doors by default, compared with four bundles in BundlePanelMapping.
        /// </summary>
        public static SYREVANPrototype MaxKickerDoorNumber = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|AutomaticStacker|MaxKickerDoorNumber", "3");
        /// <summary>
        /// Default 0, below the MaxKickerDoorNumber default of 3.
        /// </summary>
        public static SYREVANPrototype KickerDoorWhenNoCartListed = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|AutomaticStacker|KickerDoorWhenNoCartListed", "0");

        /// <summary>
        /// The path repeats the CartToDoorMapping segment, so the leaf sits one level below a node
        /// of the same name. The default is a single space.
        /// </summary>
        public static SYREVANPrototype SetCartToDoorMapping = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|AutomaticStacker|CartToDoorMapping|CartToDoorMapping", " ");

        /// <summary>
        /// Groups are split by '-', and each one is "Bundle#n:" followed by a comma-separated panel
        /// list. The default names bundles 2, 1, 4, 3 in that order, with panels P8 down to P5 in
        /// the first group and P16 down to P13 in the third. Spacing after commas varies ("P6,P5"
        /// has none), so a panel token may carry a leading space.
        /// </summary>
        public static SYREVANPrototype SetBundlePanelMapping = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BundlePanelMapping|SetBundlePanelMapping", 
                "Bundle#2:P8, P7, P6,P5-Bundle#1:P4, P3, P2, P1-Bundle#4:P16, P15, P14, P13-Bundle#3:P12, P11, P10, P9");

        // Alpine
        public static SYREVANPrototype AlpineLabelCharWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelCharWidth", "0");
        /// <summary>
        /// Character width and spacing default to 0 here, while the Fonts subtree gives non-zero
        /// widths.
        /// </summary>
        public static SYREVANPrototype AlpineLabelCharSpacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelCharSpacing", "0");
        public static SYREVANPrototype AlpineLabelOffset = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelOffset", "0");
        /// <summary>
        /// A one-letter prefix, Z.
        /// </summary>
        public static SYREVANPrototype AlpineLabelPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelPrefix", "Z");
        /// <summary>
        /// Stored without a dot, like HundeggerBVXExtension.
        /// </summary>
        public static SYREVANPrototype AlpineLSTExtension = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LSTFileExtension", "LST");
        public static SYREVANPrototype AlpineLabelLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelLocation", "1");
        /// <summary>
        /// The ~ delimiter is also an item in MediumChars.
        /// </summary>
        public static SYREVANPrototype AlpineLabelDelimiter = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelDelimiter", "~");
        /// <summary>
        /// Alpine allows 512, the general Labeling LabelMaxLength is 40 and HundeggerLabelMaxLength
        /// is 30. These are three independent limits.
        /// </summary>
        public static SYREVANPrototype AlpineLabelMaxLength = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|MaxLabelLength", "512");
        /// <summary>
        /// Kept as the text 0.000000 with six decimal places; the stored string keeps that form.
        /// </summary>
        public static SYREVANPrototype AlpineCostCode = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|DefaultCostCode", "0.000000");
        /// <summary>
        /// Alpine's mark character is the letter I, while Hundegger's is '|'.
        /// </summary>
        public static SYREVANPrototype AlpineMarkChar = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|MarkCharacter", "I");
        public static SYREVANPrototype AlpineDumbTickChar = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelContinuationChar", ".");
        /// <summary>
        /// The frequency 4 is a numeral kept beside the continuation character '.'.
        /// </summary>
        public static SYREVANPrototype AlpineDumbTickFreq = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelContinuationFreq", "4");
        public static SYREVANPrototype AlpineSawKerf = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|SawKerf", "0");
        public static SYREVANPrototype AlpineTrimCut = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|TrimCut", "0");
        /// <summary>
        /// Written with a capital F, unlike most flags here, so code reading this flag needs
        /// case-insensitive parsing, such as bool.Parse gives.
        /// </summary>
        public static SYREVANPrototype AlpineLST = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|CreateLST", "False");
        public static SYREVANPrototype AlpineOptimized = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|CreateOptimizedFiles", "false");
        public static SYREVANPrototype AlpineLabelRegionHeight = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelRegionHeight", "30");
        /// <summary>
        /// Same values as the Hundegger LabelRegionHeight and LabelRegionBottomSpacing pair: 30 and
        /// 0.
        /// </summary>
        public static SYREVANPrototype AlpineLabelRegionBottomSpacing = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Alpine|LabelsAndMarks|LabelRegionBottomSpacing", "0");





        //LABELS
        public static SYREVANPrototype LabelPriority = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|LabelPriority", "Plot,UserMember, Hole, Intersect, Accessory, Cart");
        /// <summary>
        /// LabelPriority above lists six kinds, with a space after some commas ("Plot,UserMember,
        /// Hole"), so each item needs trimming after a split. Its names are shorter than the
        /// subtree names, for example Intersect for IntersectionLabels.
        /// </summary>
        public static SYREVANPrototype TruncateLabelStep = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|TruncateLabelStep", "1");
        /// <summary>
        /// Front and rear guardbands both default to 0.
        /// </summary>
        public static SYREVANPrototype PartFrontGuardband = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PartFrontGuardband", "0");
        public static SYREVANPrototype PartRearGuardband = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PartRearGuardband", "0");
        /// <summary>
        /// This is the general limit of 40, separate from the Hundegger and Alpine limits.
        /// </summary>
        public static SYREVANPrototype LabelMaxLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|LabelMaxLength", "40");
        /// <summary>
        /// General padding is 1, while HundeggerLabelPadding near the end of the class is 0.
        /// </summary>
        public static SYREVANPrototype LabelPadding = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|LabelPadding", "1");
        /// <summary>
        /// The three slop allowances, for angle, bevel and overlap, all default to 0.
        /// </summary>
        public static SYREVANPrototype AngleSlopAllowance = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AngleSlopAllowance", "0");
        public static SYREVANPrototype BevelSlopAllowance = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|BevelSlopAllowance", "0");
        public static SYREVANPrototype OverlapSlopAllowance = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|OverlapSlopAllowance", "0");


        /// <summary>
        /// Plot labels list a single collision step, while user-member labels list three.
        /// </summary>
        public static SYREVANPrototype PlotLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|CollisionSteps", "Move");

        /// <summary>
        /// The location is given with a decimal, 50.8, and the leaf name carries the MM suffix.
        /// </summary>
        public static SYREVANPrototype PlotLabelLocationMM = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|PlotLabelLocationMM", "50.8");
        /// <summary>
        /// Plot labels use a flex of 100; the user, cart, hole, intersection and accessory flex
        /// entries use 500.
        /// </summary>
        public static SYREVANPrototype PlotLabelFlex = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|PlotLabelFlex", "100");

        /// <summary>
        /// Each label kind has four ReferenceSide branches, each holding PrintToThisSide, Font and
        /// TextDirection. In every kind's defaults only ReferenceSide4 prints, it alone uses
        /// ExtraLarge, sides 1 to 3 use Large, and all use Normal.
        /// </summary>
        public static SYREVANPrototype PlotLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype PlotLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype PlotLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide1|TextDirection", "Normal");

        public static SYREVANPrototype PlotLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype PlotLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype PlotLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide2|TextDirection", "Normal");

        public static SYREVANPrototype PlotLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype PlotLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype PlotLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide3|TextDirection", "Normal");

        /// <summary>
        /// Side 4 is the one side set to true here, as in each other label kind.
        /// </summary>
        public static SYREVANPrototype PlotLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide4|PrintToThisSide", "true");
        public static SYREVANPrototype PlotLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype PlotLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|PlotMemberLabels|ReferenceSide4|TextDirection", "Normal");

        /// <summary>
        /// The user label location, 355.6, is set further in than the plot label's 50.8.
        /// </summary>
        public static SYREVANPrototype UserLabelLocationMM = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|UserLabelLocationMM", "355.6");

        public static SYREVANPrototype UserLabelFlex = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|UserLabelFlex", "500");
        /// <summary>
        /// Each of the three letters J, C and L also appears in LabelingOrder.
        /// </summary>
        public static SYREVANPrototype UserLabelAltLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|UserLabelAltLabel", "JCL");
        /// <summary>
        /// The steps are a comma-separated list. AltLabel appears only in this kind's list; the
        /// others use Move alone or Move,Truncate.
        /// </summary>
        public static SYREVANPrototype UserLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|CollisionSteps", 
                        "Move,AltLabel,Truncate");

        /// <summary>
        /// The same four-side pattern as plot labels, with the values split across two source
        /// lines.
        /// </summary>
        public static SYREVANPrototype UserLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide1|PrintToThisSide"
                        , "false");
        public static SYREVANPrototype UserLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype UserLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide1|TextDirection"
                        , "Normal");

        public static SYREVANPrototype UserLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide2|PrintToThisSide"
                        , "false");
        public static SYREVANPrototype UserLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype UserLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide2|TextDirection"
                        , "Normal");

        public static SYREVANPrototype UserLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide3|PrintToThisSide"
                        , "false");
        public static SYREVANPrototype UserLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype UserLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide3|TextDirection"
                        , "Normal");

        /// <summary>
        /// ReferenceSide4 again defaults to true, with ExtraLarge just below.
        /// </summary>
        public static SYREVANPrototype UserLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide4|PrintToThisSide"
                        , "true");
        public static SYREVANPrototype UserLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype UserLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|ReferenceSide4|TextDirection"
                        , "Normal");

        /// <summary>
        /// Every prefix ends in a colon: X:, S:, J:, WO:, P:, C:, B:, L:.
        /// </summary>
        public static SYREVANPrototype LabelProjectPrefix = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelProjectPrefix", "X:");
        public static SYREVANPrototype LabelSitePrefix = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelSitePrefix", "S:");
        public static SYREVANPrototype LabelJobPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelJobPrefix", "J:");
        public static SYREVANPrototype LabelWOPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelWOPrefix", "WO:");
        public static SYREVANPrototype LabelPanelPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPanelPrefix", "P:");
        public static SYREVANPrototype LabelCartPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelCartPrefix", "C:");
        public static SYREVANPrototype LabelBundlePrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelBundlePrefix", "B:");
        public static SYREVANPrototype LabelLengthPrefix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelLengthPrefix", "L:");

        /// <summary>
        /// The eight LabelPrint flags all default to true.
        /// </summary>
        public static SYREVANPrototype LabelPrintProject = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintProject", "true");
        public static SYREVANPrototype LabelPrintSite = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintSite", "true");
        public static SYREVANPrototype LabelPrintJob = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintJob", "true");
        public static SYREVANPrototype LabelPrintWO = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintWO", "true");
        public static SYREVANPrototype LabelPrintPanelID = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintPanelID", "true");
        public static SYREVANPrototype LabelPrintCartNumber = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintCartNumber", "true");
        public static SYREVANPrototype LabelPrintBundle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintBundle", "true");
        /// <summary>
        /// Each of the eight letters matches the first character of one prefix default, so the
        /// string fixes an order for project, site, job, WO, panel, bundle, cart and length.
        /// </summary>
        public static SYREVANPrototype LabelingOrder = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelingOrder", "XSJWPBCL");
        public static SYREVANPrototype LabelPrintLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintLength", "true");
        /// <summary>
        /// A single enum-like word rather than a flag.
        /// </summary>
        public static SYREVANPrototype LabelPrintLengthUnits = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|LabelPrintLengthUnits", "ImperialWithFractionalInches");

        /// <summary>
        /// The eight AltLabelPrint flags match the LabelPrint flags name for name (Project, Site,
        /// Job, WO, PanelID, CartNumber, Bundle, Length), and all default to true.
        /// </summary>
        public static SYREVANPrototype AltLabelPrintProject = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintProject", "true");
        public static SYREVANPrototype AltLabelPrintSite = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintSite", "true");
        public static SYREVANPrototype AltLabelPrintJob = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintJob", "true");
        public static SYREVANPrototype AltLabelPrintWO = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintWO", "true");
        public static SYREVANPrototype AltLabelPrintPanelID = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintPanelID", "true");
        public static SYREVANPrototype AltLabelPrintCartNumber = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintCartNumber", "true");
        public static SYREVANPrototype AltLabelPrintBundle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintBundle", "true");
        public static SYREVANPrototype AltLabelPrintLength = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|AltLabelPrintLength", "true");

        /// <summary>
        /// Six outfeed abbreviation leaves (None, PyramidByUnitsize, PanelsInBundle,
        /// ExternalSortByBundle, ExternalSortByUnitsize, DeferredPyramid) each default to a single
        /// space.
        /// </summary>
        public static SYREVANPrototype OutfeedOptmizationAbbrevNone = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|None",    " ");
        public static SYREVANPrototype OutfeedOptmizationAbbrevPyramidByUnitsize = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|PyramidByUnitsize",  " ");
        public static SYREVANPrototype OutfeedOptmizationAbbrevPanelsInBundle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|PanelsInBundle",    " ");
        public static SYREVANPrototype OutfeedOptmizationAbbrevExternalSortByBundle = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|ExternalSortByBundle",    " ");
        public static SYREVANPrototype OutfeedOptmizationAbbrevExternalSortByUnitsize = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|ExternalSortByUnitsize",    " ");
        public static SYREVANPrototype OutfeedOptmizationAbbrevDeferredPyramid = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|UserMemberLabels|OutfeedAbbreviations|DeferredPyramid",    " ");



        /// <summary>
        /// Carting labels, like plot labels, list only Move.
        /// </summary>
        public static SYREVANPrototype CartLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|CollisionSteps", "Move");

        /// <summary>
        /// A bare 5 under an MM-suffixed leaf, the smallest of the label location defaults.
        /// </summary>
        public static SYREVANPrototype EOCLabelLocationMM = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|EndOfCartLabelLocationMM", "5");
        /// <summary>
        /// @ is also an item in ExtraWideChars.
        /// </summary>
        public static SYREVANPrototype EOCMark = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|EndOfCartMark", "@");
        public static SYREVANPrototype CartLabelFlex = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|CartLabelFlex", "500");
        /// <summary>
        /// The path leaf is PrintEndOfCartMarker, not the field's name.
        /// </summary>
        public static SYREVANPrototype PrintEndOfCartLabel = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|PrintEndOfCartMarker", "true");
        public static SYREVANPrototype PrintCartingLabels = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|PrintCartingLabels", "true");

        /// <summary>
        /// The carting-label sides repeat the four-side defaults used by the other label kinds.
        /// </summary>
        public static SYREVANPrototype CartLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype CartLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype CartLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide1|TextDirection", "Normal");

        public static SYREVANPrototype CartLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype CartLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype CartLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide2|TextDirection", "Normal");

        public static SYREVANPrototype CartLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype CartLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype CartLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide3|TextDirection", "Normal");

        public static SYREVANPrototype CartLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide4|PrintToThisSide", "true");
        public static SYREVANPrototype CartLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype CartLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|CartingLabels|ReferenceSide4|TextDirection", "Normal");

        /// <summary>
        /// The hole, intersection and accessory kinds each pair a 500 flex with Move,Truncate and a
        /// print switch set to true.
        /// </summary>
        public static SYREVANPrototype HoleLabelFlex = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|HoleLabelFlex", "500");
        public static SYREVANPrototype PrintHoleLabels = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|PrintHoleLabels", "true");
        public static SYREVANPrototype HoleLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|CollisionSteps", "Move,Truncate");

        public static SYREVANPrototype HoleLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype HoleLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype HoleLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide1|TextDirection", "Normal");

        public static SYREVANPrototype HoleLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype HoleLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype HoleLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide2|TextDirection", "Normal");

        public static SYREVANPrototype HoleLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype HoleLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype HoleLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide3|TextDirection", "Normal");

        public static SYREVANPrototype HoleLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide4|PrintToThisSide", "true");
        public static SYREVANPrototype HoleLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype HoleLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|HoleLabels|ReferenceSide4|TextDirection", "Normal");

        public static SYREVANPrototype IntersectionLabelFlex = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|IntersectionLabelFlex", "500");
        /// <summary>
        /// The path leaf is PrintIntersectingLabels, differing from the field name.
        /// </summary>
        public static SYREVANPrototype PrintIntersectionLabels = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|PrintIntersectingLabels", "true");
        public static SYREVANPrototype IntersectionLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|CollisionSteps", "Move,Truncate");

        public static SYREVANPrototype IntersectionLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype IntersectionLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype IntersectionLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide1|TextDirection", "Normal");

        public static SYREVANPrototype IntersectionLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype IntersectionLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype IntersectionLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide2|TextDirection", "Normal");

        public static SYREVANPrototype IntersectionLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype IntersectionLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype IntersectionLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersFectionLabels|ReferenceSide3|TextDirection", "Normal");

        public static SYREVANPrototype IntersectionLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide4|PrintToThisSide", "true");
        public static SYREVANPrototype IntersectionLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype IntersectionLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|IntersectionLabels|ReferenceSide4|TextDirection", "Normal");

        //ACCESSORIES
        public static SYREVANPrototype AccessoryLabelFlex = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|AccessoryLabelFlex", "500");
        /// <summary>
        /// The accessory print switch defaults to true like the other label kinds.
        /// </summary>
        public static SYREVANPrototype PrintAccessoryLabels = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|PrintAccessoryLabels", "true");
        public static SYREVANPrototype AccessoryLabelCollisionSteps = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|CollisionSteps", "Move,Truncate");

        public static SYREVANPrototype AccessoryLabelRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype AccessoryLabelRef1Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide1|Font", "Large");
        public static SYREVANPrototype AccessoryLabelRef1TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide1|TextDirection", 
                "Normal");

        public static SYREVANPrototype AccessoryLabelRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide2|PrintToThisSide"
                , "false");
        public static SYREVANPrototype AccessoryLabelRef2Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide2|Font", "Large");
        public static SYREVANPrototype AccessoryLabelRef2TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide2|TextDirection", 
                "Normal");

        public static SYREVANPrototype AccessoryLabelRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide3|PrintToThisSide", 
                "false");
        public static SYREVANPrototype AccessoryLabelRef3Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide3|Font", "Large");
        public static SYREVANPrototype AccessoryLabelRef3TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide3|TextDirection", 
                "Normal");

        public static SYREVANPrototype AccessoryLabelRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide4|PrintToThisSide", 
                "true");
        public static SYREVANPrototype AccessoryLabelRef4Font = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide4|Font", "ExtraLarge");
        public static SYREVANPrototype AccessoryLabelRef4TextDirection = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|AccessoryLabels|ReferenceSide4|TextDirection", 
                "Normal");

        // Cut Marking
        public static SYREVANPrototype PrintSingleMarks = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|SingleMarks|PrintSingleMarks", "true");
        /// <summary>
        /// Single and double marks both print by default, each switch under its own SingleMarks or
        /// DoubleMarks branch.
        /// </summary>
        public static SYREVANPrototype PrintDoubleMarks = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|PrintDoubleMarks", "true");
        /// <summary>
        /// Defaults to true and sits beside PrintDoubleMarks in the DoubleMarks branch.
        /// </summary>
        public static SYREVANPrototype AllowLabelsInDoubleMarks = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|AllowLabelsInDoubleMarks", "true");

        /// <summary>
        /// Mark sides hold only PrintToThisSide, with no Font or TextDirection, and ReferenceSide4
        /// alone is true.
        /// </summary>
        public static SYREVANPrototype SingleMarkRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|SingleMarks|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype SingleMarkRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|SingleMarks|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype SingleMarkRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|SingleMarks|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype SingleMarkRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|SingleMarks|ReferenceSide4|PrintToThisSide", "true");

        /// <summary>
        /// The DoubleMarks sides copy the SingleMarks defaults: only side 4 is true.
        /// </summary>
        public static SYREVANPrototype DoubleMarkRef1PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|ReferenceSide1|PrintToThisSide", "false");
        public static SYREVANPrototype DoubleMarkRef2PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|ReferenceSide2|PrintToThisSide", "false");
        public static SYREVANPrototype DoubleMarkRef3PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|ReferenceSide3|PrintToThisSide", "false");
        public static SYREVANPrototype DoubleMarkRef4PrintToThisSide = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Marking|DoubleMarks|ReferenceSide4|PrintToThisSide", "true");

        /// <summary>
        /// Stacking is off by default, while the AllowStacking switches below keep their own
        /// defaults either way.
        /// </summary>
        public static SYREVANPrototype BoardStackingOn = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|BoardStackingOn", "false");
        /// <summary>
        /// Holes, angles, plot labels, jobs and carts are true; sort order, marks and ovals are
        /// false.
        /// </summary>
        public static SYREVANPrototype AllowStackingHolesMatch = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingHolesMatch", "true");
        public static SYREVANPrototype AllowStackingAnglesMatch = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingAnglesMatch", "true");
        public static SYREVANPrototype AllowStackingPlotLabelsMatch = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingPlotLabelsMatch", "true");
        public static SYREVANPrototype AllowStackingJobsMatch = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingJobsMatch", "true");
        public static SYREVANPrototype AllowStackingCartsMatch = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingCartsMatch", "true");
        public static SYREVANPrototype AllowStackingSortOrderMatch = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingSortOrderMatch", "false");
        public static SYREVANPrototype AllowStackingWithMarks = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingWithMarks", "false");
        /// <summary>
        /// The height limit ends in a double quote and the length limit below ends in an
        /// apostrophe, so the reader must accept both unit marks.
        /// </summary>
        public static SYREVANPrototype MaxStackingHeight = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|MaxStackingHeight", "7\"");
        public static SYREVANPrototype MaxStackingLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|MaxStackingLength", "30'");
        public static SYREVANPrototype AllowStackingWithOvals = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|AllowStackingWithOvals", "false");
        /// <summary>
        /// Set under InfeedStacking and separate from the Hundegger ContourOperation switch.
        /// </summary>
        public static SYREVANPrototype OverrideContourOperations = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|InfeedStacking|OverrideContourOperations", "true");


        #endregion

        #region Reporting Settings
        // Reporting Settings
        public static SYREVANPrototype ConfigReportDescriptions = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|ShowConfigReportDescriptions", "false");
        /// <summary>
        /// A length-style value, 4', under Reports, parsed the same way as the other apostrophe
        /// values.
        /// </summary>
        public static SYREVANPrototype ProductionHistoryCutoff = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|ProductionHistoryCutoff", "4'");
        #endregion

        #region What-if Settings
        // What-If Settings
        public static SYREVANPrototype WhatIfScenarioDataDefault = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|What-If|WhatIfScenarioDataDefault", "Drops");
        /// <summary>
        /// The text Infeed,Drops equals CutInputLocation's default, while WhatIfScenarioDataDefault
        /// just above holds Drops alone.
        /// </summary>
        public static SYREVANPrototype InventoryLocationFilter = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|What-If|InvLocationFilter", "Infeed,Drops");
        #endregion

        #region Inventory Control Settings
        // Inventory Control Settings
        public static SYREVANPrototype CommitInsufficientNonCuts = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|InventoryControl|CommitInsuffNonCut", "true");
        #endregion

        #region Import Settings
        // Import Settings
        public static SYREVANPrototype ImportReconcileReport = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|ImportReconcileReport", "false");
        #endregion

        #region Reports Settings
        // Reports Settings
        public static SYREVANPrototype InventoryReportLocations = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|InventoryReportLocations", "Raw,Infeed,Drops,BPOutfeed");
        /// <summary>
        /// The same four locations as InventoryReportLocations. Raw, Infeed and Drops also appear
        /// in the Floor settings, but BPOutfeed appears only in these two.
        /// </summary>
        public static SYREVANPrototype InventorySummaryLocations = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Reports|InventorySummaryLocations", "Raw,Infeed,Drops,BPOutfeed");
        #endregion

        #region Production Settings
        // Production Settings
        public static SYREVANPrototype CutDestinationInventory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Processes|Cut|DestInventory", "Inventory");
        /// <summary>
        /// Cut and Ship each have source and destination entries, and all four default to
        /// Inventory.
        /// </summary>
        public static SYREVANPrototype CutSourceInventory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Processes|Cut|SourceInventory", "Inventory");
        public static SYREVANPrototype ShipDestinationInventory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Processes|Ship|DestInventory", "Inventory");
        public static SYREVANPrototype ShipSourceInventory = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Processes|Ship|SourceInventory", "Inventory");
        /// <summary>
        /// The alternate output is Drops for both the cut station and the ship station.
        /// </summary>
        public static SYREVANPrototype CutAlternateOutputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|AltOutputLocation", "Drops");
        /// <summary>
        /// The cut station takes input from two locations while the ship station takes Infeed
        /// alone.
        /// </summary>
        public static SYREVANPrototype CutInputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|InputLocation", "Infeed,Drops");
        /// <summary>
        /// The two verbatim pieces are joined at compile time. The first ends in '|', so the join
        /// falls on a segment boundary and gives
        /// ...|CutStation|OffcutRounding|OffcutRoundingEnabled.
        /// </summary>
        public static SYREVANPrototype OffcutRoundingEnabled = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|" +
                        @"OffcutRounding|OffcutRoundingEnabled", "true");
        /// <summary>
        /// Cut and ship both output to CutPieces.
        /// </summary>
        public static SYREVANPrototype CutOutputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|OutputLocation", "CutPieces");
        /// <summary>
        /// Process Cut is the same word as the Processes|Cut segment above.
        /// </summary>
        public static SYREVANPrototype CutProcess = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|Process", "Cut");
        /// <summary>
        /// The value is Raw, one of the four locations in the inventory report lists.
        /// </summary>
        public static SYREVANPrototype CutRawLocation = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|CutStation|RawLocation"
                , "Raw");
        public static SYREVANPrototype ShipAlternateOutputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|ShipStation|AltOutputLocation", "Drops");
        public static SYREVANPrototype ShipInputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|ShipStation|InputLocation", "Infeed");
        public static SYREVANPrototype ShipOutputLocation = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|ShipStation|OutputLocation", "CutPieces");
        /// <summary>
        /// Process Ship is the same word as the Processes|Ship segment.
        /// </summary>
        public static SYREVANPrototype ShipProcess = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Floor|Current|Workstations|ShipStation|Process", "Ship");
        /// <summary>
        /// Its path is under Inventory, beside SortbyLength, and 72' uses the apostrophe form.
        /// </summary>
        public static SYREVANPrototype InventoryCartLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Inventory|CartLength", "72'");
        #endregion

        #region Unsorted Settings
        // uncategorized
        public static SYREVANPrototype HundeggerLabelMaxLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelMaxLength",    "30");
        /// <summary>
        /// This path is under Hundegger|LabelsAndMarks, the branch of the HundeggerLAM entries
        /// declared earlier, even though it is declared down here.
        /// </summary>
        public static SYREVANPrototype HundeggerLabelPadding = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Hundegger|LabelsAndMarks|LabelPadding",    "0");

        #region SYREVANTree branches
        //SYREVANTree branches
        public static SYREVANPrototype BatchJobs = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|BatchJobs", " ");

        /// <summary>
        /// This path is the parent of the six VariableCharacterWidth settings, just as BatchJobs
        /// above is the parent of StartingBatchJobType.
        /// </summary>
        public static SYREVANPrototype FontsVariableCharacterWidth = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Saws|Labeling|Fonts|VariableCharacterWidth", " ");
        #endregion

        //Delimeters
        public static SYREVANPrototype AutoRoundingDelimiter = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|AutoRoundingDelimiter", "+");
        /// <summary>
        /// The suffix is a single space, while AutoRoundingDelimiter just above is "+".
        /// </summary>
        public static SYREVANPrototype AutoRoundingSuffix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|AutoRoundingSuffix", " ");
        /// <summary>
        /// The underscore is also an item in MediumChars.
        /// </summary>
        public static SYREVANPrototype ItemSplitDelimiter = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|ItemSplitDelimiter", "_");
        /// <summary>
        /// "+" serves both here and in AutoRoundingDelimiter, so one character carries two roles.
        /// </summary>
        public static SYREVANPrototype JobTrimAddDelimiter = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|JobTrimAddDelimiter", "+");
        /// <summary>
        /// The subtract delimiter pairs with "+" for adding.
        /// </summary>
        public static SYREVANPrototype JobTrimSubDelimiter = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|JobTrimSubDelimiter", "-");
        public static SYREVANPrototype JobTrimSuffix = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|JobTrimSuffix", "JT");
        /// <summary>
        /// The value is 3 followed by one double-quote character from the \" escape.
        /// </summary>
        public static SYREVANPrototype JobTrimDefaultLength = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|JobTrimDefaultLength", "3\"");
        /// <summary>
        /// A single-letter mark, X, kept as text.
        /// </summary>
        public static SYREVANPrototype JobTrimPETMark = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|Design|JobTrimPETMark", "X");

        // Job Scheduling Control
        public static SYREVANPrototype DOWSunday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWSunday", "false");
        /// <summary>
        /// Among the seven DOW flags, Sunday and Saturday default to false and the five between
        /// them to true.
        /// </summary>
        public static SYREVANPrototype DOWMonday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWMonday", "true");
        public static SYREVANPrototype DOWTuesday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWTuesday", "true");
        public static SYREVANPrototype DOWWednesday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWWednesday", "true");
        public static SYREVANPrototype DOWThursday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWThursday", "true");
        public static SYREVANPrototype DOWFriday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWFriday", "true");
        public static SYREVANPrototype DOWSaturday = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DOWSaturday", "false");
        /// <summary>
        /// Sunday is the same word as the DOWSunday field's suffix.
        /// </summary>
        public static SYREVANPrototype FirstDayOfWeek = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|FirstDayOfWeek", "Sunday");
        /// <summary>
        /// A word naming a rule, not a flag.
        /// </summary>
        public static SYREVANPrototype AutomaticallyCloseJobs = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|AutomaticallyCloseJobs", "AfterWorkflowCompleted");

        /// <summary>
        /// The value names a rule, FirstValidShipDate, rather than holding a date.
        /// </summary>
        public static SYREVANPrototype DefaultShipmentDate = 
                new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DefaultShipmentDate", "FirstValidShipDate");
        /// <summary>
        /// Group, type and location are plain words, and the last two contain spaces.
        /// </summary>
        public static SYREVANPrototype DefaultJobGroup = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DefaultJobGroup", "Floor");
        public static SYREVANPrototype DefaultJobType = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DefaultJobType", "Cut Only");
        public static SYREVANPrototype DefaultJobLocation = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|JobScheduling|DefaultJobLocation", "First Floor");
        /// <summary>
        /// In a regular literal, "C:\" would escape the closing quote and fail to compile; the @
        /// prefix keeps it as C: and one backslash.
        /// </summary>
        public static SYREVANPrototype ExportPath = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|ConfigImportExport|ExportPath", @"C:\");
        /// <summary>
        /// The same single-backslash default as ExportPath.
        /// </summary>
        public static SYREVANPrototype ImportPath = new SYREVANPrototype(ref pSYREVANSharedSupport, @"Root|Application|ConfigImportExport|ImportPath", @"C:\");
        #endregion

        #endregion

       

    }
}
