/*
 * Builds chains of table joins: each static property of JoinPath starts a path at one table, and
 * each relation object in the nested _ class either exposes that table's columns or steps to a
 * related table. A step appends a DataManagerBase.Relation to the ArrayList the chain carries and
 * passes that same list to the next relation, together with a longer alias. The last relation
 * hands the list and its alias to a Columns object, so the order in which navigation properties
 * are read is the order of the joins in the list. Each read of a JoinPath property starts a fresh,
 * empty list.
 */
using System.ComponentModel;
using System.Collections;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>Use these paths to load beans with related data.</summary>
	public partial class JoinPath
	{
		/// <summary>
		/// Private, so no code outside JoinPath can create an instance; paths are reached only
		/// through the static properties.
		/// </summary>
		private JoinPath() { }

		#region AppVersion

		/// <summary>
		/// Each read allocates a new empty ArrayList and uses the table name as the root alias, so
		/// two reads never share join entries; JoinPath.AppVersion.Columns yields columns under
		/// alias "AppVersion" with an empty list.
		/// </summary>
		public static _.AppVersionRelation AppVersion
		{
			get
			{ return new _.AppVersionRelation(new ArrayList(), "AppVersion"); }
		}

		#endregion

		#region ArchiCADSequence

		/// <summary>
		/// Same pattern as every root property here: the alias string equals the property name, and
		/// every later alias in a chain begun here is built by appending suffixes to it.
		/// </summary>
		public static _.ArchiCADSequenceRelation ArchiCADSequence
		{
			get
			{ return new _.ArchiCADSequenceRelation(new ArrayList(), "ArchiCADSequence"); }
		}

		#endregion

		#region AuthorizationPermissionsMap

		/// <summary>
		/// A path started here can step to AuthorizationType or Role; for example,
		/// JoinPath.AuthorizationPermissionsMap.Role leaves one entry in the list and returns a
		/// relation aliased "AuthorizationPermissionsMap_Role5".
		/// </summary>
		public static _.AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
		{
			get
			{ return new _.AuthorizationPermissionsMapRelation(new ArrayList(), "AuthorizationPermissionsMap"); }
		}

		#endregion

		#region AuthorizationType

		public static _.AuthorizationTypeRelation AuthorizationType
		{
			get
			{ return new _.AuthorizationTypeRelation(new ArrayList(), "AuthorizationType"); }
		}

		#endregion

		#region BatchedMaterialListDetail

		/// <summary>
		/// Reading both MaterialListDetail and WorkOrder on the relation returned here puts two
		/// entries into this path's single list, in the order they were read.
		/// </summary>
		public static _.BatchedMaterialListDetailRelation BatchedMaterialListDetail
		{
			get
			{ return new _.BatchedMaterialListDetailRelation(new ArrayList(), "BatchedMaterialListDetail"); }
		}

		#endregion

		#region Cart

		public static _.CartRelation Cart
		{
			get
			{ return new _.CartRelation(new ArrayList(), "Cart"); }
		}

		#endregion

		#region ConcreteJobToProcessAssignment

		/// <summary>
		/// The relation returned here has five navigation properties. Two of them go into the same
		/// table, ConcreteProcessToProcessAssignment.
		/// </summary>
		public static _.ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
		{
			get
			{ return new _.ConcreteJobToProcessAssignmentRelation(new ArrayList(), "ConcreteJobToProcessAssignment"); }
		}

		#endregion

		#region ConcreteProcessToProcessAssignment

		public static _.ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment
		{
			get
			{ return new _.ConcreteProcessToProcessAssignmentRelation(new ArrayList(), "ConcreteProcessToProcessAssignment"); }
		}

		#endregion

		#region ConfigValidation

		public static _.ConfigValidationRelation ConfigValidation
		{
			get
			{ return new _.ConfigValidationRelation(new ArrayList(), "ConfigValidation"); }
		}

		#endregion

		#region ContactInformation

		public static _.ContactInformationRelation ContactInformation
		{
			get
			{ return new _.ContactInformationRelation(new ArrayList(), "ContactInformation"); }
		}

		#endregion

		#region CutOperation

		public static _.CutOperationRelation CutOperation
		{
			get
			{ return new _.CutOperationRelation(new ArrayList(), "CutOperation"); }
		}

		#endregion

		#region CutOperationSeq

		public static _.CutOperationSeqRelation CutOperationSeq
		{
			get
			{ return new _.CutOperationSeqRelation(new ArrayList(), "CutOperationSeq"); }
		}

		#endregion

		#region CutPattern

		/// <summary>
		/// From here a path can go to CutPiece or TJProductItem, and from CutPiece back to
		/// CutPattern, so a chain may cycle through these relations; each pass only lengthens the
		/// alias.
		/// </summary>
		public static _.CutPatternRelation CutPattern
		{
			get
			{ return new _.CutPatternRelation(new ArrayList(), "CutPattern"); }
		}

		#endregion

		#region CutPiece

		public static _.CutPieceRelation CutPiece
		{
			get
			{ return new _.CutPieceRelation(new ArrayList(), "CutPiece"); }
		}

		#endregion

		#region CutType

		public static _.CutTypeRelation CutType
		{
			get
			{ return new _.CutTypeRelation(new ArrayList(), "CutType"); }
		}

		#endregion

		#region DropStaging

		public static _.DropStagingRelation DropStaging
		{
			get
			{ return new _.DropStagingRelation(new ArrayList(), "DropStaging"); }
		}

		#endregion

		#region GainReportXref

		public static _.GainReportXrefRelation GainReportXref
		{
			get
			{ return new _.GainReportXrefRelation(new ArrayList(), "GainReportXref"); }
		}

		#endregion

		#region InventoryStaging

		public static _.InventoryStagingRelation InventoryStaging
		{
			get
			{ return new _.InventoryStagingRelation(new ArrayList(), "InventoryStaging"); }
		}

		#endregion

		#region JobLocation

		public static _.JobLocationRelation JobLocation
		{
			get
			{ return new _.JobLocationRelation(new ArrayList(), "JobLocation"); }
		}

		#endregion

		#region JobToWorkflowAssignment

		public static _.JobToWorkflowAssignmentRelation JobToWorkflowAssignment
		{
			get
			{ return new _.JobToWorkflowAssignmentRelation(new ArrayList(), "JobToWorkflowAssignment"); }
		}

		#endregion

		#region Location

		public static _.LocationRelation Location
		{
			get
			{ return new _.LocationRelation(new ArrayList(), "Location"); }
		}

		#endregion

		#region Lock

		public static _.LockRelation Lock
		{
			get
			{ return new _.LockRelation(new ArrayList(), "Lock"); }
		}

		#endregion

		#region MarkOperation

		public static _.MarkOperationRelation MarkOperation
		{
			get
			{ return new _.MarkOperationRelation(new ArrayList(), "MarkOperation"); }
		}

		#endregion

		#region MarkOperationSeq

		public static _.MarkOperationSeqRelation MarkOperationSeq
		{
			get
			{ return new _.MarkOperationSeqRelation(new ArrayList(), "MarkOperationSeq"); }
		}

		#endregion

		#region MarkType

		public static _.MarkTypeRelation MarkType
		{
			get
			{ return new _.MarkTypeRelation(new ArrayList(), "MarkType"); }
		}

		#endregion

		#region MaterialList

		public static _.MaterialListRelation MaterialList
		{
			get
			{ return new _.MaterialListRelation(new ArrayList(), "MaterialList"); }
		}

		#endregion

		#region MaterialListDetail

		public static _.MaterialListDetailRelation MaterialListDetail
		{
			get
			{ return new _.MaterialListDetailRelation(new ArrayList(), "MaterialListDetail"); }
		}

		#endregion

		#region MaterialListDetailReport

		public static _.MaterialListDetailReportRelation MaterialListDetailReport
		{
			get
			{ return new _.MaterialListDetailReportRelation(new ArrayList(), "MaterialListDetailReport"); }
		}

		#endregion

		#region MaterialListDetailSeq

		public static _.MaterialListDetailSeqRelation MaterialListDetailSeq
		{
			get
			{ return new _.MaterialListDetailSeqRelation(new ArrayList(), "MaterialListDetailSeq"); }
		}

		#endregion

		#region MaterialListSeq

		public static _.MaterialListSeqRelation MaterialListSeq
		{
			get
			{ return new _.MaterialListSeqRelation(new ArrayList(), "MaterialListSeq"); }
		}

		#endregion

		#region NonTJProduct

		public static _.NonTJProductRelation NonTJProduct
		{
			get
			{ return new _.NonTJProductRelation(new ArrayList(), "NonTJProduct"); }
		}

		#endregion

		#region NonTJProductItem

		public static _.NonTJProductItemRelation NonTJProductItem
		{
			get
			{ return new _.NonTJProductItemRelation(new ArrayList(), "NonTJProductItem"); }
		}

		#endregion

		#region OutfeedOptimization

		public static _.OutfeedOptimizationRelation OutfeedOptimization
		{
			get
			{ return new _.OutfeedOptimizationRelation(new ArrayList(), "OutfeedOptimization"); }
		}

		#endregion

		#region PermissionGroup

		public static _.PermissionGroupRelation PermissionGroup
		{
			get
			{ return new _.PermissionGroupRelation(new ArrayList(), "PermissionGroup"); }
		}

		#endregion

		#region PermissionGroupRoleAssignment

		public static _.PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
		{
			get
			{ return new _.PermissionGroupRoleAssignmentRelation(new ArrayList(), "PermissionGroupRoleAssignment"); }
		}

		#endregion

		#region Precision

		public static _.PrecisionRelation Precision
		{
			get
			{ return new _.PrecisionRelation(new ArrayList(), "Precision"); }
		}

		#endregion

		#region Process

		public static _.ProcessRelation Process
		{
			get
			{ return new _.ProcessRelation(new ArrayList(), "Process"); }
		}

		#endregion

		#region ProcessGroup

		public static _.ProcessGroupRelation ProcessGroup
		{
			get
			{ return new _.ProcessGroupRelation(new ArrayList(), "ProcessGroup"); }
		}

		#endregion

		#region ProcessGroupToProcessAssignment

		public static _.ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
		{
			get
			{ return new _.ProcessGroupToProcessAssignmentRelation(new ArrayList(), "ProcessGroupToProcessAssignment"); }
		}

		#endregion

		#region ProcessStatus

		public static _.ProcessStatusRelation ProcessStatus
		{
			get
			{ return new _.ProcessStatusRelation(new ArrayList(), "ProcessStatus"); }
		}

		#endregion

		#region ProcessToProcessAssignment

		public static _.ProcessToProcessAssignmentRelation ProcessToProcessAssignment
		{
			get
			{ return new _.ProcessToProcessAssignmentRelation(new ArrayList(), "ProcessToProcessAssignment"); }
		}

		#endregion

		#region ProcessToWorkflowAssignment

		public static _.ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
		{
			get
			{ return new _.ProcessToWorkflowAssignmentRelation(new ArrayList(), "ProcessToWorkflowAssignment"); }
		}

		#endregion

		#region ProductConsiderList

		public static _.ProductConsiderListRelation ProductConsiderList
		{
			get
			{ return new _.ProductConsiderListRelation(new ArrayList(), "ProductConsiderList"); }
		}

		#endregion

		#region ProductGrouping

		public static _.ProductGroupingRelation ProductGrouping
		{
			get
			{ return new _.ProductGroupingRelation(new ArrayList(), "ProductGrouping"); }
		}

		#endregion

		#region ProductionRun

		public static _.ProductionRunRelation ProductionRun
		{
			get
			{ return new _.ProductionRunRelation(new ArrayList(), "ProductionRun"); }
		}

		#endregion

		#region ProductionRunSeq

		public static _.ProductionRunSeqRelation ProductionRunSeq
		{
			get
			{ return new _.ProductionRunSeqRelation(new ArrayList(), "ProductionRunSeq"); }
		}

		#endregion

		#region ProductSeries

		public static _.ProductSeriesRelation ProductSeries
		{
			get
			{ return new _.ProductSeriesRelation(new ArrayList(), "ProductSeries"); }
		}

		#endregion

		#region Project

		public static _.ProjectRelation Project
		{
			get
			{ return new _.ProjectRelation(new ArrayList(), "Project"); }
		}

		#endregion

		#region ProjectGrouping

		public static _.ProjectGroupingRelation ProjectGrouping
		{
			get
			{ return new _.ProjectGroupingRelation(new ArrayList(), "ProjectGrouping"); }
		}

		#endregion

		#region ProjectGroupingSeq

		public static _.ProjectGroupingSeqRelation ProjectGroupingSeq
		{
			get
			{ return new _.ProjectGroupingSeqRelation(new ArrayList(), "ProjectGroupingSeq"); }
		}

		#endregion

		#region ProjectSeq

		public static _.ProjectSeqRelation ProjectSeq
		{
			get
			{ return new _.ProjectSeqRelation(new ArrayList(), "ProjectSeq"); }
		}

		#endregion

		#region Role

		public static _.RoleRelation Role
		{
			get
			{ return new _.RoleRelation(new ArrayList(), "Role"); }
		}

		#endregion

		#region SessionSeq

		public static _.SessionSeqRelation SessionSeq
		{
			get
			{ return new _.SessionSeqRelation(new ArrayList(), "SessionSeq"); }
		}

		#endregion

		#region Site

		public static _.SiteRelation Site
		{
			get
			{ return new _.SiteRelation(new ArrayList(), "Site"); }
		}

		#endregion

		#region SiteSeq

		public static _.SiteSeqRelation SiteSeq
		{
			get
			{ return new _.SiteSeqRelation(new ArrayList(), "SiteSeq"); }
		}

		#endregion

		#region State

		public static _.StateRelation State
		{
			get
			{ return new _.StateRelation(new ArrayList(), "State"); }
		}

		#endregion

		#region Status

		public static _.StatusRelation Status
		{
			get
			{ return new _.StatusRelation(new ArrayList(), "Status"); }
		}

		#endregion

		#region TJProduct

		public static _.TJProductRelation TJProduct
		{
			get
			{ return new _.TJProductRelation(new ArrayList(), "TJProduct"); }
		}

		#endregion

		#region TJProductItem

		public static _.TJProductItemRelation TJProductItem
		{
			get
			{ return new _.TJProductItemRelation(new ArrayList(), "TJProductItem"); }
		}

		#endregion

		#region UnitOfMeasure

		public static _.UnitOfMeasureRelation UnitOfMeasure
		{
			get
			{ return new _.UnitOfMeasureRelation(new ArrayList(), "UnitOfMeasure"); }
		}

		#endregion

		#region User

		public static _.UserRelation User
		{
			get
			{ return new _.UserRelation(new ArrayList(), "User"); }
		}

		#endregion

		#region UserPermissionGroupAssignment

		public static _.UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
		{
			get
			{ return new _.UserPermissionGroupAssignmentRelation(new ArrayList(), "UserPermissionGroupAssignment"); }
		}

		#endregion

		#region UserRoleAssignment

		public static _.UserRoleAssignmentRelation UserRoleAssignment
		{
			get
			{ return new _.UserRoleAssignmentRelation(new ArrayList(), "UserRoleAssignment"); }
		}

		#endregion

		#region Workflow

		public static _.WorkflowRelation Workflow
		{
			get
			{ return new _.WorkflowRelation(new ArrayList(), "Workflow"); }
		}

		#endregion

		#region WorkflowJobGroup

		public static _.WorkflowJobGroupRelation WorkflowJobGroup
		{
			get
			{ return new _.WorkflowJobGroupRelation(new ArrayList(), "WorkflowJobGroup"); }
		}

		#endregion

		#region WorkflowJobGroupToJobLocationAssignment

		public static _.WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
		{
			get
			{ return new _.WorkflowJobGroupToJobLocationAssignmentRelation(new ArrayList(), "WorkflowJobGroupToJobLocationAssignment"); }
		}

		#endregion

		#region WorkflowJobGroupToWorkflowJobTypeAssignment

		public static _.WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
		{
			get
			{ return new _.WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(new ArrayList(), "WorkflowJobGroupToWorkflowJobTypeAssignment"); }
		}

		#endregion

		#region WorkflowJobType

		public static _.WorkflowJobTypeRelation WorkflowJobType
		{
			get
			{ return new _.WorkflowJobTypeRelation(new ArrayList(), "WorkflowJobType"); }
		}

		#endregion

		#region WorkOrder

		public static _.WorkOrderRelation WorkOrder
		{
			get
			{ return new _.WorkOrderRelation(new ArrayList(), "WorkOrder"); }
		}

		#endregion

		#region WorkOrderSeq

		/// <summary>
		/// The alias "WorkOrderSeq" is the prefix of every alias in a path begun here.
		/// </summary>
		public static _.WorkOrderSeqRelation WorkOrderSeq
		{
			get
			{ return new _.WorkOrderSeqRelation(new ArrayList(), "WorkOrderSeq"); }
		}

		#endregion


		#region Join classes for single-table paths

		public partial class _
		{
			/// <summary>
			/// Private constructor: _ is only a container for the nested relation types, which
			/// callers name as JoinPath._ followed by the type name.
			/// </summary>
			private _() { }

			#region AppVersionRelation

			/// <summary>
			/// Has no navigation properties, so a path at AppVersion can only end by reading
			/// Columns.
			/// </summary>
			public class AppVersionRelation : DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Internal, so only code in this assembly can construct relations. The list passed
				/// in is the one the chain has built so far, and the navigation properties pass
				/// their RelationList on unchanged to the next relation.
				/// </summary>
				internal AppVersionRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				/// <summary>
				/// Builds a new columns object on each read from the current list and alias; the
				/// getter itself appends nothing, so reading Columns repeatedly adds no joins.
				/// </summary>
				public AppVersionColumns Columns
				{ get { return new AppVersionColumns(RelationList, OrmAlias); } }
			}

			#endregion

			#region ArchiCADSequenceRelation

			/// <summary>
			/// Leaf relation: it offers only Columns and no step to another table.
			/// </summary>
			public class ArchiCADSequenceRelation : DataManagerBase.JoinPathRelation
			{
				internal ArchiCADSequenceRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public ArchiCADSequenceColumns Columns
				{ get { return new ArchiCADSequenceColumns(RelationList, OrmAlias); } }
			}

			#endregion

			#region AuthorizationPermissionsMapRelation

			/// <summary>
			/// Both outward steps use a key column with the same name on both tables:
			/// AuthorizationTypeID and RoleID.
			/// </summary>
			public class AuthorizationPermissionsMapRelation : DataManagerBase.JoinPathRelation
			{
				internal AuthorizationPermissionsMapRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public AuthorizationPermissionsMapColumns Columns
				{ get { return new AuthorizationPermissionsMapColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Appends a relation that names AuthorizationType.AuthorizationTypeID and
				/// AuthorizationPermissionsMap.AuthorizationTypeID, with the current alias as
				/// parent and the current alias plus "_Auth4" as child, then continues from the
				/// child alias. The flag is true because this step runs from the third-named table
				/// to the first-named one.
				/// </summary>
				public AuthorizationTypeRelation AuthorizationType
				{ get { RelationList.Add(new DataManagerBase.Relation("AuthorizationType",  "AuthorizationTypeID", "AuthorizationPermissionsMap", "AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", true)); return new AuthorizationTypeRelation(RelationList, OrmAlias + "_Auth4"); } }

				/// <summary>
				/// Same shape with suffix "_Role5". Reading both this and AuthorizationType on one
				/// relation object adds two sibling joins to one list, both parented on the same
				/// alias.
				/// </summary>
				public RoleRelation Role
				{ get { RelationList.Add(new DataManagerBase.Relation("Role",  "RoleID", "AuthorizationPermissionsMap", "RoleID", OrmAlias, OrmAlias + "_Role5", true)); return new RoleRelation(RelationList, OrmAlias + "_Role5"); } }
			}

			#endregion

			#region AuthorizationTypeRelation

			/// <summary>
			/// Its only navigation leads back to AuthorizationPermissionsMap.
			/// </summary>
			public class AuthorizationTypeRelation : DataManagerBase.JoinPathRelation
			{
				internal AuthorizationTypeRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public AuthorizationTypeColumns Columns
				{ get { return new AuthorizationTypeColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Lists the same tables and columns in the same order as the forward step, with
				/// the same "_Auth4" suffix, but passes false because this step runs from the
				/// first-named table to the third. A round trip doubles the suffix:
				/// JoinPath.AuthorizationPermissionsMap.AuthorizationType.AuthorizationPermissionsMap
				/// ends with alias "AuthorizationPermissionsMap_Auth4_Auth4" and two entries,
				/// flagged true then false.
				/// </summary>
				public AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
				{ get { RelationList.Add(new DataManagerBase.Relation("AuthorizationType",  "AuthorizationTypeID", "AuthorizationPermissionsMap", "AuthorizationTypeID", OrmAlias, OrmAlias + "_Auth4", false)); return new AuthorizationPermissionsMapRelation(RelationList, OrmAlias + "_Auth4"); } }
			}

			#endregion

			#region BatchedMaterialListDetailRelation

			/// <summary>
			/// Both navigation properties step from this table to the table named first in the
			/// relation, so both pass true.
			/// </summary>
			public class BatchedMaterialListDetailRelation : DataManagerBase.JoinPathRelation
			{
				internal BatchedMaterialListDetailRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public BatchedMaterialListDetailColumns Columns
				{ get { return new BatchedMaterialListDetailColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Example: JoinPath.BatchedMaterialListDetail.MaterialListDetail.Columns reads
				/// columns under alias "BatchedMaterialListDetail_Mate1", with one relation in the
				/// list.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{ get { RelationList.Add(new DataManagerBase.Relation("MaterialListDetail",  "MaterialListDetailID", "BatchedMaterialListDetail", "MaterialListDetailID", OrmAlias, OrmAlias + "_Mate1", true)); return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate1"); } }

				/// <summary>
				/// Uses suffix "_Work3", while CartRelation uses "_Work6" for its step to the same
				/// WorkOrder table.
				/// </summary>
				public WorkOrderRelation WorkOrder
				{ get { RelationList.Add(new DataManagerBase.Relation("WorkOrder",  "WorkOrderID", "BatchedMaterialListDetail", "WorkOrderID", OrmAlias, OrmAlias + "_Work3", true)); return new WorkOrderRelation(RelationList, OrmAlias + "_Work3"); } }
			}

			#endregion

			#region CartRelation

			/// <summary>
			/// The only step out of Cart goes to WorkOrder.
			/// </summary>
			public class CartRelation : DataManagerBase.JoinPathRelation
			{
				internal CartRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CartColumns Columns
				{ get { return new CartColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Appends a join on WorkOrderID between WorkOrder and Cart, flagged true, with
				/// child alias equal to the current alias plus "_Work6"; starting from
				/// JoinPath.Cart this gives "Cart_Work6".
				/// </summary>
				public WorkOrderRelation WorkOrder
				{ get { RelationList.Add(new DataManagerBase.Relation("WorkOrder",  "WorkOrderID", "Cart", "WorkOrderID", OrmAlias, OrmAlias + "_Work6", true)); return new WorkOrderRelation(RelationList, OrmAlias + "_Work6"); } }
			}

			#endregion

			#region ConcreteJobToProcessAssignmentRelation

			/// <summary>
			/// Five navigation properties; the two into ConcreteProcessToProcessAssignment differ
			/// only in the column they match and in their alias suffix.
			/// </summary>
			public class ConcreteJobToProcessAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal ConcreteJobToProcessAssignmentRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public ConcreteJobToProcessAssignmentColumns Columns
				{ get { return new ConcreteJobToProcessAssignmentColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Steps to ConcreteProcessToProcessAssignment, matching its PredecessorProcessID
				/// against this table's key column. The flag is false because the step runs from
				/// the first-named table to the third. Suffix "_Conc7" keeps this join apart from
				/// the successor join.
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment_by_PredecessorProcessID
				{ get { RelationList.Add(new DataManagerBase.Relation("ConcreteJobToProcessAssignment",  "ConcreteJobToProcessAssignmentID ", "ConcreteProcessToProcessAssignment", "PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", false)); return new ConcreteProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc7"); } }

				/// <summary>
				/// Same join made on SuccessorProcessID with suffix "_Conc8". Reading both
				/// properties from one root gives two joins into the same table, aliased
				/// "ConcreteJobToProcessAssignment_Conc7" and
				/// "ConcreteJobToProcessAssignment_Conc8".
				/// </summary>
				public ConcreteProcessToProcessAssignmentRelation ConcreteProcessToProcessAssignment_by_SuccessorProcessID
				{ get { RelationList.Add(new DataManagerBase.Relation("ConcreteJobToProcessAssignment",  "ConcreteJobToProcessAssignmentID ", "ConcreteProcessToProcessAssignment", "SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", false)); return new ConcreteProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc8"); } }

				/// <summary>
				/// Steps to JobToWorkflowAssignment through the matching ID column, flagged true,
				/// with suffix "_JobT16".
				/// </summary>
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{ get { RelationList.Add(new DataManagerBase.Relation("JobToWorkflowAssignment",  "JobToWorkflowAssignmentID", "ConcreteJobToProcessAssignment", "JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_JobT16", true)); return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT16"); } }

				/// <summary>
				/// The column names differ across this join: ProcessStatus.ProcessStatusID is
				/// paired with this table's JobProcessStatusID. Each table's column is passed as
				/// its own argument, so the names need not match.
				/// </summary>
				public ProcessStatusRelation ProcessStatus
				{ get { RelationList.Add(new DataManagerBase.Relation("ProcessStatus",  "ProcessStatusID", "ConcreteJobToProcessAssignment", "JobProcessStatusID", OrmAlias, OrmAlias + "_Proc17", true)); return new ProcessStatusRelation(RelationList, OrmAlias + "_Proc17"); } }

				/// <summary>
				/// Suffix "_Proc18" differs from the "_Proc17" of ProcessStatus, so both can be
				/// joined from one relation with distinct child aliases.
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{ get { RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment",  "ProcessToWorkflowAssignmentID", "ConcreteJobToProcessAssignment", "ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Proc18", true)); return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc18"); } }
			}

			#endregion

			#region ConcreteProcessToProcessAssignmentRelation

			/// <summary>
			/// Each navigation property here leads back to ConcreteJobToProcessAssignment, one per
			/// linking column.
			/// </summary>
			public class ConcreteProcessToProcessAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal ConcreteProcessToProcessAssignmentRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public ConcreteProcessToProcessAssignmentColumns Columns
				{ get { return new ConcreteProcessToProcessAssignmentColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Mirrors the predecessor step in ConcreteJobToProcessAssignmentRelation with the
				/// same tables, columns and "_Conc7" suffix, but passes true because this step runs
				/// from the third-named table to the first.
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment_by_PredecessorProcessID
				{ get { RelationList.Add(new DataManagerBase.Relation("ConcreteJobToProcessAssignment",  "ConcreteJobToProcessAssignmentID ", "ConcreteProcessToProcessAssignment", "PredecessorProcessID", OrmAlias, OrmAlias + "_Conc7", true)); return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc7"); } }

				/// <summary>
				/// Successor counterpart with "_Conc8". Going out by predecessor and back by
				/// predecessor from a JoinPath root gives the alias
				/// "ConcreteJobToProcessAssignment_Conc7_Conc7".
				/// </summary>
				public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment_by_SuccessorProcessID
				{ get { RelationList.Add(new DataManagerBase.Relation("ConcreteJobToProcessAssignment",  "ConcreteJobToProcessAssignmentID ", "ConcreteProcessToProcessAssignment", "SuccessorProcessID", OrmAlias, OrmAlias + "_Conc8", true)); return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc8"); } }
			}

			#endregion

			#region ConfigValidationRelation

			/// <summary>
			/// Leaf relation: only Columns is available.
			/// </summary>
			public class ConfigValidationRelation : DataManagerBase.JoinPathRelation
			{
				internal ConfigValidationRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public ConfigValidationColumns Columns
				{ get { return new ConfigValidationColumns(RelationList, OrmAlias); } }
			}

			#endregion

			#region ContactInformationRelation

			/// <summary>
			/// The only step from ContactInformation goes to User.
			/// </summary>
			public class ContactInformationRelation : DataManagerBase.JoinPathRelation
			{
				internal ContactInformationRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public ContactInformationColumns Columns
				{ get { return new ContactInformationColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Joins on UserID on both sides with flag true; the child alias gets "_User9".
				/// </summary>
				public UserRelation User
				{ get { RelationList.Add(new DataManagerBase.Relation("User",  "UserID", "ContactInformation", "UserID", OrmAlias, OrmAlias + "_User9", true)); return new UserRelation(RelationList, OrmAlias + "_User9"); } }
			}

			#endregion

			#region CutOperationRelation

			/// <summary>
			/// The only step from CutOperation goes to MaterialListDetail.
			/// </summary>
			public class CutOperationRelation : DataManagerBase.JoinPathRelation
			{
				internal CutOperationRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CutOperationColumns Columns
				{ get { return new CutOperationColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Uses suffix "_Mate24". BatchedMaterialListDetail uses "_Mate1" and CutPiece uses
				/// "_Mate12", though all three reach MaterialListDetail.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{ get { RelationList.Add(new DataManagerBase.Relation("MaterialListDetail",  "MaterialListDetailID", "CutOperation", "MaterialListDetailID", OrmAlias, OrmAlias + "_Mate24", true)); return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate24"); } }
			}

			#endregion

			#region CutOperationSeqRelation

			/// <summary>
			/// Leaf relation with Columns only.
			/// </summary>
			public class CutOperationSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal CutOperationSeqRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CutOperationSeqColumns Columns
				{ get { return new CutOperationSeqColumns(RelationList, OrmAlias); } }
			}

			#endregion

			#region CutPatternRelation

			/// <summary>
			/// Steps to CutPiece with flag false, or to TJProductItem with flag true.
			/// </summary>
			public class CutPatternRelation : DataManagerBase.JoinPathRelation
			{
				internal CutPatternRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CutPatternColumns Columns
				{ get { return new CutPatternColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// From CutPattern to CutPiece by CutPatternID; false marks the step from the
				/// first-named table to the third. JoinPath.CutPattern.CutPiece yields alias
				/// "CutPattern_CutP11".
				/// </summary>
				public CutPieceRelation CutPiece
				{ get { RelationList.Add(new DataManagerBase.Relation("CutPattern",  "CutPatternID", "CutPiece", "CutPatternID", OrmAlias, OrmAlias + "_CutP11", false)); return new CutPieceRelation(RelationList, OrmAlias + "_CutP11"); } }

				/// <summary>
				/// The join column is named ProductItemID on both tables, although the target table
				/// is TJProductItem; the suffix is "_TJPr10".
				/// </summary>
				public TJProductItemRelation TJProductItem
				{ get { RelationList.Add(new DataManagerBase.Relation("TJProductItem",  "ProductItemID", "CutPattern", "ProductItemID", OrmAlias, OrmAlias + "_TJPr10", true)); return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr10"); } }
			}

			#endregion

			#region CutPieceRelation

			/// <summary>
			/// Two outward steps, to CutPattern and to MaterialListDetail, both flagged true.
			/// </summary>
			public class CutPieceRelation : DataManagerBase.JoinPathRelation
			{
				internal CutPieceRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CutPieceColumns Columns
				{ get { return new CutPieceColumns(RelationList, OrmAlias); } }

				/// <summary>
				/// Reverse of CutPatternRelation.CutPiece, with the same "_CutP11" suffix and flag
				/// true. JoinPath.CutPattern.CutPiece.CutPattern yields "CutPattern_CutP11_CutP11"
				/// with two list entries, flagged false then true.
				/// </summary>
				public CutPatternRelation CutPattern
				{ get { RelationList.Add(new DataManagerBase.Relation("CutPattern",  "CutPatternID", "CutPiece", "CutPatternID", OrmAlias, OrmAlias + "_CutP11", true)); return new CutPatternRelation(RelationList, OrmAlias + "_CutP11"); } }

				/// <summary>
				/// Suffix "_Mate12". Reading CutPattern and then MaterialListDetail on one CutPiece
				/// relation adds both joins, each parented on the same alias.
				/// </summary>
				public MaterialListDetailRelation MaterialListDetail
				{ get { RelationList.Add(new DataManagerBase.Relation("MaterialListDetail",  "MaterialListDetailID", "CutPiece", "MaterialListDetailID", OrmAlias, OrmAlias + "_Mate12", true)); return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate12"); } }
			}

			#endregion

			#region CutTypeRelation

			/// <summary>
			/// Leaf relation: only Columns.
			/// </summary>
			public class CutTypeRelation : DataManagerBase.JoinPathRelation
			{
				internal CutTypeRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				public CutTypeColumns Columns
				{ get { return new CutTypeColumns(RelationList, OrmAlias); } }
			}

			#endregion

			#region DropStagingRelation

			public partial class DropStagingRelation : DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Like the other constructors, takes the chain's shared list and the alias for
				/// this step.
				/// </summary>
				internal DropStagingRelation(ArrayList relationList, string alias)
				{ RelationList = relationList; OrmAlias = alias; }

				/// <summary>
				/// DropStagingRelation declares no navigation properties, so a path reaching it
				/// ends by reading these columns.
				/// </summary>
				public DropStagingColumns Columns
				{ get { return new DropStagingColumns(RelationList, OrmAlias); } }
			}

			#endregion
		}

		#endregion
	}



}
