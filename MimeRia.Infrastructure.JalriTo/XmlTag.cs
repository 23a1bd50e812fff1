/*
 * String constants naming the XML elements of the material-list import, plus short operation codes
 * and job state strings. XmlToDatabase uses the tag names to read headers and details, and uses
 * Init_State for new operations.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// All members are constants referenced as XmlTag.NAME. The public constructor holds no state.
	/// </summary>
	public class XmlTag
	{		
		public XmlTag()
		{		
		}

        //material list tags
        public const string STATUS = "status";
        /// <summary>
        /// Optional children of materialListHeader. Each is copied onto the MaterialList only when
        /// present.
        /// </summary>
        public const string OUTFEED_OPT = "outfeedOpt";
        public const string SHIPMENTDATE = "shipmentDate";
        public const string NOTES = "notes";
        public const string AltNo = "altNo";
        /// <summary>
        /// All three workflow ids must be present before AddMaterialListHeader inserts or updates a
        /// workflow assignment.
        /// </summary>
        public const string Workflow_Group_Id = "Workflow_Group_Id";
        public const string Workflow_Job_Type_Id = "Workflow_Job_Type_Id";
        public const string Workflow_Job_Location_Id = "Workflow_Job_Location_Id";
            
        
        /// <summary>
        /// materialListHeader is matched anywhere in the document. projectInformation and planLevel
        /// are read from it, and planLevel must exist.
        /// </summary>
        public const string MATERIAL_LIST_HEADER = "materialListHeader";
        public const string PROJECT_INFORMATION = "projectInformation";
        public const string PLAN_LEVEL = "planLevel";
        public const string PLAN_CREATION_DATETIME = "planCreationDateTime";


        /// <summary>
        /// Each materialListDetail element becomes one MaterialListDetail row.
        /// </summary>
        public const string MATERIALLIST_DETAIL = "materialListDetail";

        //material list detail tags
        public const string PLOT_LABEL = "plotLabel";
        public const string PANEL_ID = "panelID";
        public const string BUNDLE_ID = "bundleID";

        /// <summary>
        /// productDetail and lengthDetail are required under each detail. Their children are
        /// matched by LocalName, so child order does not matter.
        /// </summary>
        public const string PRODUCT_DETAIL = "productDetail";
        /// <summary>
        /// The list's designPath is taken from the first detail that carries one.
        /// </summary>
        public const string DESIGN_PATH = "designPath";
        public const string ARCHICAD_ID = "archicadID";

        public const string PRODUCTID_SOURCE = "productIDsource";

        public const string PRODUCT_ID = "productID";
        public const string PRODUCT_DESCRIPTION = "productDescription";
        public const string IS_CUTTABLE = "isCuttable";
        public const string IS_BLOCKING = "isBlocking";
        /// <summary>
        /// Parsed as an int when present.
        /// </summary>
        public const string PRODUCT_QUANTITY = "productQuantity";

        public const string LENGTH_DETAIL = "lengthDetail";
        public const string UNIT_OF_MEASUREMENT = "unitOfMeasurement";
        public const string LENGTH_DESCRIPTION = "lengthDescription";
        /// <summary>
        /// Parsed with the invariant culture, so a period is always the decimal separator.
        /// </summary>
        public const string DECIMAL_LENGTH = "decimalLength";
        public const string SORT_ORDER = "sortOrder";
        /// <summary>
        /// A comment fills MaterialList.Notes only when the header supplied no notes.
        /// </summary>
        public const string COMMENT = "comment";
        
        /// <summary>
        /// Each child node of cuttingOperations is handed to CutOperationMgr to build one cut
        /// operation.
        /// </summary>
        public const string CUTTING_OPERATIONS = "cuttingOperations";
        public const string ROUND_CUT = "roundCut";
        public const string LEFT_ENDCUT = "leftEndCut";
        public const string RIGHT_ENDCUT = "rightEndCut";
        public const string RECTANGULAR_CUT = "rectangularCut";
        public const string OVAL_CUT = "ovalCut";

        /// <summary>
        /// Each child node of markingOperations is handed to MarkOperationMgr to build one mark
        /// operation.
        /// </summary>
        public const string MARKING_OPERATIONS = "markingOperations";
        public const string ACCESSORY_LABEL = "accessoryLabel";
        public const string TEXT_FORLABEL = "textForLabel";
        public const string LENGTH_TOMARK = "lengthToMark";
        public const string DOUBLE_MARK = "doubleMark";
        public const string LENGTH_TOMARK1 = "lengthToMark1";
        public const string LENGTH_TOMARK2 = "lengthToMark2";
        public const string HOLE_LABEL = "holeLabel";
        public const string SINGLE_MARK = "singleMark";
        public const string INTERSECT_LABEL = "intersectLabel";


        public const string JUSTIFICATION = "justification";
        public const string DISTANCE_FROM_FENCE = "distanceFromFence";
        public const string DISTANCE_FROM_TABLE_SURFACE = "distanceFromTableSurface";
        public const string CUT_ANGLE = "cutAngle";
        public const string BEVEL_ANGLE = "bevelAngle";
        public const string DISTANCE_ALONGTHEJOIST = "distanceAlongTheJoist";
        public const string DISTANCE_FROMTOPOFJOIST = "distanceFromTopOfJoist";
        public const string HOLE_DIAMETER = "holeDiameter";
        public const string LENGTH_OFHOLE = "lengthOfHole";
        public const string WIDTH_OFHOLE = "widthOfHole";


        public const string X = "x";
        public const string Y = "y";
        public const string LENGTH = "length";
        public const string WIDTH = "width";

        //for production tool use
        public const string RE = "RE";
        public const string LE = "LE";
        public const string RND = "RND";
        public const string RECT = "RECT";
        public const string OVAL = "OVAL";
        public const string DM = "DM";
        public const string SM = "SM";
        public const string AL = "AL";
        public const string HL = "HL";
        public const string IL = "IL";

        /// <summary>
        /// Init_State is set on every new cut and mark operation. Batch_State matches the state
        /// WorkOrderToDB gives imported details.
        /// </summary>
        public const string Init_State = "Init";
        public const string Batch_State = "Batch";
        public const string Partial_State = "Partial";

	}
}
